' Builds a data entry screen for one fixed protocol on one sample event, split into seven sections
' (Info, then a through f), each backed by a DataTableTableAdapter that holds a sample attribute
' table and a method attribute table. Load finds the protocol, method and attribute rows by fixed
' GUIDs, creates the adapters and then the binding sources, and then places attribute editors in
' panels and group boxes. One Visited check box is kept in step by hand with the Visited column of
' each section's current sample row. Save, CSV export and CSV import all pass through
' Save_Changes, which validates, sets Visited and writes all seven adapters with one UTC
' timestamp.
Imports PELTALIN.DataAccessModule.ProtocolManagerDataAccess.PMDataSet
Imports PELTALIN.DataAccessModule.PELTALINDataAccess
Imports PELTALIN.ClassLibrary.WinControls.MethodEntryControls
Imports PELTALIN.ClassLibrary.WinControls.MethodEntryControls.AttributeControls
Imports PELTALIN.ClassLibrary.Utils
Imports System.ComponentModel

Namespace WinControls.DataEntry
''' <summary>
''' Overrides EndEdit, CurrentEditRow, Delete_Records, Save_Changes and HasChanges from its base.
''' Change tracking relies on the fourteen AddDataTable registrations made in Load. The inherited
''' CancelChanges event is routed to OnCancelChanges, so Begin Collection mode can be undone after a
''' cancel.
''' </summary>
Public Class DataEntry_CBIProtocolEntryControl
    Inherits PELTALIN.ClassLibrary.WinControls.AbstractBuilderControl

    ''' <summary>
    ''' The sample event passed to the constructor. Load creates each of the seven adapters for this
    ''' row, so every section reads and writes attributes of the same event.
    ''' </summary>
    Private _SampleEventRow As PELTALINDataSet.SampleEventRow
    ''' <summary>
    ''' Found in Load by a fixed protocol GUID. CurrentEditRow returns it, and Save_Changes reads
    ''' its Protocol_Name for the title of its error messages.
    ''' </summary>
    Private _ProtocolRow As ProtocolRow
    ''' <summary>
    ''' Each section keeps two fields: a method row found by a fixed method GUID, and the adapter
    ''' built from that row. The pairs run Info, then a through f. Almost every method below repeats
    ''' one step for all seven sections in that order, so adding a section means adding a field
    ''' pair, a binding source and an entry in each of those repeated blocks.
    ''' </summary>
    Private _CBIInfoTableAdapter As DataTableTableAdapter
    Private _CBIInfoMethodRow As PELTALIN.DataAccessModule.ProtocolManagerDataAccess.PMDataSet.MethodRow
    Private _CBIaTableAdapter As DataTableTableAdapter
    Private _CBIaMethodRow As PELTALIN.DataAccessModule.ProtocolManagerDataAccess.PMDataSet.MethodRow
    Private _CBIbTableAdapter As DataTableTableAdapter
    Private _CBIbMethodRow As PELTALIN.DataAccessModule.ProtocolManagerDataAccess.PMDataSet.MethodRow
    Private _CBIcTableAdapter As DataTableTableAdapter
    Private _CBIcMethodRow As PELTALIN.DataAccessModule.ProtocolManagerDataAccess.PMDataSet.MethodRow
    Private _CBIdTableAdapter As DataTableTableAdapter
    Private _CBIdMethodRow As PELTALIN.DataAccessModule.ProtocolManagerDataAccess.PMDataSet.MethodRow
    Private _CBIeTableAdapter As DataTableTableAdapter
    Private _CBIeMethodRow As PELTALIN.DataAccessModule.ProtocolManagerDataAccess.PMDataSet.MethodRow
    ''' <summary>
    ''' Only the f adapter has the other lettered adapters (a through e) registered with it as
    ''' related adapters at the end of Load. Its section is also imported first from CSV.
    ''' </summary>
    Private _CBIfTableAdapter As DataTableTableAdapter
    Private _CBIfMethodRow As PELTALIN.DataAccessModule.ProtocolManagerDataAccess.PMDataSet.MethodRow

    Private _Connection As System.Data.IDbConnection

    ''' <summary>
    ''' Passes a new, empty DataSet to the base constructor; the working tables come later from the
    ''' adapters created in Load. An exception here is logged and not rethrown, so the caller still
    ''' gets a control, which may be only partly set up.
    ''' </summary>
    Public Sub New(ByVal SampleElementRow As PELTALINDataSet.SampleEventRow, ByVal connection As System.Data.IDbConnection)
        MyBase.New(New System.Data.DataSet)
        InitializeComponent()
        Try
            'Initiate the Data's current table
            _SampleEventRow = SampleElementRow
            _Connection = connection

            ' OnCancelChanges runs every time the base raises CancelChanges, so collection mode
            ' can be turned off once a cancel has emptied the sample tables.
            AddHandler CancelChanges, AddressOf OnCancelChanges

            ' The Begin Collection button is hidden, but its Checked state still drives
            ' BeginCollection and OnCancelChanges. Load, the CSV import and the adapters'
            ' BeginCollection handler all set it.
            Me.btnBeginCollection.Visible = False
            ' Each toolbar button gets a bold, 8.25 point, generic sans serif font. The final
            ' CType(0, Byte) argument is the GDI character set.
            Me.mnbSave.Font = New System.Drawing.Font(System.Drawing.FontFamily.GenericSansSerif, 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
            Me.mnbCancel.Font = New System.Drawing.Font(System.Drawing.FontFamily.GenericSansSerif, 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
            Me.mnbDelete.Font = New System.Drawing.Font(System.Drawing.FontFamily.GenericSansSerif, 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
            Me.btnClearMethod.Font = New System.Drawing.Font(System.Drawing.FontFamily.GenericSansSerif, 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
            Me.mnbCsvImport.Font = New System.Drawing.Font(System.Drawing.FontFamily.GenericSansSerif, 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
            Me.mnbCsvExport.Font = New System.Drawing.Font(System.Drawing.FontFamily.GenericSansSerif, 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))

            ' The separator labels use the two-argument Font constructor, which gives the regular
            ' style measured in points at size 11.
            Me.lblMainToolBarSeparator1.Font = New System.Drawing.Font(System.Drawing.FontFamily.GenericSansSerif, 11)
            Me.lblMainToolBarSeparator2.Font = New System.Drawing.Font(System.Drawing.FontFamily.GenericSansSerif, 11)
            Me.lblMainToolBarSeparator3.Font = New System.Drawing.Font(System.Drawing.FontFamily.GenericSansSerif, 11)
            Me.lblMainToolBarSeparator4.Font = New System.Drawing.Font(System.Drawing.FontFamily.GenericSansSerif, 11)
            Me.lblMainToolBarSeparator5.Font = New System.Drawing.Font(System.Drawing.FontFamily.GenericSansSerif, 11)
        Catch ex As Exception
            ErrorModule.ExceptionHandling.LogExceptionInFormNew(ex, False)
        End Try
    End Sub

    ''' <summary>
    ''' Builds the whole screen, and the order of its steps matters. Method rows must exist before
    ''' adapters are requested for them. Adapters must exist before binding sources point at their
    ''' tables. Binding sources must exist before attribute editors bind to them. If any step
    ''' throws, the catch logs it and every later step of the layout is skipped.
    ''' </summary>
    Private Sub DataEntry_SingleMethodEntryControl_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try   'Format Protocol and Sample Event TableAdpaters for the specific protocol type.

            'Set ProtocolRow from ProtocolDataInstance
            _ProtocolRow = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.Protocol.FindByProtocol_GUID(New System.Guid("f5c2734e-001a-4547-9728-3a12e24fb32f"))

            ' Each lookup uses a fixed method GUID against the Method table of the current
            ' protocol data set. The rows found are read later for Method_GUID, which feeds the
            ' editors, import, export and related-adapter keys, and for Method_Name, which export
            ' uses.
            Me._CBIInfoMethodRow = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.Method.FindByMethod_GUID(New System.Guid("44A9EE47-EDD5-4196-B301-02934E73F0CB"))
            Me._CBIaMethodRow = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.Method.FindByMethod_GUID(New System.Guid("d5a6e0fb-e2bf-4227-99f2-b90c34b27af3"))
            Me._CBIbMethodRow = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.Method.FindByMethod_GUID(New System.Guid("7817ce6d-5d54-42b6-ba36-aa15561d34d4"))
            Me._CBIcMethodRow = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.Method.FindByMethod_GUID(New System.Guid("12a0b964-b2c4-4a35-95b3-9246a16b4cfa"))
            Me._CBIdMethodRow = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.Method.FindByMethod_GUID(New System.Guid("389a6356-5149-4295-8f08-33d42bf878ca"))
            Me._CBIeMethodRow = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.Method.FindByMethod_GUID(New System.Guid("dbbb2b8b-b74d-4db3-af45-d78a3487f392"))
            Me._CBIfMethodRow = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.Method.FindByMethod_GUID(New System.Guid("10234887-951c-4a78-bfab-5d5969594a62"))

            ' Each adapter comes from the factory, built from the protocol data, its section's
            ' method row and the sample event. All seven then raise BeginCollection into one
            ' shared handler, which receives a DataTable argument along with the sender.
            Me._CBIInfoTableAdapter = My.Application.CurrentPELTALINDataInstance.DataTableFactory.GetDataTableTableAdapter(My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance, _CBIInfoMethodRow, _SampleEventRow, My.Application.CurrentPELTALINDataInstance)
            AddHandler Me._CBIInfoTableAdapter.BeginCollection, AddressOf _DataTableTableAdapter_BeginCollection
            Me._CBIaTableAdapter = My.Application.CurrentPELTALINDataInstance.DataTableFactory.GetDataTableTableAdapter(My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance, _CBIaMethodRow, _SampleEventRow, My.Application.CurrentPELTALINDataInstance)
            AddHandler Me._CBIaTableAdapter.BeginCollection, AddressOf _DataTableTableAdapter_BeginCollection
            Me._CBIbTableAdapter = My.Application.CurrentPELTALINDataInstance.DataTableFactory.GetDataTableTableAdapter(My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance, _CBIbMethodRow, _SampleEventRow, My.Application.CurrentPELTALINDataInstance)
            AddHandler Me._CBIbTableAdapter.BeginCollection, AddressOf _DataTableTableAdapter_BeginCollection
            Me._CBIcTableAdapter = My.Application.CurrentPELTALINDataInstance.DataTableFactory.GetDataTableTableAdapter(My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance, _CBIcMethodRow, _SampleEventRow, My.Application.CurrentPELTALINDataInstance)
            AddHandler Me._CBIcTableAdapter.BeginCollection, AddressOf _DataTableTableAdapter_BeginCollection
            Me._CBIdTableAdapter = My.Application.CurrentPELTALINDataInstance.DataTableFactory.GetDataTableTableAdapter(My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance, _CBIdMethodRow, _SampleEventRow, My.Application.CurrentPELTALINDataInstance)
            AddHandler Me._CBIdTableAdapter.BeginCollection, AddressOf _DataTableTableAdapter_BeginCollection
            Me._CBIeTableAdapter = My.Application.CurrentPELTALINDataInstance.DataTableFactory.GetDataTableTableAdapter(My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance, _CBIeMethodRow, _SampleEventRow, My.Application.CurrentPELTALINDataInstance)
            AddHandler Me._CBIeTableAdapter.BeginCollection, AddressOf _DataTableTableAdapter_BeginCollection
            Me._CBIfTableAdapter = My.Application.CurrentPELTALINDataInstance.DataTableFactory.GetDataTableTableAdapter(My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance, _CBIfMethodRow, _SampleEventRow, My.Application.CurrentPELTALINDataInstance)
            AddHandler Me._CBIfTableAdapter.BeginCollection, AddressOf _DataTableTableAdapter_BeginCollection

            ' Info gets two binding sources, one on its sample table and one on its method table.
            ' Sections a through f get only a sample source here, because their method attributes
            ' are edited by controls built further down from the adapters themselves. The
            ' BindingComplete handler on every source reports binding errors on the ErrorProvider.
            Me._CBIInfoSampleBindingSource = New BindingSource
            AddHandler _CBIInfoSampleBindingSource.BindingComplete, AddressOf BindingSource_BindingComplete
            Me._CBIInfoSampleBindingSource.DataSource = Me._CBIInfoTableAdapter.SampleAttributeDataTable
            ' DataMember stays empty because DataSource is the table itself, not a data set that
            ' contains it.
            Me._CBIInfoSampleBindingSource.DataMember = ""
            Me._CBIInfoMethodBindingSource = New BindingSource
            AddHandler _CBIInfoMethodBindingSource.BindingComplete, AddressOf BindingSource_BindingComplete
            Me._CBIInfoMethodBindingSource.DataSource = Me._CBIInfoTableAdapter.MethodAttributeDataTable
            Me._CBIInfoMethodBindingSource.DataMember = ""
            Me._CBIaSampleBindingSource = New BindingSource
            AddHandler _CBIaSampleBindingSource.BindingComplete, AddressOf BindingSource_BindingComplete
            Me._CBIaSampleBindingSource.DataSource = Me._CBIaTableAdapter.SampleAttributeDataTable
            Me._CBIaSampleBindingSource.DataMember = ""
            Me._CBIbSampleBindingSource = New BindingSource
            AddHandler _CBIbSampleBindingSource.BindingComplete, AddressOf BindingSource_BindingComplete
            Me._CBIbSampleBindingSource.DataSource = Me._CBIbTableAdapter.SampleAttributeDataTable
            Me._CBIbSampleBindingSource.DataMember = ""
            Me._CBIcSampleBindingSource = New BindingSource
            AddHandler _CBIcSampleBindingSource.BindingComplete, AddressOf BindingSource_BindingComplete
            Me._CBIcSampleBindingSource.DataSource = Me._CBIcTableAdapter.SampleAttributeDataTable
            Me._CBIcSampleBindingSource.DataMember = ""
            Me._CBIdSampleBindingSource = New BindingSource
            AddHandler _CBIdSampleBindingSource.BindingComplete, AddressOf BindingSource_BindingComplete
            Me._CBIdSampleBindingSource.DataSource = Me._CBIdTableAdapter.SampleAttributeDataTable
            Me._CBIdSampleBindingSource.DataMember = ""
            Me._CBIeSampleBindingSource = New BindingSource
            AddHandler _CBIeSampleBindingSource.BindingComplete, AddressOf BindingSource_BindingComplete
            Me._CBIeSampleBindingSource.DataSource = Me._CBIeTableAdapter.SampleAttributeDataTable
            Me._CBIeSampleBindingSource.DataMember = ""
            Me._CBIfSampleBindingSource = New BindingSource
            AddHandler _CBIfSampleBindingSource.BindingComplete, AddressOf BindingSource_BindingComplete
            Me._CBIfSampleBindingSource.DataSource = Me._CBIfTableAdapter.SampleAttributeDataTable
            Me._CBIfSampleBindingSource.DataMember = ""

            'Default the begin collection button based on data being present in the table adapters
            If Not Me._CBIInfoTableAdapter.SampleAttributeDataTable.Rows.Count <= 0 _
                    Or Not Me._CBIaTableAdapter.SampleAttributeDataTable.Rows.Count <= 0 _
                    Or Not Me._CBIbTableAdapter.SampleAttributeDataTable.Rows.Count <= 0 _
                    Or Not Me._CBIcTableAdapter.SampleAttributeDataTable.Rows.Count <= 0 _
                    Or Not Me._CBIdTableAdapter.SampleAttributeDataTable.Rows.Count <= 0 _
                    Or Not Me._CBIeTableAdapter.SampleAttributeDataTable.Rows.Count <= 0 _
                    Or Not Me._CBIfTableAdapter.SampleAttributeDataTable.Rows.Count <= 0 Then
                ' Reached when any of the seven sample tables already has at least one row, since
                ' Not (Count <= 0) means Count > 0. For example, Info with one stored row and a
                ' through f with none still opens in collection mode with all six lettered group
                ' boxes enabled. With every table empty, this block changes nothing.
                Me.btnBeginCollection.Checked = True
                gbxCBIa.Enabled = True
                gbxCBIb.Enabled = True
                gbxCBIc.Enabled = True
                gbxCBId.Enabled = True
                gbxCBIe.Enabled = True
                gbxCBIf.Enabled = True
            End If

            'Set up SampleEvent Form
            Dim iSampAttr As SampleAttributeRow
            Dim iAttrBox As Control

            'Add the Location Info Sample and Method Attributes 
            iSampAttr = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.SampleAttribute.FindBySampleAtt_GUID(New System.Guid("a8f0c74e-b761-491d-a2a1-5242282ada03"))
            ' Every sample attribute editor binds to the Info sample source, so these fields show
            ' Info's sample row only. Docking Top and then calling BringToFront stacks the boxes
            ' top to bottom in the order they are added, because WinForms docks the control at the
            ' front of the z-order last.
            iAttrBox = DataEntryControl.GetAttributeBox(iSampAttr, My.Application.CurrentPELTALINDataInstance, MethodDataEntryLauncher.AttributeType.SAMPLE_ATTRIBUTE, _CBIInfoSampleBindingSource, My.Application.gbl_RegistrationUnitGUID, Nothing)
            iAttrBox.Dock = DockStyle.Top
            pnlSampAttr.Controls.Add(iAttrBox)
            iAttrBox.BringToFront()

            iSampAttr = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.SampleAttribute.FindBySampleAtt_GUID(New System.Guid("CB6C2754-3895-4757-8857-0EF56219D12C"))
            iAttrBox = DataEntryControl.GetAttributeBox(iSampAttr, My.Application.CurrentPELTALINDataInstance, MethodDataEntryLauncher.AttributeType.SAMPLE_ATTRIBUTE, _CBIInfoSampleBindingSource, My.Application.gbl_RegistrationUnitGUID, Nothing)
            iAttrBox.Dock = DockStyle.Top
            pnlSampAttr.Controls.Add(iAttrBox)
            iAttrBox.BringToFront()

            iSampAttr = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.SampleAttribute.FindBySampleAtt_GUID(New System.Guid("15CCC4F2-62B0-4F51-9838-EC1F3F6F22EF"))
            iAttrBox = DataEntryControl.GetAttributeBox(iSampAttr, My.Application.CurrentPELTALINDataInstance, MethodDataEntryLauncher.AttributeType.SAMPLE_ATTRIBUTE, _CBIInfoSampleBindingSource, My.Application.gbl_RegistrationUnitGUID, Nothing)
            iAttrBox.Dock = DockStyle.Top
            pnlSampAttr.Controls.Add(iAttrBox)
            iAttrBox.BringToFront()

            iSampAttr = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.SampleAttribute.FindBySampleAtt_GUID(New System.Guid("cd20479f-cf0a-4f3f-8292-2376dcb8f88b"))
            iAttrBox = DataEntryControl.GetAttributeBox(iSampAttr, My.Application.CurrentPELTALINDataInstance, MethodDataEntryLauncher.AttributeType.SAMPLE_ATTRIBUTE, _CBIInfoSampleBindingSource, My.Application.gbl_RegistrationUnitGUID, Nothing)
            iAttrBox.Dock = DockStyle.Top
            ' The last two sample attribute boxes go into the second sample panel instead of the
            ' first, using the same top-to-bottom stacking.
            pnlSampAttr1.Controls.Add(iAttrBox)
            iAttrBox.BringToFront()

            iSampAttr = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.SampleAttribute.FindBySampleAtt_GUID(New System.Guid("66256730-b9ec-4cea-8166-0a35ed3f0f9f"))
            iAttrBox = DataEntryControl.GetAttributeBox(iSampAttr, My.Application.CurrentPELTALINDataInstance, MethodDataEntryLauncher.AttributeType.SAMPLE_ATTRIBUTE, _CBIInfoSampleBindingSource, My.Application.gbl_RegistrationUnitGUID, Nothing)
            iAttrBox.Dock = DockStyle.Top
            pnlSampAttr1.Controls.Add(iAttrBox)
            iAttrBox.BringToFront()

            'Add info method attributes to the pnlCBIInfoMethAttr1 panel
            Dim iMAttr As MethodAttributeRow
            iMAttr = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.MethodAttribute.FindByMethodAtt_GUID(New System.Guid("be8c0f66-1db5-4c08-b030-009140553610"))
            ' Method attribute boxes bind to the Info method source. The first nine go into the
            ' first Info method panel and the next three into the second, each stacked below the
            ' one before it.
            iAttrBox = DataEntryControl.GetAttributeBox(iMAttr, My.Application.CurrentPELTALINDataInstance, MethodDataEntryLauncher.AttributeType.METHOD_ATTRIBUTE, _CBIInfoMethodBindingSource, My.Application.gbl_RegistrationUnitGUID, Nothing)
            iAttrBox.Dock = DockStyle.Top
            pnlCBIInfoMethAttr1.Controls.Add(iAttrBox)
            iAttrBox.BringToFront()
            iMAttr = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.MethodAttribute.FindByMethodAtt_GUID(New System.Guid("bcc06cbd-4945-45ac-9b63-a89405650ec5"))
            iAttrBox = DataEntryControl.GetAttributeBox(iMAttr, My.Application.CurrentPELTALINDataInstance, MethodDataEntryLauncher.AttributeType.METHOD_ATTRIBUTE, _CBIInfoMethodBindingSource, My.Application.gbl_RegistrationUnitGUID, Nothing)
            iAttrBox.Dock = DockStyle.Top
            pnlCBIInfoMethAttr1.Controls.Add(iAttrBox)
            iAttrBox.BringToFront()
            iMAttr = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.MethodAttribute.FindByMethodAtt_GUID(New System.Guid("b48ef122-f561-4aed-b367-e16066f6d8b4"))
            iAttrBox = DataEntryControl.GetAttributeBox(iMAttr, My.Application.CurrentPELTALINDataInstance, MethodDataEntryLauncher.AttributeType.METHOD_ATTRIBUTE, _CBIInfoMethodBindingSource, My.Application.gbl_RegistrationUnitGUID, Nothing)
            iAttrBox.Dock = DockStyle.Top
            pnlCBIInfoMethAttr1.Controls.Add(iAttrBox)
            iAttrBox.BringToFront()
            iMAttr = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.MethodAttribute.FindByMethodAtt_GUID(New System.Guid("e4d60410-2982-4b37-afcc-f8d6022035e6"))
            iAttrBox = DataEntryControl.GetAttributeBox(iMAttr, My.Application.CurrentPELTALINDataInstance, MethodDataEntryLauncher.AttributeType.METHOD_ATTRIBUTE, _CBIInfoMethodBindingSource, My.Application.gbl_RegistrationUnitGUID, Nothing)
            iAttrBox.Dock = DockStyle.Top
            pnlCBIInfoMethAttr1.Controls.Add(iAttrBox)
            iAttrBox.BringToFront()
            iMAttr = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.MethodAttribute.FindByMethodAtt_GUID(New System.Guid("394138f7-b5c4-4782-9bf0-ca7f90731027"))
            iAttrBox = DataEntryControl.GetAttributeBox(iMAttr, My.Application.CurrentPELTALINDataInstance, MethodDataEntryLauncher.AttributeType.METHOD_ATTRIBUTE, _CBIInfoMethodBindingSource, My.Application.gbl_RegistrationUnitGUID, Nothing)
            iAttrBox.Dock = DockStyle.Top
            pnlCBIInfoMethAttr1.Controls.Add(iAttrBox)
            iAttrBox.BringToFront()
            iMAttr = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.MethodAttribute.FindByMethodAtt_GUID(New System.Guid("d19b1fae-8e92-4168-b94d-6022e9016d24"))
            iAttrBox = DataEntryControl.GetAttributeBox(iMAttr, My.Application.CurrentPELTALINDataInstance, MethodDataEntryLauncher.AttributeType.METHOD_ATTRIBUTE, _CBIInfoMethodBindingSource, My.Application.gbl_RegistrationUnitGUID, Nothing)
            iAttrBox.Dock = DockStyle.Top
            pnlCBIInfoMethAttr1.Controls.Add(iAttrBox)
            iAttrBox.BringToFront()
            iMAttr = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.MethodAttribute.FindByMethodAtt_GUID(New System.Guid("787214fe-855d-4f0f-bde4-be15c026f311"))
            iAttrBox = DataEntryControl.GetAttributeBox(iMAttr, My.Application.CurrentPELTALINDataInstance, MethodDataEntryLauncher.AttributeType.METHOD_ATTRIBUTE, _CBIInfoMethodBindingSource, My.Application.gbl_RegistrationUnitGUID, Nothing)
            iAttrBox.Dock = DockStyle.Top
            pnlCBIInfoMethAttr1.Controls.Add(iAttrBox)
            iAttrBox.BringToFront()
            iMAttr = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.MethodAttribute.FindByMethodAtt_GUID(New System.Guid("f2a19747-a1fc-4561-8b04-7b4d9e54f79a"))
            iAttrBox = DataEntryControl.GetAttributeBox(iMAttr, My.Application.CurrentPELTALINDataInstance, MethodDataEntryLauncher.AttributeType.METHOD_ATTRIBUTE, _CBIInfoMethodBindingSource, My.Application.gbl_RegistrationUnitGUID, Nothing)
            iAttrBox.Dock = DockStyle.Top
            pnlCBIInfoMethAttr1.Controls.Add(iAttrBox)
            iAttrBox.BringToFront()
            iMAttr = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.MethodAttribute.FindByMethodAtt_GUID(New System.Guid("cce1b68e-6f45-45a0-93c0-f600ae8e1f06"))
            iAttrBox = DataEntryControl.GetAttributeBox(iMAttr, My.Application.CurrentPELTALINDataInstance, MethodDataEntryLauncher.AttributeType.METHOD_ATTRIBUTE, _CBIInfoMethodBindingSource, My.Application.gbl_RegistrationUnitGUID, Nothing)
            iAttrBox.Dock = DockStyle.Top
            pnlCBIInfoMethAttr1.Controls.Add(iAttrBox)
            iAttrBox.BringToFront()
            iMAttr = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.MethodAttribute.FindByMethodAtt_GUID(New System.Guid("54302b7a-c971-4d76-8478-fe6dab99233e"))
            iAttrBox = DataEntryControl.GetAttributeBox(iMAttr, My.Application.CurrentPELTALINDataInstance, MethodDataEntryLauncher.AttributeType.METHOD_ATTRIBUTE, _CBIInfoMethodBindingSource, My.Application.gbl_RegistrationUnitGUID, Nothing)
            iAttrBox.Dock = DockStyle.Top
            pnlCBIInfoMethAttr2.Controls.Add(iAttrBox)
            iAttrBox.BringToFront()
            iMAttr = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.MethodAttribute.FindByMethodAtt_GUID(New System.Guid("66f49291-6607-419f-ae51-fcc8f3506ce3"))
            iAttrBox = DataEntryControl.GetAttributeBox(iMAttr, My.Application.CurrentPELTALINDataInstance, MethodDataEntryLauncher.AttributeType.METHOD_ATTRIBUTE, _CBIInfoMethodBindingSource, My.Application.gbl_RegistrationUnitGUID, Nothing)
            iAttrBox.Dock = DockStyle.Top
            pnlCBIInfoMethAttr2.Controls.Add(iAttrBox)
            iAttrBox.BringToFront()
            iMAttr = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.MethodAttribute.FindByMethodAtt_GUID(New System.Guid("6027023d-36a9-427d-9e84-7a648ee0b0f9"))
            iAttrBox = DataEntryControl.GetAttributeBox(iMAttr, My.Application.CurrentPELTALINDataInstance, MethodDataEntryLauncher.AttributeType.METHOD_ATTRIBUTE, _CBIInfoMethodBindingSource, My.Application.gbl_RegistrationUnitGUID, Nothing)
            iAttrBox.Dock = DockStyle.Top
            pnlCBIInfoMethAttr2.Controls.Add(iAttrBox)
            iAttrBox.BringToFront()

            ' The rich text box is built directly rather than through GetAttributeBox. Its field
            ' name and caption come from the attribute row found by the same GUID. It is added
            ' last to the second panel and docked Fill, so after BringToFront it takes whatever
            ' height the three Top-docked boxes leave free.
            Dim iCBITextRich As New RichTextBoxAttributeControl(_CBIInfoMethodBindingSource, My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.MethodAttribute.FindByMethodAtt_GUID(New Guid("609a2ab1-4ad5-45bd-8406-81133755f052")).MethodAtt_FieldName, My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.MethodAttribute.FindByMethodAtt_GUID(New Guid("609a2ab1-4ad5-45bd-8406-81133755f052")).MethodAtt_Caption, New Guid("609a2ab1-4ad5-45bd-8406-81133755f052"), My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.MethodAttribute)
            iAttrBox = iCBITextRich
            iAttrBox.Dock = DockStyle.Fill
            pnlCBIInfoMethAttr2.Controls.Add(iAttrBox)
            iAttrBox.BringToFront()


            'CBIa
            iAttrBox = MethodDataEntryLauncher.GetMethodAttributeDataEntryControl(_CBIaMethodRow.Method_GUID, My.Application.CurrentPELTALINDataInstance, Me._CBIaTableAdapter, My.Application.gbl_RegistrationUnitGUID, False, My.Application.gbl_UserAccessLevel)
            ' The group box height is read from the editor's own height before Fill docking ties
            ' the editor to the box. For example, a 300 pixel editor gives a 320 pixel group box.
            Me.gbxCBIa.Height = iAttrBox.Height + 20
            iAttrBox.Dock = DockStyle.Fill
            gbxCBIa.Controls.Add(iAttrBox)

            'CBIb
            iAttrBox = MethodDataEntryLauncher.GetMethodAttributeDataEntryControl(_CBIbMethodRow.Method_GUID, My.Application.CurrentPELTALINDataInstance, Me._CBIbTableAdapter, My.Application.gbl_RegistrationUnitGUID, False, My.Application.gbl_UserAccessLevel)
            Me.gbxCBIb.Height = iAttrBox.Height + 20
            iAttrBox.Dock = DockStyle.Fill
            Me.gbxCBIb.Controls.Add(iAttrBox)

            'CBIc
            iAttrBox = MethodDataEntryLauncher.GetMethodAttributeDataEntryControl(_CBIcMethodRow.Method_GUID, My.Application.CurrentPELTALINDataInstance, Me._CBIcTableAdapter, My.Application.gbl_RegistrationUnitGUID, False, My.Application.gbl_UserAccessLevel)
            Me.gbxCBIc.Height = iAttrBox.Height + 20
            iAttrBox.Dock = DockStyle.Fill
            Me.gbxCBIc.Controls.Add(iAttrBox)

            'CBId
            iAttrBox = MethodDataEntryLauncher.GetMethodAttributeDataEntryControl(_CBIdMethodRow.Method_GUID, My.Application.CurrentPELTALINDataInstance, Me._CBIdTableAdapter, My.Application.gbl_RegistrationUnitGUID, False, My.Application.gbl_UserAccessLevel)
            Me.gbxCBId.Height = iAttrBox.Height + 20
            iAttrBox.Dock = DockStyle.Fill
            Me.gbxCBId.Controls.Add(iAttrBox)

            'CBIe
            iAttrBox = MethodDataEntryLauncher.GetMethodAttributeDataEntryControl(_CBIeMethodRow.Method_GUID, My.Application.CurrentPELTALINDataInstance, Me._CBIeTableAdapter, My.Application.gbl_RegistrationUnitGUID, False, My.Application.gbl_UserAccessLevel)
            Me.gbxCBIe.Height = iAttrBox.Height + 20
            iAttrBox.Dock = DockStyle.Fill
            Me.gbxCBIe.Controls.Add(iAttrBox)

            'CBIf
            iAttrBox = MethodDataEntryLauncher.GetMethodAttributeDataEntryControl(_CBIfMethodRow.Method_GUID, My.Application.CurrentPELTALINDataInstance, Me._CBIfTableAdapter, My.Application.gbl_RegistrationUnitGUID, False, My.Application.gbl_UserAccessLevel)
            Me.gbxCBIf.Height = iAttrBox.Height + 20
            iAttrBox.Dock = DockStyle.Fill
            Me.gbxCBIf.Controls.Add(iAttrBox)

            'Add the tableadapters to the form so that edits beyond the transaction record table adapter are tracked
            AddDataTable(Me._CBIInfoTableAdapter.MethodAttributeDataTable)
            AddDataTable(Me._CBIInfoTableAdapter.SampleAttributeDataTable)
            ' Both tables of every section are registered, fourteen in all, so an edit in any
            ' lettered method editor counts the same as one on the Info panels.
            AddDataTable(Me._CBIaTableAdapter.MethodAttributeDataTable)
            AddDataTable(Me._CBIaTableAdapter.SampleAttributeDataTable)
            AddDataTable(Me._CBIbTableAdapter.MethodAttributeDataTable)
            AddDataTable(Me._CBIbTableAdapter.SampleAttributeDataTable)
            AddDataTable(Me._CBIcTableAdapter.MethodAttributeDataTable)
            AddDataTable(Me._CBIcTableAdapter.SampleAttributeDataTable)
            AddDataTable(Me._CBIdTableAdapter.MethodAttributeDataTable)
            AddDataTable(Me._CBIdTableAdapter.SampleAttributeDataTable)
            AddDataTable(Me._CBIeTableAdapter.MethodAttributeDataTable)
            AddDataTable(Me._CBIeTableAdapter.SampleAttributeDataTable)
            AddDataTable(Me._CBIfTableAdapter.MethodAttributeDataTable)
            AddDataTable(Me._CBIfTableAdapter.SampleAttributeDataTable)

            ' Only the f adapter receives related adapters: a through e, each keyed by its method
            ' GUID. Info is not registered with it.
            Me._CBIfTableAdapter.AddRelatedDataTableTableAdapter(Me._CBIaMethodRow.Method_GUID, Me._CBIaTableAdapter)
            Me._CBIfTableAdapter.AddRelatedDataTableTableAdapter(Me._CBIbMethodRow.Method_GUID, Me._CBIbTableAdapter)
            Me._CBIfTableAdapter.AddRelatedDataTableTableAdapter(Me._CBIcMethodRow.Method_GUID, Me._CBIcTableAdapter)
            Me._CBIfTableAdapter.AddRelatedDataTableTableAdapter(Me._CBIdMethodRow.Method_GUID, Me._CBIdTableAdapter)
            Me._CBIfTableAdapter.AddRelatedDataTableTableAdapter(Me._CBIeMethodRow.Method_GUID, Me._CBIeTableAdapter)

            ' Runs once after binding, so a column error that is already on a loaded Visited value
            ' shows on the check box as soon as the screen opens.
            Me.ShowErrors()

        Catch ex As Exception
            ' Because one Try covers all of Load, a failure partway through leaves the panels,
            ' editors and registrations that follow it absent.
            ErrorModule.ExceptionHandling.LogExceptionInFormLoad(ex, False)
        End Try
    End Sub

    ''' <summary>
    ''' Shared by all eight binding sources. Each completed binding sets the ErrorProvider icon on
    ''' the control it was bound to, or clears the icon when ErrorText is empty.
    ''' </summary>
    Private Sub BindingSource_BindingComplete(ByVal sender As System.Object, ByVal e As System.Windows.Forms.BindingCompleteEventArgs)
        Try
            ErrorProvider.SetError(e.Binding.Control, e.ErrorText)
        Catch ex As Exception
            ErrorModule.ExceptionHandling.LogExceptionInHandler(ex, False)
        End Try
    End Sub

    ''' <summary>
    ''' Copies the Visited value of the Info source's current row into the check box whenever the
    ''' list changes. DBNull shows as Indeterminate; any other value is converted to Boolean through
    ''' Checked. The check box has no data binding of its own, so these handlers and
    ''' chkVisited_Validating carry the value in both directions.
    ''' </summary>
    Private Sub _CBIInfoSampleBindingSource_ListChanged(ByVal sender As System.Object, ByVal e As System.ComponentModel.ListChangedEventArgs) Handles _CBIInfoSampleBindingSource.ListChanged
        ' The type check skips the update when there is no current row, for example while the
        ' source's list is empty.
        If TypeOf Me._CBIInfoSampleBindingSource.Current Is DataRowView Then
            Dim iDRV As DataRowView = _CBIInfoSampleBindingSource.Current
            If IsDBNull(iDRV("Visited")) Then
                Me.chkVisited.CheckState = CheckState.Indeterminate
            Else
                Me.chkVisited.Checked = iDRV("Visited")
            End If
        End If
    End Sub

    ''' <summary>
    ''' CurrentItemChanged fires when the current item changes and also when a field of that item
    ''' changes, so a Visited value written through another path is shown as well. Setting the check
    ''' box raises CheckStateChanged, which ends edits on all seven sample sources.
    ''' </summary>
    Private Sub _CBIInfoSampleBindingSource_CurrentChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _CBIInfoSampleBindingSource.CurrentItemChanged
        If TypeOf Me._CBIInfoSampleBindingSource.Current Is DataRowView Then
            Dim iDRV As DataRowView = _CBIInfoSampleBindingSource.Current
            If IsDBNull(iDRV("Visited")) Then
                Me.chkVisited.CheckState = CheckState.Indeterminate
            Else
                Me.chkVisited.Checked = iDRV("Visited")
            End If
        End If
    End Sub

    ''' <summary>
    ''' Sections a through f repeat the same pair of handlers against their own sources. All of them
    ''' write the same check box, so when several sources raise events in turn, the last one to fire
    ''' decides what is shown.
    ''' </summary>
    Private Sub _CBIaSampleBindingSource_ListChanged(ByVal sender As System.Object, ByVal e As System.ComponentModel.ListChangedEventArgs) Handles _CBIaSampleBindingSource.ListChanged
        If TypeOf Me._CBIaSampleBindingSource.Current Is DataRowView Then
            Dim iDRV As DataRowView = _CBIaSampleBindingSource.Current
            If IsDBNull(iDRV("Visited")) Then
                Me.chkVisited.CheckState = CheckState.Indeterminate
            Else
                Me.chkVisited.Checked = iDRV("Visited")
            End If
        End If
    End Sub

    Private Sub _CBIaSampleBindingSource_CurrentChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _CBIaSampleBindingSource.CurrentItemChanged
        If TypeOf Me._CBIaSampleBindingSource.Current Is DataRowView Then
            Dim iDRV As DataRowView = _CBIaSampleBindingSource.Current
            If IsDBNull(iDRV("Visited")) Then
                Me.chkVisited.CheckState = CheckState.Indeterminate
            Else
                Me.chkVisited.Checked = iDRV("Visited")
            End If
        End If
    End Sub

    Private Sub _CBIbSampleBindingSource_ListChanged(ByVal sender As System.Object, ByVal e As System.ComponentModel.ListChangedEventArgs) Handles _CBIbSampleBindingSource.ListChanged
        If TypeOf Me._CBIbSampleBindingSource.Current Is DataRowView Then
            Dim iDRV As DataRowView = _CBIbSampleBindingSource.Current
            If IsDBNull(iDRV("Visited")) Then
                Me.chkVisited.CheckState = CheckState.Indeterminate
            Else
                Me.chkVisited.Checked = iDRV("Visited")
            End If
        End If
    End Sub

    Private Sub _CBIbSampleBindingSource_CurrentChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _CBIbSampleBindingSource.CurrentItemChanged
        If TypeOf Me._CBIbSampleBindingSource.Current Is DataRowView Then
            Dim iDRV As DataRowView = _CBIbSampleBindingSource.Current
            If IsDBNull(iDRV("Visited")) Then
                Me.chkVisited.CheckState = CheckState.Indeterminate
            Else
                Me.chkVisited.Checked = iDRV("Visited")
            End If
        End If
    End Sub

    Private Sub _CBIcSampleBindingSource_ListChanged(ByVal sender As System.Object, ByVal e As System.ComponentModel.ListChangedEventArgs) Handles _CBIcSampleBindingSource.ListChanged
        If TypeOf Me._CBIcSampleBindingSource.Current Is DataRowView Then
            Dim iDRV As DataRowView = _CBIcSampleBindingSource.Current
            If IsDBNull(iDRV("Visited")) Then
                Me.chkVisited.CheckState = CheckState.Indeterminate
            Else
                Me.chkVisited.Checked = iDRV("Visited")
            End If
        End If
    End Sub

    Private Sub _CBIcSampleBindingSource_CurrentChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _CBIcSampleBindingSource.CurrentItemChanged
        If TypeOf Me._CBIcSampleBindingSource.Current Is DataRowView Then
            Dim iDRV As DataRowView = _CBIcSampleBindingSource.Current
            If IsDBNull(iDRV("Visited")) Then
                Me.chkVisited.CheckState = CheckState.Indeterminate
            Else
                Me.chkVisited.Checked = iDRV("Visited")
            End If
        End If
    End Sub

    Private Sub _CBIdSampleBindingSource_ListChanged(ByVal sender As System.Object, ByVal e As System.ComponentModel.ListChangedEventArgs) Handles _CBIdSampleBindingSource.ListChanged
        If TypeOf Me._CBIdSampleBindingSource.Current Is DataRowView Then
            Dim iDRV As DataRowView = _CBIdSampleBindingSource.Current
            If IsDBNull(iDRV("Visited")) Then
                Me.chkVisited.CheckState = CheckState.Indeterminate
            Else
                Me.chkVisited.Checked = iDRV("Visited")
            End If
        End If
    End Sub

    Private Sub _CBIdSampleBindingSource_CurrentChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _CBIdSampleBindingSource.CurrentItemChanged
        If TypeOf Me._CBIdSampleBindingSource.Current Is DataRowView Then
            Dim iDRV As DataRowView = _CBIdSampleBindingSource.Current
            If IsDBNull(iDRV("Visited")) Then
                Me.chkVisited.CheckState = CheckState.Indeterminate
            Else
                Me.chkVisited.Checked = iDRV("Visited")
            End If
        End If
    End Sub

    Private Sub _CBIeSampleBindingSource_ListChanged(ByVal sender As System.Object, ByVal e As System.ComponentModel.ListChangedEventArgs) Handles _CBIeSampleBindingSource.ListChanged
        If TypeOf Me._CBIeSampleBindingSource.Current Is DataRowView Then
            Dim iDRV As DataRowView = _CBIeSampleBindingSource.Current
            If IsDBNull(iDRV("Visited")) Then
                Me.chkVisited.CheckState = CheckState.Indeterminate
            Else
                Me.chkVisited.Checked = iDRV("Visited")
            End If
        End If
    End Sub

    Private Sub _CBIeSampleBindingSource_CurrentChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _CBIeSampleBindingSource.CurrentItemChanged
        If TypeOf Me._CBIeSampleBindingSource.Current Is DataRowView Then
            Dim iDRV As DataRowView = _CBIeSampleBindingSource.Current
            If IsDBNull(iDRV("Visited")) Then
                Me.chkVisited.CheckState = CheckState.Indeterminate
            Else
                Me.chkVisited.Checked = iDRV("Visited")
            End If
        End If
    End Sub

    Private Sub _CBIfSampleBindingSource_ListChanged(ByVal sender As System.Object, ByVal e As System.ComponentModel.ListChangedEventArgs) Handles _CBIfSampleBindingSource.ListChanged
        If TypeOf Me._CBIfSampleBindingSource.Current Is DataRowView Then
            Dim iDRV As DataRowView = _CBIfSampleBindingSource.Current
            If IsDBNull(iDRV("Visited")) Then
                Me.chkVisited.CheckState = CheckState.Indeterminate
            Else
                Me.chkVisited.Checked = iDRV("Visited")
            End If
        End If
    End Sub

    Private Sub _CBIfSampleBindingSource_CurrentChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _CBIfSampleBindingSource.CurrentItemChanged
        If TypeOf Me._CBIfSampleBindingSource.Current Is DataRowView Then
            Dim iDRV As DataRowView = _CBIfSampleBindingSource.Current
            If IsDBNull(iDRV("Visited")) Then
                Me.chkVisited.CheckState = CheckState.Indeterminate
            Else
                Me.chkVisited.Checked = iDRV("Visited")
            End If
        End If
    End Sub

    ''' <summary>
    ''' Moving focus to the toolbar first makes the editing control lose focus. Its Validating and
    ''' Validated handlers then run, which pushes pending input into the rows before saving; for the
    ''' check box, that input is the Visited value.
    ''' </summary>
    Private Sub mnbSave_Activate(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnbSave.Activate
        Dim initCursor As Cursor = Cursor.Current
        Try
            Cursor.Current = Cursors.WaitCursor
            Me.tbrDetail.Focus()
            ' When the Info sample table holds exactly two rows, the first is deleted. If that row
            ' had only been added in memory, Delete removes it and the count drops to one. A
            ' stored row stays counted, marked Deleted. With one, three or more rows, nothing is
            ' removed.
            If _CBIInfoTableAdapter.SampleAttributeDataTable.Rows.Count = 2 Then
                _CBIInfoTableAdapter.SampleAttributeDataTable.Rows(0).Delete()
            End If
            Me.Save_Changes()
        Catch ex As Exception
            ErrorModule.ExceptionHandling.LogExceptionInHandler(ex, False)
        Finally
            ' Finally puts back the cursor that was showing before the click, even when saving
            ' throws.
            Cursor.Current = initCursor
        End Try
    End Sub

    ''' <summary>
    ''' After the base Cancel_Changes, the not-limit-to-list combo grids are refreshed so their
    ''' typed values show again, highlighted in yellow.
    ''' </summary>
    Private Sub mnbCancel_Activate(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnbCancel.Activate
        Dim initCursor As Cursor = Cursor.Current
        Try
            Cursor.Current = Cursors.WaitCursor
            Me.tbrDetail.Focus()
            Me.Cancel_Changes()
            RefreshComboGridNotLimitToListAttributeControls(Me)
        Catch ex As Exception
            ErrorModule.ExceptionHandling.LogExceptionInHandler(ex, False)
        Finally
            Cursor.Current = initCursor
        End Try
    End Sub

    ''' <summary>
    ''' Delete_Records clears only the method attribute tables. The combo grids are then reset to
    ''' empty text and the normal control colour, so no old typed value stays on screen.
    ''' </summary>
    Private Sub mnbDelete_Activate(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnbDelete.Activate
        Dim initCursor As Cursor = Cursor.Current
        Try
            Cursor.Current = Cursors.WaitCursor
            Me.tbrDetail.Focus()
            Me.Delete_Records()
            ResetComboGridNotLimitToListAttributeControls(Me)
        Catch ex As Exception
            ErrorModule.ExceptionHandling.LogExceptionInHandler(ex, False)
        Finally
            Cursor.Current = initCursor
        End Try
    End Sub

    ''' <summary>
    ''' Export first makes sure every method table has a row, then saves, and asks for a file only
    ''' after the save succeeds. A failed save or a cancelled dialog ends the export before any
    ''' ExportCsv call.
    ''' </summary>
    Private Sub mnbCsvExport_Activate(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnbCsvExport.Activate
        Dim iFileDlg As SaveFileDialog = Nothing
        Dim iPath As String = Nothing

        Try

            'Make sure the data entry TableAdapters are all bound to a table
            If Me._CBIInfoTableAdapter.MethodAttributeDataTable.Rows.Count = 0 Then
                ' A new row is added only to a method table with zero rows; tables that already
                ' hold rows are left untouched.
                Me._CBIInfoTableAdapter.MethodAttributeDataTable.Rows.Add(Me._CBIInfoTableAdapter.MethodAttributeDataTable.NewRow)
            End If
            If Me._CBIaTableAdapter.MethodAttributeDataTable.Rows.Count = 0 Then
                Me._CBIaTableAdapter.MethodAttributeDataTable.Rows.Add(Me._CBIaTableAdapter.MethodAttributeDataTable.NewRow)
            End If
            If Me._CBIbTableAdapter.MethodAttributeDataTable.Rows.Count = 0 Then
                Me._CBIbTableAdapter.MethodAttributeDataTable.Rows.Add(Me._CBIbTableAdapter.MethodAttributeDataTable.NewRow)
            End If
            If Me._CBIcTableAdapter.MethodAttributeDataTable.Rows.Count = 0 Then
                Me._CBIcTableAdapter.MethodAttributeDataTable.Rows.Add(Me._CBIcTableAdapter.MethodAttributeDataTable.NewRow)
            End If
            If Me._CBIdTableAdapter.MethodAttributeDataTable.Rows.Count = 0 Then
                Me._CBIdTableAdapter.MethodAttributeDataTable.Rows.Add(Me._CBIdTableAdapter.MethodAttributeDataTable.NewRow)
            End If
            If Me._CBIeTableAdapter.MethodAttributeDataTable.Rows.Count = 0 Then
                Me._CBIeTableAdapter.MethodAttributeDataTable.Rows.Add(Me._CBIeTableAdapter.MethodAttributeDataTable.NewRow)
            End If
            If Me._CBIfTableAdapter.MethodAttributeDataTable.Rows.Count = 0 Then
                Me._CBIfTableAdapter.MethodAttributeDataTable.Rows.Add(Me._CBIfTableAdapter.MethodAttributeDataTable.NewRow)
            End If
            ' Save_Changes returns False for a Reader-level user, for validation errors and for a
            ' failed write. It also returns False after any exception it logs, since the Boolean
            ' function then ends without a Return.
            If Me.Save_Changes = False Then
                Exit Sub
            End If

            ' An empty InitialDirectory leaves the starting folder to the dialog. DefaultExt
            ' together with AddExtension appends .csv when the user types a name without an
            ' extension.
            iFileDlg = New System.Windows.Forms.SaveFileDialog
            With iFileDlg
                .Filter = "CSV File(*.csv)|*.csv|All Files(*.*)|*.*"
                .InitialDirectory = ""
                .DefaultExt = ".csv"
                .AddExtension = True
                If .ShowDialog = Windows.Forms.DialogResult.OK Then
                    iPath = .FileName
                Else
                    Exit Sub
                End If
            End With

            ' All seven sections go to the single path chosen above: Info first, then a through f.
            ' Info is the only call that passes False. Every call passes 1 and supplies its
            ' section's method name, adapter and the user's access level.
            CsvImportExport.ExportCsv(My.Application.gbl_RegistrationUnitGUID, _CBIInfoMethodRow.Method_GUID, My.Application.CurrentPELTALINDataInstance, _CBIInfoTableAdapter, My.Application.gbl_UserAccessLevel, iPath, _CBIInfoMethodRow.Method_Name, False, 1)
            CsvImportExport.ExportCsv(My.Application.gbl_RegistrationUnitGUID, _CBIaMethodRow.Method_GUID, My.Application.CurrentPELTALINDataInstance, Me._CBIaTableAdapter, My.Application.gbl_UserAccessLevel, iPath, _CBIaMethodRow.Method_Name, True, 1)
            CsvImportExport.ExportCsv(My.Application.gbl_RegistrationUnitGUID, _CBIbMethodRow.Method_GUID, My.Application.CurrentPELTALINDataInstance, Me._CBIbTableAdapter, My.Application.gbl_UserAccessLevel, iPath, _CBIbMethodRow.Method_Name, True, 1)
            CsvImportExport.ExportCsv(My.Application.gbl_RegistrationUnitGUID, _CBIcMethodRow.Method_GUID, My.Application.CurrentPELTALINDataInstance, Me._CBIcTableAdapter, My.Application.gbl_UserAccessLevel, iPath, _CBIcMethodRow.Method_Name, True, 1)
            CsvImportExport.ExportCsv(My.Application.gbl_RegistrationUnitGUID, _CBIdMethodRow.Method_GUID, My.Application.CurrentPELTALINDataInstance, Me._CBIdTableAdapter, My.Application.gbl_UserAccessLevel, iPath, _CBIdMethodRow.Method_Name, True, 1)
            CsvImportExport.ExportCsv(My.Application.gbl_RegistrationUnitGUID, _CBIeMethodRow.Method_GUID, My.Application.CurrentPELTALINDataInstance, Me._CBIeTableAdapter, My.Application.gbl_UserAccessLevel, iPath, _CBIeMethodRow.Method_Name, True, 1)
            CsvImportExport.ExportCsv(My.Application.gbl_RegistrationUnitGUID, _CBIfMethodRow.Method_GUID, My.Application.CurrentPELTALINDataInstance, Me._CBIfTableAdapter, My.Application.gbl_UserAccessLevel, iPath, _CBIfMethodRow.Method_Name, True, 1)
            ' Shown once all seven calls have returned. If any call throws, the message is
            ' skipped, the calls after it never run, and the exception is logged.
            MsgBox("CSV Export complete.", MsgBoxStyle.OkOnly, "Export Complete")
        Catch ex As Exception
            ErrorModule.ExceptionHandling.LogExceptionInHandler(ex, False)
        End Try
    End Sub

    ''' <summary>
    ''' Writes pending edits first and only then asks for a file. A failed save or a cancelled
    ''' dialog stops before any table is cleared.
    ''' </summary>
    Private Sub mnbCsvImport_Activate(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnbCsvImport.Activate
        Dim iFileDlg As OpenFileDialog = Nothing
        Dim iPath As String = Nothing

        Try
            If Me.Save_Changes = False Then
                Exit Sub
            End If

            iFileDlg = New System.Windows.Forms.OpenFileDialog
            With iFileDlg
                .Filter = "CSV File(*.csv)|*.csv|All Files(*.*)|*.*"
                .InitialDirectory = ""
                If .ShowDialog = Windows.Forms.DialogResult.OK Then
                    iPath = .FileName
                Else
                    Exit Sub
                End If
            End With

            'If this point is reached than the data is good for importing

            'Clear all records
            ClearTable(Me._CBIfTableAdapter.MethodAttributeDataTable)
            ' The cleared rows stay in the table marked Deleted and are sent as deletes on the
            ' next save. Select() leaves them out when a section is checked for rows below.
            ClearTable(Me._CBIeTableAdapter.MethodAttributeDataTable)
            ClearTable(Me._CBIdTableAdapter.MethodAttributeDataTable)
            ClearTable(Me._CBIcTableAdapter.MethodAttributeDataTable)
            ClearTable(Me._CBIbTableAdapter.MethodAttributeDataTable)
            ClearTable(Me._CBIaTableAdapter.MethodAttributeDataTable)
            ClearTable(Me._CBIInfoTableAdapter.MethodAttributeDataTable)

            ' Populate with records from the imported file
            ' Note: Columns with lists show up an index in the CSV file.
            Dim isValidF As Boolean = CsvImportExport.ImportCsv(Me._CBIfMethodRow.Method_GUID, My.Application.CurrentPELTALINDataInstance, Me._CBIfTableAdapter, iPath, 19, 0) 'Column count starts at 0.Skip number row and spacer row
            ' Suppose one stored row was cleared above and nothing was imported. Rows.Count is
            ' still 1, but Select().Length is 0, so a blank row is added and the section keeps a
            ' live row for its editors.
            If Me._CBIfTableAdapter.MethodAttributeDataTable.Select().Length = 0 Then
                Me._CBIfTableAdapter.MethodAttributeDataTable.Rows.Add(Me._CBIfTableAdapter.MethodAttributeDataTable.NewRow)
            End If

            Dim iAttrBoxTable As DataEntryControl
            iAttrBoxTable = gbxCBIa.Controls.Item(0)
            Dim iCtl As Control = iAttrBoxTable.Controls.Item(0)

            ' Each remaining section follows the same pattern: import with its own number pair,
            ' then add a blank row if no live row came in.
            Dim isValidE As Boolean = CsvImportExport.ImportCsv(Me._CBIeMethodRow.Method_GUID, My.Application.CurrentPELTALINDataInstance, Me._CBIeTableAdapter, iPath, 16, 3)
            If Me._CBIeTableAdapter.MethodAttributeDataTable.Select().Length = 0 Then
                Me._CBIeTableAdapter.MethodAttributeDataTable.Rows.Add(Me._CBIeTableAdapter.MethodAttributeDataTable.NewRow)
            End If

            Dim isValidD As Boolean = CsvImportExport.ImportCsv(Me._CBIdMethodRow.Method_GUID, My.Application.CurrentPELTALINDataInstance, Me._CBIdTableAdapter, iPath, 13, 6)
            If Me._CBIdTableAdapter.MethodAttributeDataTable.Select().Length = 0 Then
                Me._CBIdTableAdapter.MethodAttributeDataTable.Rows.Add(Me._CBIdTableAdapter.MethodAttributeDataTable.NewRow)
            End If

            Dim isValidC As Boolean = CsvImportExport.ImportCsv(Me._CBIcMethodRow.Method_GUID, My.Application.CurrentPELTALINDataInstance, Me._CBIcTableAdapter, iPath, 10, 9)
            If Me._CBIcTableAdapter.MethodAttributeDataTable.Select().Length = 0 Then
                Me._CBIcTableAdapter.MethodAttributeDataTable.Rows.Add(Me._CBIcTableAdapter.MethodAttributeDataTable.NewRow)
            End If

            Dim isValidB As Boolean = CsvImportExport.ImportCsv(Me._CBIbMethodRow.Method_GUID, My.Application.CurrentPELTALINDataInstance, Me._CBIbTableAdapter, iPath, 7, 12)
            If Me._CBIbTableAdapter.MethodAttributeDataTable.Select().Length = 0 Then
                Me._CBIbTableAdapter.MethodAttributeDataTable.Rows.Add(Me._CBIbTableAdapter.MethodAttributeDataTable.NewRow)
            End If

            Dim isValidA As Boolean = CsvImportExport.ImportCsv(Me._CBIaMethodRow.Method_GUID, My.Application.CurrentPELTALINDataInstance, Me._CBIaTableAdapter, iPath, 4, 15)
            If Me._CBIaTableAdapter.MethodAttributeDataTable.Select().Length = 0 Then
                Me._CBIaTableAdapter.MethodAttributeDataTable.Rows.Add(Me._CBIaTableAdapter.MethodAttributeDataTable.NewRow)
            End If

            ' Info is imported last. Its result joins the six lettered results in the check that
            ' decides whether collection mode starts.
            Dim isValidInfo As Boolean = CsvImportExport.ImportCsv(Me._CBIInfoMethodRow.Method_GUID, My.Application.CurrentPELTALINDataInstance, Me._CBIInfoTableAdapter, iPath, 1, 18)
            If Me._CBIInfoTableAdapter.MethodAttributeDataTable.Select().Length = 0 Then
                Me._CBIInfoTableAdapter.MethodAttributeDataTable.Rows.Add(Me._CBIInfoTableAdapter.MethodAttributeDataTable.NewRow)
            End If

            ' Refreshed after all seven imports so that typed values taken from the file are shown
            ' in yellow.
            RefreshComboGridNotLimitToListAttributeControls(Me)

            If isValidInfo AndAlso isValidA AndAlso isValidB AndAlso isValidC AndAlso isValidD AndAlso isValidE AndAlso isValidF Then  'Begin the collection only if every import succeeded
                ' The button is checked before its handler is called directly, because
                ' BeginCollection does nothing while the button is unchecked. The call adds blank
                ' rows to any table that is still empty and enables the lettered group boxes.
                If Not Me.btnBeginCollection.Checked Then
                    Me.btnBeginCollection.Checked = True
                End If
                Me.btnBeginCollection_Activate(Nothing, Nothing)
            End If
        Catch ex As Exception
            ErrorModule.ExceptionHandling.LogExceptionInHandler(ex, False)
        End Try
    End Sub

    ''' <summary>
    ''' Walks the whole control tree depth first, handling children before the control itself. For
    ''' each not-limit-to-list combo grid with a non-empty selected value, that value is pushed into
    ''' the grid's inner combo box text with a yellow background. A grid whose value is empty is
    ''' left as it is.
    ''' </summary>
    Private Sub RefreshComboGridNotLimitToListAttributeControls(ByRef iControl As Control)
        For Each subControl As Control In iControl.Controls
            RefreshComboGridNotLimitToListAttributeControls(subControl)

            If TypeOf subControl Is ComboGridNotLimitToListAttributeControl Then
                Dim iComboGrid As ComboGridNotLimitToListAttributeControl = DirectCast(subControl, ComboGridNotLimitToListAttributeControl)
                Dim iSelectedValue As String = String.Copy(iComboGrid.SelectedValue)
                If Not String.IsNullOrEmpty(iSelectedValue) Then
                    RefreshTextBox(iComboGrid, subControl, iSelectedValue, Color.Yellow) 'Displays the not limit to list value in yellow.
                End If
            End If
        Next
    End Sub

    ''' <summary>
    ''' Uses the same tree walk as the refresh, but gives every not-limit-to-list combo grid empty
    ''' text and SystemColors.Control, whatever its selected value.
    ''' </summary>
    Private Sub ResetComboGridNotLimitToListAttributeControls(ByRef iControl As Control)
        For Each subControl As Control In iControl.Controls
            ResetComboGridNotLimitToListAttributeControls(subControl)

            If TypeOf subControl Is ComboGridNotLimitToListAttributeControl Then
                Dim iComboGrid As ComboGridNotLimitToListAttributeControl = DirectCast(subControl, ComboGridNotLimitToListAttributeControl)
                Dim iSelectedValue As String = String.Empty
                RefreshTextBox(iComboGrid, subControl, iSelectedValue, SystemColors.Control)
            End If
        Next
    End Sub

    ''' <summary>
    ''' Searches every descendant of the given control for ComboBox instances. Each combo box whose
    ''' text differs from the value receives the value and turns the whole grid to the given colour.
    ''' For example, a grid whose combo box already shows an empty string keeps its current colour
    ''' during a reset.
    ''' </summary>
    Private Sub RefreshTextBox(ByRef iComboGrid As ComboGridNotLimitToListAttributeControl, ByRef iControl As Control, ByRef selectedValue As String, ByRef iBackColor As Color)
        For Each subControl As Control In iControl.Controls
            RefreshTextBox(iComboGrid, subControl, selectedValue, iBackColor)
            If TypeOf subControl Is ComboBox Then
                Dim iComboBox As ComboBox = DirectCast(subControl, ComboBox)
                ' The colour changes only together with a text change, so when every combo box
                ' already matches the value, the grid's background stays untouched.
                If iComboBox.Text <> selectedValue Then
                    iComboBox.Text = selectedValue
                    iComboGrid.BackColor = iBackColor
                End If
            End If
        Next
    End Sub

    ''' <summary>
    ''' Recursively finds every DataEntryControl in the tree and ends its edit. The lettered
    ''' sections' method editors are reached this way, since no binding source for their method
    ''' tables is held here.
    ''' </summary>
    Private Sub EndEdits(ByVal iControl As Control)
        For Each subControl As Control In iControl.Controls
            EndEdits(subControl)
            If TypeOf subControl Is DataEntryControl Then
                EndDataEntryEdits(subControl)
            End If
        Next
    End Sub

    ''' <summary>
    ''' Commits pending edits in two passes: first the nested DataEntryControls, then the binding
    ''' sources held here. HasErrors and HasChanges both call this first, so validation and change
    ''' checks see committed values.
    ''' </summary>
    Protected Overrides Sub EndEdit()
        Try
            Me.EndEdits(Me)
            ' Only the Info method source is ended here among method sources; the lettered method
            ' tables were handled by the tree walk above.
            Me._CBIInfoSampleBindingSource.EndEdit()
            Me._CBIInfoMethodBindingSource.EndEdit()
            Me._CBIaSampleBindingSource.EndEdit()
            Me._CBIbSampleBindingSource.EndEdit()
            Me._CBIcSampleBindingSource.EndEdit()
            Me._CBIdSampleBindingSource.EndEdit()
            Me._CBIeSampleBindingSource.EndEdit()
            Me._CBIfSampleBindingSource.EndEdit()
        Catch ex As Exception
            ErrorModule.ExceptionHandling.LogExceptionInFunction(ex, False)
        End Try
    End Sub

    ''' <summary>
    ''' Each control's EndEdit has its own Try, so a failing control is logged and the walk in
    ''' EndEdits moves on to the rest.
    ''' </summary>
    Private Sub EndDataEntryEdits(ByVal DataEntryControl As PELTALIN.ClassLibrary.WinControls.MethodEntryControls.DataEntryControl)
        Try
            DataEntryControl.EndEdit()
        Catch ex As Exception
            ErrorModule.ExceptionHandling.LogExceptionInFunction(ex, False)
        End Try
    End Sub

    ''' <summary>
    ''' Calls BeginCollection with no table, so no table is exempt from receiving a blank row. While
    ''' the button is unchecked, the call does nothing.
    ''' </summary>
    Private Sub btnBeginCollection_Activate(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnBeginCollection.Activate
        Try
            BeginCollection()
        Catch ex As Exception
            ErrorModule.ExceptionHandling.LogExceptionInHandler(ex, False)
        End Try

    End Sub

    ''' <summary>
    ''' Turns on collection mode. Each of the fourteen sample and method tables that has no rows
    ''' gets one blank row, and then the six lettered group boxes are enabled. A table passed in is
    ''' skipped. A table that holds any rows, even only Deleted ones, is left alone, because
    ''' Rows.Count still counts them.
    ''' </summary>
    Private Sub BeginCollection(Optional ByVal table As DataTable = Nothing)
        Try
            'Make sure that verification does not initiate the OnAddNew action
            If btnBeginCollection.Checked Then

                ' For example, when called from the adapter event with a's sample table while all
                ' tables are empty, thirteen tables each gain a blank row and a's sample table
                ' stays at zero.
                If Me._CBIInfoTableAdapter.SampleAttributeDataTable.Rows.Count = 0 _
                        AndAlso (table Is Nothing OrElse Not table.Equals(Me._CBIInfoTableAdapter.SampleAttributeDataTable)) Then
                    Me._CBIInfoTableAdapter.SampleAttributeDataTable.Rows.Add(Me._CBIInfoTableAdapter.SampleAttributeDataTable.NewRow)
                End If
                If Me._CBIaTableAdapter.SampleAttributeDataTable.Rows.Count = 0 _
                        AndAlso (table Is Nothing OrElse Not table.Equals(Me._CBIaTableAdapter.SampleAttributeDataTable)) Then
                    Me._CBIaTableAdapter.SampleAttributeDataTable.Rows.Add(Me._CBIaTableAdapter.SampleAttributeDataTable.NewRow)
                End If
                If Me._CBIbTableAdapter.SampleAttributeDataTable.Rows.Count = 0 _
                         AndAlso (table Is Nothing OrElse Not table.Equals(Me._CBIbTableAdapter.SampleAttributeDataTable)) Then
                    Me._CBIbTableAdapter.SampleAttributeDataTable.Rows.Add(Me._CBIbTableAdapter.SampleAttributeDataTable.NewRow)
                End If
                If Me._CBIcTableAdapter.SampleAttributeDataTable.Rows.Count = 0 _
                         AndAlso (table Is Nothing OrElse Not table.Equals(Me._CBIcTableAdapter.SampleAttributeDataTable)) Then
                    Me._CBIcTableAdapter.SampleAttributeDataTable.Rows.Add(Me._CBIcTableAdapter.SampleAttributeDataTable.NewRow)
                End If
                If Me._CBIdTableAdapter.SampleAttributeDataTable.Rows.Count = 0 _
                         AndAlso (table Is Nothing OrElse Not table.Equals(Me._CBIdTableAdapter.SampleAttributeDataTable)) Then
                    Me._CBIdTableAdapter.SampleAttributeDataTable.Rows.Add(Me._CBIdTableAdapter.SampleAttributeDataTable.NewRow)
                End If
                If Me._CBIeTableAdapter.SampleAttributeDataTable.Rows.Count = 0 _
                         AndAlso (table Is Nothing OrElse Not table.Equals(Me._CBIeTableAdapter.SampleAttributeDataTable)) Then
                    Me._CBIeTableAdapter.SampleAttributeDataTable.Rows.Add(Me._CBIeTableAdapter.SampleAttributeDataTable.NewRow)
                End If
                If Me._CBIfTableAdapter.SampleAttributeDataTable.Rows.Count = 0 _
                         AndAlso (table Is Nothing OrElse Not table.Equals(Me._CBIfTableAdapter.SampleAttributeDataTable)) Then
                    Me._CBIfTableAdapter.SampleAttributeDataTable.Rows.Add(Me._CBIfTableAdapter.SampleAttributeDataTable.NewRow)
                End If

                If Me._CBIInfoTableAdapter.MethodAttributeDataTable.Rows.Count = 0 _
                       AndAlso (table Is Nothing OrElse Not table.Equals(Me._CBIInfoTableAdapter.MethodAttributeDataTable)) Then
                    Me._CBIInfoTableAdapter.MethodAttributeDataTable.Rows.Add(Me._CBIInfoTableAdapter.MethodAttributeDataTable.NewRow)
                End If
                If Me._CBIaTableAdapter.MethodAttributeDataTable.Rows.Count = 0 _
                        AndAlso (table Is Nothing OrElse Not table.Equals(Me._CBIaTableAdapter.MethodAttributeDataTable)) Then
                    Me._CBIaTableAdapter.MethodAttributeDataTable.Rows.Add(Me._CBIaTableAdapter.MethodAttributeDataTable.NewRow)
                End If
                If Me._CBIbTableAdapter.MethodAttributeDataTable.Rows.Count = 0 _
                         AndAlso (table Is Nothing OrElse Not table.Equals(Me._CBIbTableAdapter.MethodAttributeDataTable)) Then
                    Me._CBIbTableAdapter.MethodAttributeDataTable.Rows.Add(Me._CBIbTableAdapter.MethodAttributeDataTable.NewRow)
                End If
                If Me._CBIcTableAdapter.MethodAttributeDataTable.Rows.Count = 0 _
                         AndAlso (table Is Nothing OrElse Not table.Equals(Me._CBIcTableAdapter.MethodAttributeDataTable)) Then
                    Me._CBIcTableAdapter.MethodAttributeDataTable.Rows.Add(Me._CBIcTableAdapter.MethodAttributeDataTable.NewRow)
                End If
                If Me._CBIdTableAdapter.MethodAttributeDataTable.Rows.Count = 0 _
                         AndAlso (table Is Nothing OrElse Not table.Equals(Me._CBIdTableAdapter.MethodAttributeDataTable)) Then
                    Me._CBIdTableAdapter.MethodAttributeDataTable.Rows.Add(Me._CBIdTableAdapter.MethodAttributeDataTable.NewRow)
                End If
                If Me._CBIeTableAdapter.MethodAttributeDataTable.Rows.Count = 0 _
                         AndAlso (table Is Nothing OrElse Not table.Equals(Me._CBIeTableAdapter.MethodAttributeDataTable)) Then
                    Me._CBIeTableAdapter.MethodAttributeDataTable.Rows.Add(Me._CBIeTableAdapter.MethodAttributeDataTable.NewRow)
                End If
                If Me._CBIfTableAdapter.MethodAttributeDataTable.Rows.Count = 0 _
                         AndAlso (table Is Nothing OrElse Not table.Equals(Me._CBIfTableAdapter.MethodAttributeDataTable)) Then
                    Me._CBIfTableAdapter.MethodAttributeDataTable.Rows.Add(Me._CBIfTableAdapter.MethodAttributeDataTable.NewRow)
                End If

                ' Info has no group box of its own; its panels are never enabled or disabled
                ' anywhere in this class.
                Me.gbxCBIa.Enabled = True
                Me.gbxCBIb.Enabled = True
                Me.gbxCBIc.Enabled = True
                Me.gbxCBId.Enabled = True
                Me.gbxCBIe.Enabled = True
                Me.gbxCBIf.Enabled = True
            End If

        Catch ex As Exception
            ErrorModule.ExceptionHandling.LogExceptionInHandler(ex, False)
        End Try
    End Sub

    ''' <summary>
    ''' Shared handler for the BeginCollection event of all seven adapters. It acts only while the
    ''' button is unchecked, so once collection mode is on, later events from any adapter do
    ''' nothing. The table argument is passed to BeginCollection, which then gives that table no
    ''' blank row.
    ''' </summary>
    Private Sub _DataTableTableAdapter_BeginCollection(ByVal sender As Object, ByVal table As DataTable)
        Try
            'Make sure that verification does not initiate the OnAddNew action
            If Not btnBeginCollection.Checked Then
                btnBeginCollection.Checked = True
                BeginCollection(table)
                If _CBIfTableAdapter.SampleAttributeDataTable.Rows.Count = 0 And _CBIfTableAdapter.MethodAttributeDataTable.Rows.Count = 0 Then
                    _CBIfTableAdapter.SampleAttributeDataTable.Rows.Add(_CBIfTableAdapter.SampleAttributeDataTable.NewRow)
                    _CBIfTableAdapter.MethodAttributeDataTable.Rows.Add(_CBIfTableAdapter.MethodAttributeDataTable.NewRow)
                End If
            End If
        Catch ex As Exception
            ErrorModule.ExceptionHandling.LogExceptionInFunction(ex, False)
        End Try
    End Sub

    ''' <summary>
    ''' Leaves collection mode when the button is checked and all seven sample tables are empty
    ''' after a cancel: the button is unchecked and the six group boxes are disabled. If any sample
    ''' table still holds a row, for example one stored Info row, nothing changes.
    ''' </summary>
    Private Sub OnCancelChanges(ByVal sender As Object)
        Try
            If Me.btnBeginCollection.Checked _
                    AndAlso Me._CBIInfoTableAdapter.SampleAttributeDataTable.Rows.Count = 0 _
                    AndAlso Me._CBIaTableAdapter.SampleAttributeDataTable.Rows.Count = 0 _
                    AndAlso Me._CBIbTableAdapter.SampleAttributeDataTable.Rows.Count = 0 _
                    AndAlso Me._CBIcTableAdapter.SampleAttributeDataTable.Rows.Count = 0 _
                    AndAlso Me._CBIdTableAdapter.SampleAttributeDataTable.Rows.Count = 0 _
                    AndAlso Me._CBIeTableAdapter.SampleAttributeDataTable.Rows.Count = 0 _
                    AndAlso Me._CBIfTableAdapter.SampleAttributeDataTable.Rows.Count = 0 Then
                Me.btnBeginCollection.Checked = False
                gbxCBIa.Enabled = False
                gbxCBIb.Enabled = False
                gbxCBIc.Enabled = False
                gbxCBId.Enabled = False
                gbxCBIe.Enabled = False
                gbxCBIf.Enabled = False
            End If
        Catch ex As Exception
            ErrorModule.ExceptionHandling.LogExceptionInFunction(ex, False)
        End Try
    End Sub

    ''' <summary>
    ''' Only the Visited column is examined. Every section sets the error on the same check box.
    ''' The icon is cleared first and only a non-empty error text is set, so the last row with an
    ''' error decides what is shown.
    ''' </summary>
    Private Sub ShowErrors()
        Try
            'Show errors at each record by attempting to set it
            ErrorProvider.SetError(Me.chkVisited, "")
            With Me._CBIInfoTableAdapter.SampleAttributeDataTable
                ' Each loop walks the DataRowViews of one section's binding source, so rows the
                ' view leaves out, such as Deleted ones, are not inspected.
                For Each iDRV As DataRowView In _CBIInfoSampleBindingSource
                    For Each iColumn As DataColumn In iDRV.Row.Table.Columns
                        Select Case iColumn.ColumnName
                            Case "Visited"
                                If iDRV.Row.GetColumnError(iColumn) <> "" Then ErrorProvider.SetError(Me.chkVisited, iDRV.Row.GetColumnError(iColumn))
                        End Select
                    Next
                Next
            End With
            With Me._CBIaTableAdapter.SampleAttributeDataTable
                For Each iDRV As DataRowView In _CBIaSampleBindingSource
                    For Each iColumn As DataColumn In iDRV.Row.Table.Columns
                        Select Case iColumn.ColumnName
                            Case "Visited"
                                If iDRV.Row.GetColumnError(iColumn) <> "" Then ErrorProvider.SetError(Me.chkVisited, iDRV.Row.GetColumnError(iColumn))
                        End Select
                    Next
                Next
            End With
            With Me._CBIbTableAdapter.SampleAttributeDataTable
                For Each iDRV As DataRowView In _CBIbSampleBindingSource
                    For Each iColumn As DataColumn In iDRV.Row.Table.Columns
                        Select Case iColumn.ColumnName
                            Case "Visited"
                                If iDRV.Row.GetColumnError(iColumn) <> "" Then ErrorProvider.SetError(Me.chkVisited, iDRV.Row.GetColumnError(iColumn))
                        End Select
                    Next
                Next
            End With
            With Me._CBIcTableAdapter.SampleAttributeDataTable
                For Each iDRV As DataRowView In _CBIcSampleBindingSource
                    For Each iColumn As DataColumn In iDRV.Row.Table.Columns
                        Select Case iColumn.ColumnName
                            Case "Visited"
                                If iDRV.Row.GetColumnError(iColumn) <> "" Then ErrorProvider.SetError(Me.chkVisited, iDRV.Row.GetColumnError(iColumn))
                        End Select
                    Next
                Next
            End With
            With Me._CBIdTableAdapter.SampleAttributeDataTable
                For Each iDRV As DataRowView In _CBIdSampleBindingSource
                    For Each iColumn As DataColumn In iDRV.Row.Table.Columns
                        Select Case iColumn.ColumnName
                            Case "Visited"
                                If iDRV.Row.GetColumnError(iColumn) <> "" Then ErrorProvider.SetError(Me.chkVisited, iDRV.Row.GetColumnError(iColumn))
                        End Select
                    Next
                Next
            End With
            With Me._CBIeTableAdapter.SampleAttributeDataTable
                For Each iDRV As DataRowView In _CBIeSampleBindingSource
                    For Each iColumn As DataColumn In iDRV.Row.Table.Columns
                        Select Case iColumn.ColumnName
                            Case "Visited"
                                If iDRV.Row.GetColumnError(iColumn) <> "" Then ErrorProvider.SetError(Me.chkVisited, iDRV.Row.GetColumnError(iColumn))
                        End Select
                    Next
                Next
            End With
            With Me._CBIfTableAdapter.SampleAttributeDataTable
                For Each iDRV As DataRowView In _CBIfSampleBindingSource
                    For Each iColumn As DataColumn In iDRV.Row.Table.Columns
                        Select Case iColumn.ColumnName
                            Case "Visited"
                                If iDRV.Row.GetColumnError(iColumn) <> "" Then ErrorProvider.SetError(Me.chkVisited, iDRV.Row.GetColumnError(iColumn))
                        End Select
                    Next
                Next
            End With
        Catch ex As Exception
            ErrorModule.ExceptionHandling.LogExceptionInFunction(ex, False)
        End Try
    End Sub

    ''' <summary>
    ''' Sets the text to Yes, No or Null to match the Checked, Unchecked or Indeterminate state,
    ''' then ends edits on all seven sample sources. It also runs when the ListChanged and
    ''' CurrentItemChanged handlers set the box, not only after a user click.
    ''' </summary>
    Private Sub chkVisited_CheckStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkVisited.CheckStateChanged
        Try
            Select Case Me.chkVisited.CheckState
                Case CheckState.Checked
                    Me.chkVisited.Text = "Yes"
                Case CheckState.Indeterminate
                    Me.chkVisited.Text = "Null"
                Case CheckState.Unchecked
                    Me.chkVisited.Text = "No"
            End Select
            Me._CBIInfoSampleBindingSource.EndEdit()
            Me._CBIaSampleBindingSource.EndEdit()
            Me._CBIbSampleBindingSource.EndEdit()
            Me._CBIcSampleBindingSource.EndEdit()
            Me._CBIdSampleBindingSource.EndEdit()
            Me._CBIeSampleBindingSource.EndEdit()
            Me._CBIfSampleBindingSource.EndEdit()
        Catch ex As Exception
            ErrorModule.ExceptionHandling.LogExceptionInHandler(ex, False)
        End Try
    End Sub

    ''' <summary>
    ''' When focus enters the check box, each of the Info and a through e sample sources that is
    ''' empty with no current row gets a row through AddNew. Validating then has a current row to
    ''' write Visited into. A source that already holds rows is left as it is.
    ''' </summary>
    Private Sub chkVisited_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkVisited.Enter
        Try

            If Me._CBIInfoSampleBindingSource IsNot Nothing AndAlso Me._CBIInfoSampleBindingSource.Current Is Nothing AndAlso Me._CBIInfoSampleBindingSource.Count = 0 Then
                Me._CBIInfoSampleBindingSource.AddNew()
            End If
            If Me._CBIaSampleBindingSource IsNot Nothing AndAlso Me._CBIaSampleBindingSource.Current Is Nothing AndAlso Me._CBIaSampleBindingSource.Count = 0 Then
                Me._CBIaSampleBindingSource.AddNew()
            End If
            If Me._CBIbSampleBindingSource IsNot Nothing AndAlso Me._CBIbSampleBindingSource.Current Is Nothing AndAlso Me._CBIbSampleBindingSource.Count = 0 Then
                Me._CBIbSampleBindingSource.AddNew()
            End If
            If Me._CBIcSampleBindingSource IsNot Nothing AndAlso Me._CBIcSampleBindingSource.Current Is Nothing AndAlso Me._CBIcSampleBindingSource.Count = 0 Then
                Me._CBIcSampleBindingSource.AddNew()
            End If
            If Me._CBIdSampleBindingSource IsNot Nothing AndAlso Me._CBIdSampleBindingSource.Current Is Nothing AndAlso Me._CBIdSampleBindingSource.Count = 0 Then
                Me._CBIdSampleBindingSource.AddNew()
            End If
            If Me._CBIeSampleBindingSource IsNot Nothing AndAlso Me._CBIeSampleBindingSource.Current Is Nothing AndAlso Me._CBIeSampleBindingSource.Count = 0 Then
                Me._CBIeSampleBindingSource.AddNew()
            End If
        Catch ex As Exception
            ErrorModule.ExceptionHandling.LogExceptionInHandler(ex, False)
        End Try
    End Sub
    ''' <summary>
    ''' Writes the check box state into the current row of every sample source that has one,
    ''' skipping sources with no current row. Cancel is never set, so validation here never holds
    ''' focus on the box.
    ''' </summary>
    Private Sub chkVisited_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles chkVisited.Validating

        If Not Me._CBIInfoSampleBindingSource.Current Is Nothing Then
            Dim iDRV As DataRowView = Me._CBIInfoSampleBindingSource.Current
            ' Unchecked is stored as False, Checked as True and Indeterminate as DBNull. The same
            ' value goes to every section that has a current row.
            iDRV("Visited") = If(chkVisited.CheckState = CheckState.Indeterminate, CObj(DBNull.Value), CObj(chkVisited.Checked))
        End If
        If Not Me._CBIaSampleBindingSource.Current Is Nothing Then
            Dim iDRV As DataRowView = Me._CBIaSampleBindingSource.Current
            iDRV("Visited") = If(chkVisited.CheckState = CheckState.Indeterminate, CObj(DBNull.Value), CObj(chkVisited.Checked))
        End If
        If Not Me._CBIbSampleBindingSource.Current Is Nothing Then
            Dim iDRV As DataRowView = Me._CBIbSampleBindingSource.Current
            iDRV("Visited") = If(chkVisited.CheckState = CheckState.Indeterminate, CObj(DBNull.Value), CObj(chkVisited.Checked))
        End If
        If Not Me._CBIcSampleBindingSource.Current Is Nothing Then
            Dim iDRV As DataRowView = Me._CBIcSampleBindingSource.Current
            iDRV("Visited") = If(chkVisited.CheckState = CheckState.Indeterminate, CObj(DBNull.Value), CObj(chkVisited.Checked))
        End If
        If Not Me._CBIdSampleBindingSource.Current Is Nothing Then
            Dim iDRV As DataRowView = Me._CBIdSampleBindingSource.Current
            iDRV("Visited") = If(chkVisited.CheckState = CheckState.Indeterminate, CObj(DBNull.Value), CObj(chkVisited.Checked))
        End If
        If Not Me._CBIeSampleBindingSource.Current Is Nothing Then
            Dim iDRV As DataRowView = Me._CBIeSampleBindingSource.Current
            iDRV("Visited") = If(chkVisited.CheckState = CheckState.Indeterminate, CObj(DBNull.Value), CObj(chkVisited.Checked))
        End If
        If Not Me._CBIfSampleBindingSource.Current Is Nothing Then
            Dim iDRV As DataRowView = Me._CBIfSampleBindingSource.Current
            iDRV("Visited") = If(chkVisited.CheckState = CheckState.Indeterminate, CObj(DBNull.Value), CObj(chkVisited.Checked))
        End If
        ' Runs after all seven writes, so any column error now on a Visited value is shown before
        ' Validated commits the rows.
        Me.ShowErrors()

    End Sub
    ''' <summary>
    ''' Validated follows a successful Validating, so the rows are changed first and committed
    ''' second on all seven sample sources.
    ''' </summary>
    Private Sub chkVisited_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkVisited.Validated
        Me._CBIInfoSampleBindingSource.EndEdit()
        Me._CBIaSampleBindingSource.EndEdit()
        Me._CBIbSampleBindingSource.EndEdit()
        Me._CBIcSampleBindingSource.EndEdit()
        Me._CBIdSampleBindingSource.EndEdit()
        Me._CBIeSampleBindingSource.EndEdit()
        Me._CBIfSampleBindingSource.EndEdit()
    End Sub

    ''' <summary>
    ''' Returns the protocol row, not any sample or method row. It holds Nothing until Load has run.
    ''' </summary>
    Public Overrides ReadOnly Property CurrentEditRow() As System.Data.DataRow
        Get
            Try
                Return _ProtocolRow
            Catch ex As Exception
                ErrorModule.ExceptionHandling.LogExceptionInFunction(ex, False)
            End Try
        End Get
    End Property

    ''' <summary>
    ''' Marks every method attribute row of all seven sections for deletion, from f down to Info.
    ''' The sample tables and the Visited values are left untouched.
    ''' </summary>
    Public Overrides Function Delete_Records() As Boolean   'Clears the method attribute records
        Try

            'clear the method attribute tables.
            ClearTable(Me._CBIfTableAdapter.MethodAttributeDataTable)
            ClearTable(Me._CBIeTableAdapter.MethodAttributeDataTable)
            ClearTable(Me._CBIdTableAdapter.MethodAttributeDataTable)
            ClearTable(Me._CBIcTableAdapter.MethodAttributeDataTable)
            ClearTable(Me._CBIbTableAdapter.MethodAttributeDataTable)
            ClearTable(Me._CBIaTableAdapter.MethodAttributeDataTable)
            ClearTable(Me._CBIInfoTableAdapter.MethodAttributeDataTable)

        Catch ex As Exception
            ErrorModule.ExceptionHandling.LogExceptionInFunction(ex, False)
        End Try

    End Function

    ''' <summary>
    ''' Checks run in this order: access level, HasErrors, the Visited adjustments, then the seven
    ''' writes. Any user at or above the Reader level is refused with a message and False. HasErrors
    ''' commits pending edits before it checks, so an error in a value just typed also blocks the
    ''' save.
    ''' </summary>
    Public Overrides Function Save_Changes() As Boolean
        Try
            If My.Application.gbl_UserAccessLevel >= PELTALINUserRole.Reader Then
                MessageBox.Show("Users assigned the Reader role cannot save changes to the database.", "User Assigned Reader Role", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Return False
            End If
            ' HasErrors also triggers each adapter's ShowErrors, so the messages appear on the
            ' form before this dialog is shown.
            If Me.HasErrors Then
                MessageBox.Show("The form has errors." + System.Environment.NewLine + _
                                "Save cannot be committed until all the errors on the form have been resolved.", _ProtocolRow.Protocol_Name + " has Errors", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Return False
            End If

            ' Assign same timestamp to all updates, don't want to have child updated before parent
            Dim timeUTC As DateTime = DateTime.UtcNow

            'Mark the record as visited because a table adapter filled a table.
            If _CBIInfoTableAdapter.SampleAttributeDataTable.Rows.Count = 1 _
                AndAlso _CBIInfoTableAdapter.SampleAttributeDataTable.Rows(0).RowState <> DataRowState.Deleted _
                AndAlso (IsDBNull(_CBIInfoTableAdapter.SampleAttributeDataTable.Rows(0).Item("Visited")) OrElse CBool(_CBIInfoTableAdapter.SampleAttributeDataTable.Rows(0).Item("Visited")) = False) Then
                ' Reached for a section whose sample table holds exactly one row that is not
                ' Deleted and whose Visited is DBNull or False. For example, a new Info row with
                ' Visited DBNull becomes True. A table with two rows, or a row that is already
                ' True, is left as it is. The same test follows for a through f.
                _CBIInfoTableAdapter.SampleAttributeDataTable.Rows(0).Item("Visited") = True
            End If
            If _CBIaTableAdapter.SampleAttributeDataTable.Rows.Count = 1 _
                AndAlso _CBIaTableAdapter.SampleAttributeDataTable.Rows(0).RowState <> DataRowState.Deleted _
                AndAlso (IsDBNull(_CBIaTableAdapter.SampleAttributeDataTable.Rows(0).Item("Visited")) OrElse CBool(_CBIaTableAdapter.SampleAttributeDataTable.Rows(0).Item("Visited")) = False) Then
                _CBIaTableAdapter.SampleAttributeDataTable.Rows(0).Item("Visited") = True
            End If
            If _CBIbTableAdapter.SampleAttributeDataTable.Rows.Count = 1 _
                AndAlso _CBIbTableAdapter.SampleAttributeDataTable.Rows(0).RowState <> DataRowState.Deleted _
                AndAlso (IsDBNull(_CBIbTableAdapter.SampleAttributeDataTable.Rows(0).Item("Visited")) OrElse CBool(_CBIbTableAdapter.SampleAttributeDataTable.Rows(0).Item("Visited")) = False) Then
                _CBIbTableAdapter.SampleAttributeDataTable.Rows(0).Item("Visited") = True
            End If
            If _CBIcTableAdapter.SampleAttributeDataTable.Rows.Count = 1 _
                AndAlso _CBIcTableAdapter.SampleAttributeDataTable.Rows(0).RowState <> DataRowState.Deleted _
                AndAlso (IsDBNull(_CBIcTableAdapter.SampleAttributeDataTable.Rows(0).Item("Visited")) OrElse CBool(_CBIcTableAdapter.SampleAttributeDataTable.Rows(0).Item("Visited")) = False) Then
                _CBIcTableAdapter.SampleAttributeDataTable.Rows(0).Item("Visited") = True
            End If
            If _CBIdTableAdapter.SampleAttributeDataTable.Rows.Count = 1 _
                AndAlso _CBIdTableAdapter.SampleAttributeDataTable.Rows(0).RowState <> DataRowState.Deleted _
                AndAlso (IsDBNull(_CBIdTableAdapter.SampleAttributeDataTable.Rows(0).Item("Visited")) OrElse CBool(_CBIdTableAdapter.SampleAttributeDataTable.Rows(0).Item("Visited")) = False) Then
                _CBIdTableAdapter.SampleAttributeDataTable.Rows(0).Item("Visited") = True
            End If
            If _CBIeTableAdapter.SampleAttributeDataTable.Rows.Count = 1 _
                AndAlso _CBIeTableAdapter.SampleAttributeDataTable.Rows(0).RowState <> DataRowState.Deleted _
                AndAlso (IsDBNull(_CBIeTableAdapter.SampleAttributeDataTable.Rows(0).Item("Visited")) OrElse CBool(_CBIeTableAdapter.SampleAttributeDataTable.Rows(0).Item("Visited")) = False) Then
                _CBIeTableAdapter.SampleAttributeDataTable.Rows(0).Item("Visited") = True
            End If
            If _CBIfTableAdapter.SampleAttributeDataTable.Rows.Count = 1 _
                AndAlso _CBIfTableAdapter.SampleAttributeDataTable.Rows(0).RowState <> DataRowState.Deleted _
                AndAlso (IsDBNull(_CBIfTableAdapter.SampleAttributeDataTable.Rows(0).Item("Visited")) OrElse CBool(_CBIfTableAdapter.SampleAttributeDataTable.Rows(0).Item("Visited")) = False) Then
                _CBIfTableAdapter.SampleAttributeDataTable.Rows(0).Item("Visited") = True
            End If

            'If all tables are empty, clear the visited check box.
            If (_CBIfTableAdapter.SampleAttributeDataTable.Rows.Count = 0 _
                    OrElse (_CBIfTableAdapter.SampleAttributeDataTable.Rows.Count = 1 _
                        AndAlso _CBIfTableAdapter.SampleAttributeDataTable.Rows(0).RowState = DataRowState.Deleted)) _
               AndAlso (_CBIeTableAdapter.SampleAttributeDataTable.Rows.Count = 0 _
                    OrElse (_CBIeTableAdapter.SampleAttributeDataTable.Rows.Count = 1 _
                        AndAlso _CBIeTableAdapter.SampleAttributeDataTable.Rows(0).RowState = DataRowState.Deleted)) _
               AndAlso (_CBIdTableAdapter.SampleAttributeDataTable.Rows.Count = 0 _
                    OrElse (_CBIdTableAdapter.SampleAttributeDataTable.Rows.Count = 1 _
                        AndAlso _CBIdTableAdapter.SampleAttributeDataTable.Rows(0).RowState = DataRowState.Deleted)) _
               AndAlso (_CBIcTableAdapter.SampleAttributeDataTable.Rows.Count = 0 _
                    OrElse (_CBIcTableAdapter.SampleAttributeDataTable.Rows.Count = 1 _
                        AndAlso _CBIcTableAdapter.SampleAttributeDataTable.Rows(0).RowState = DataRowState.Deleted)) _
               AndAlso (_CBIbTableAdapter.SampleAttributeDataTable.Rows.Count = 0 _
                    OrElse (_CBIbTableAdapter.SampleAttributeDataTable.Rows.Count = 1 _
                        AndAlso _CBIbTableAdapter.SampleAttributeDataTable.Rows(0).RowState = DataRowState.Deleted)) _
               AndAlso (_CBIaTableAdapter.SampleAttributeDataTable.Rows.Count = 0 _
                    OrElse (_CBIaTableAdapter.SampleAttributeDataTable.Rows.Count = 1 _
                        AndAlso _CBIaTableAdapter.SampleAttributeDataTable.Rows(0).RowState = DataRowState.Deleted)) Then

                ' Reached only when each lettered sample table is empty or holds a single Deleted
                ' row. Info is tested separately, and the box is cleared only if Info is empty in
                ' the same sense. For example, after Clear Method deletes one stored row per
                ' section, every table shows one Deleted row and the box ends Unchecked.
                Dim skipCounting As Boolean

                skipCounting = (_CBIInfoTableAdapter.SampleAttributeDataTable.Rows.Count = 0 _
                    OrElse (_CBIInfoTableAdapter.SampleAttributeDataTable.Rows.Count = 1 _
                        AndAlso _CBIInfoTableAdapter.SampleAttributeDataTable.Rows(0).RowState = DataRowState.Deleted))

                If skipCounting Then
                    ' Setting Checked raises CheckStateChanged, which ends edits on the sample
                    ' sources before the writes below.
                    Me.chkVisited.Checked = False
                End If

            End If

            'Saves the present transaction record.
            If Me._CBIInfoTableAdapter.updateDataTables(False, My.Application.gbl_AuditingEnabled, timeUTC) _
                    And Me._CBIaTableAdapter.updateDataTables(False, My.Application.gbl_AuditingEnabled, timeUTC) _
                    And Me._CBIbTableAdapter.updateDataTables(False, My.Application.gbl_AuditingEnabled, timeUTC) _
                    And Me._CBIcTableAdapter.updateDataTables(False, My.Application.gbl_AuditingEnabled, timeUTC) _
                    And Me._CBIdTableAdapter.updateDataTables(False, My.Application.gbl_AuditingEnabled, timeUTC) _
                    And Me._CBIeTableAdapter.updateDataTables(False, My.Application.gbl_AuditingEnabled, timeUTC) _
                    And Me._CBIfTableAdapter.updateDataTables(False, My.Application.gbl_AuditingEnabled, timeUTC) Then
                ' VB's And evaluates both sides, so all seven updateDataTables calls run with the
                ' same timeUTC even after one of them returns False. The save point is set only
                ' when every call returned True.
                SetNewSavePoint()
                Return True
            Else
                ' A failed write shows the same message as a validation failure and returns False.
                ' This method does not undo sections whose write already returned True.
                MessageBox.Show("The form has errors." + System.Environment.NewLine + _
                    "Save cannot be committed until all the errors on the form have been resolved.", _ProtocolRow.Protocol_Name + " has Errors", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Return False
            End If
        Catch ex As Exception
            ErrorModule.ExceptionHandling.LogExceptionInFunction(ex, False)
        End Try
    End Function

    ''' <summary>
    ''' Public wrappers over the base Start and Pause; each logs an exception instead of throwing
    ''' it.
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
    ''' Public entry point to the EndEdit override for callers outside the control; a failure is
    ''' logged rather than thrown.
    ''' </summary>
    Public Sub EndMethodEdit()
        Try
            EndEdit()
        Catch ex As Exception
            ErrorModule.ExceptionHandling.LogExceptionInFunction(ex, False)
        End Try
    End Sub
    ''' <summary>
    ''' Commits edits, asks each adapter to show its errors, then returns True when any of the
    ''' fourteen sample or method tables reports HasErrors. The f method table is tested by the
    ''' trailing OrElse, which gives the same result as putting it in the chain. An exception is
    ''' logged and returns False, the Boolean default.
    ''' </summary>
    Public Function HasErrors() As Boolean
        Try
            Me.EndEdit()
            'Show errors at each record by attempting to set it
            Me._CBIInfoTableAdapter.ShowErrors()
            Me._CBIaTableAdapter.ShowErrors()
            Me._CBIbTableAdapter.ShowErrors()
            Me._CBIcTableAdapter.ShowErrors()
            Me._CBIdTableAdapter.ShowErrors()
            Me._CBIeTableAdapter.ShowErrors()
            Me._CBIfTableAdapter.ShowErrors()

            If Not (Not Me._CBIInfoTableAdapter.SampleAttributeDataTable.HasErrors AndAlso Not Me._CBIInfoTableAdapter.MethodAttributeDataTable.HasErrors _
            AndAlso Not Me._CBIaTableAdapter.SampleAttributeDataTable.HasErrors AndAlso Not Me._CBIaTableAdapter.MethodAttributeDataTable.HasErrors _
            AndAlso Not Me._CBIbTableAdapter.SampleAttributeDataTable.HasErrors AndAlso Not Me._CBIbTableAdapter.MethodAttributeDataTable.HasErrors _
            AndAlso Not Me._CBIcTableAdapter.SampleAttributeDataTable.HasErrors AndAlso Not Me._CBIcTableAdapter.MethodAttributeDataTable.HasErrors _
            AndAlso Not Me._CBIdTableAdapter.SampleAttributeDataTable.HasErrors AndAlso Not Me._CBIdTableAdapter.MethodAttributeDataTable.HasErrors _
            AndAlso Not Me._CBIeTableAdapter.SampleAttributeDataTable.HasErrors AndAlso Not Me._CBIeTableAdapter.MethodAttributeDataTable.HasErrors _
            AndAlso Not Me._CBIfTableAdapter.SampleAttributeDataTable.HasErrors) _
            OrElse Me._CBIfTableAdapter.MethodAttributeDataTable.HasErrors Then
                Return True
            End If
            Return False
        Catch ex As Exception
            ErrorModule.ExceptionHandling.LogExceptionInFunction(ex, False)
        End Try
    End Function

    ''' <summary>
    ''' Ends edits first, so values still sitting in editors count as changes, then returns the base
    ''' answer. An exception is logged and returns False.
    ''' </summary>
    Public Overrides Function HasChanges() As Boolean
        Try
            Me.EndEdit()
            If Not MyBase.HasChanges Then
                Return False
            End If
            Return True
        Catch ex As Exception
            ErrorModule.ExceptionHandling.LogExceptionInFunction(ex, False)
        End Try
    End Function

    ''' <summary>
    ''' Cancels through the base method that skips the confirmation dialog; an exception is logged.
    ''' </summary>
    Public Sub UndoEdits()
        Try
            Me.Cancel_Changes_Without_Dialog()
        Catch ex As Exception
            ErrorModule.ExceptionHandling.LogExceptionInFunction(ex, False)
        End Try
    End Sub

    ''' <summary>
    ''' Calls Delete on every row, from the last index down to the first. Delete removes a row that
    ''' was only added in memory and marks a stored row Deleted. Walking backwards means a removal
    ''' never shifts a row that has not been visited yet. For example, rows [Added, Unchanged] end
    ''' as one Deleted row. A Nothing table is ignored.
    ''' </summary>
    Private Sub ClearTable(ByVal table As DataTable)
        Try
            If table IsNot Nothing Then
                For index As Integer = table.Rows.Count - 1 To 0 Step -1
                    table.Rows(index).Delete()
                Next
            End If
        Catch ex As Exception
            ErrorModule.ExceptionHandling.LogExceptionInFunction(ex, False)
        End Try
    End Sub

    ''' <summary>
    ''' The access check runs before the Try, so a Reader sees the message without the wait cursor
    ''' or the confirmation.
    ''' </summary>
    Private Sub btnClearMethod_Activate(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnClearMethod.Activate
        If My.Application.gbl_UserAccessLevel >= PELTALINUserRole.Reader Then
            MessageBox.Show("Users assigned the Reader role cannot save changes to the database.", "User Assigned Reader Role", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return
        End If
        Try
            Dim initCursor As Cursor = Cursor.Current
            Cursor.Current = Cursors.WaitCursor
            Me.tbrDetail.Focus()
            ' DefaultButton2 makes No the default answer, so pressing Enter leaves the data
            ' unchanged.
            If MsgBox("Are you sure you want to delete all method and sample attributes associated with this protocol on this sample event? " & _
                         "Click Yes to permanently delete the method and sample attributes or No to make no change.", MsgBoxStyle.YesNo Or MsgBoxStyle.DefaultButton2, "Delete All Data?") = MsgBoxResult.Yes Then
                ' Both tables of every section are cleared, from f down to Info. Unlike
                ' Delete_Records, this also removes the sample rows, which lets Save_Changes
                ' uncheck Visited.
                ClearTable(Me._CBIfTableAdapter.MethodAttributeDataTable)
                ClearTable(Me._CBIfTableAdapter.SampleAttributeDataTable)
                ClearTable(Me._CBIeTableAdapter.MethodAttributeDataTable)
                ClearTable(Me._CBIeTableAdapter.SampleAttributeDataTable)
                ClearTable(Me._CBIdTableAdapter.MethodAttributeDataTable)
                ClearTable(Me._CBIdTableAdapter.SampleAttributeDataTable)
                ClearTable(Me._CBIcTableAdapter.MethodAttributeDataTable)
                ClearTable(Me._CBIcTableAdapter.SampleAttributeDataTable)
                ClearTable(Me._CBIbTableAdapter.MethodAttributeDataTable)
                ClearTable(Me._CBIbTableAdapter.SampleAttributeDataTable)
                ClearTable(Me._CBIaTableAdapter.MethodAttributeDataTable)
                ClearTable(Me._CBIaTableAdapter.SampleAttributeDataTable)
                ClearTable(Me._CBIInfoTableAdapter.MethodAttributeDataTable)
                ClearTable(Me._CBIInfoTableAdapter.SampleAttributeDataTable)
                ' Save_Changes then finds each sample table empty or holding one Deleted row, so
                ' it skips the Visited marking and unchecks the box.
                Dim iSaved As Boolean = Me.Save_Changes() 'Cannot use Me.save_Changes_without_dialog after clear records is called because visited was set to empty.
                'Set the btnBeginCollection to unchecked
                btnBeginCollection.Checked = False
                ' The check box is set to Unchecked here as well, which shows Unchecked even when
                ' the save above returned False early.
                chkVisited.CheckState = CheckState.Unchecked
                'Get data adapters to think everything is new
                If iSaved Then SetNewSavePoint()
                'Get all of the combo box grid no limit to list text to show up as normal black instead of yellow.  Otherwise it will show it as yellow text and cause confusion to user and ultimately validation error
                ResetComboGridNotLimitToListAttributeControls(Me)
                'Disable the controls 
                Me.gbxCBIa.Enabled = False
                ' Apart from the save point, the steps down to here run whether or not the save
                ' above succeeded.
                Me.gbxCBIb.Enabled = False
                Me.gbxCBIc.Enabled = False
                Me.gbxCBId.Enabled = False
                Me.gbxCBIe.Enabled = False
                Me.gbxCBIf.Enabled = False
            End If
            Cursor.Current = initCursor
        Catch ex As Exception
            ErrorModule.ExceptionHandling.LogExceptionInHandler(ex, False)
        End Try
    End Sub
End Class
End Namespace
