' Builds a tabbed data entry control for one sample event under a fixed protocol, covering three
' methods that the code's own comments label Surface Fuels Fine, CWD and Duff/Litt. Each method
' has a table adapter that supplies a sample attribute table and a method attribute table. The
' sample tables feed attribute boxes through three BindingSources, and the method tables feed
' method grids whose fuel constant column is replaced by a combo box. The constructor only stores
' its arguments and everything else is created in the Load handler, so the handlers below rely on
' Load having run. One Visited checkbox is shared by all three sample tables: any BindingSource
' event updates it, and its validation writes back into all three. Saving re-runs ShowErrors
' through HasErrors, forces Visited on, and then updates all three adapters with one UTC
' timestamp.
Imports PELTALIN.DataAccessModule.ProtocolManagerDataAccess.PMDataSet
Imports PELTALIN.DataAccessModule.PELTALINDataAccess.PELTALINDataSet
Imports PELTALIN.DataAccessModule.PELTALINDataAccess
Imports ExceptionHandling = PELTALIN.ErrorModule.ExceptionHandling
Imports PELTALIN.ClassLibrary.WinControls.MethodEntryControls
Imports PELTALIN.ClassLibrary.WinControls
Imports PELTALIN.ClassLibrary.Utils
' DataGridView_Helpers is taken from PELTALIN.ClassLibrary.Utils (the same search as the copy in PELTALIN.DataCapture.Utils).

Namespace WinControls.DataEntry
''' <summary>
''' Overrides EndEdit, CurrentEditRow, Delete_Records, Save_Changes and HasChanges from
''' AbstractBuilderControl so that each acts on all three method adapters at once rather than on a
''' single method.
''' </summary>
Public Class DataEntry_SurfaceFuelsMetricProtocolEntryControl1
    Inherits AbstractBuilderControl

    ''' <summary>
    ''' Sample event passed to the adapter factory in Load, so every table shown here belongs to
    ''' this one event.
    ''' </summary>
    Dim _SampleEventRow As SampleEventRow
    ''' <summary>
    ''' Protocol row found by a fixed GUID in Load. Its Protocol_Name titles the error dialogs in
    ''' Save_Changes, and CurrentEditRow returns it.
    ''' </summary>
    Dim _ProtocolRow As ProtocolRow
    Dim _dgve As DataGridViewExtender

    ''' <summary>
    ''' Each method has an adapter and a method row as a pair. The adapter holds that method's
    ''' SampleAttributeDataTable, whose first row Save_Changes reads as the sample record, and its
    ''' MethodAttributeDataTable, which the method grid shows. The Fine, 1000Hr and DuffLitt pairs
    ''' are handled the same way throughout.
    ''' </summary>
    Dim _FineTableAdapter As PELTALIN.DataAccessModule.PELTALINDataAccess.DataTableTableAdapter
    Dim _FineMethodRow As MethodRow

    Dim _1000HrTableAdapter As PELTALIN.DataAccessModule.PELTALINDataAccess.DataTableTableAdapter
    Dim _1000HrMethodRow As MethodRow

    Dim _DuffLittTableAdapter As PELTALIN.DataAccessModule.PELTALINDataAccess.DataTableTableAdapter
    Dim _DuffLittMethodRow As MethodRow
    ''' <summary>
    ''' Kept from the constructor. The adapters in Load are obtained from the application's data
    ''' instance, not from this connection.
    ''' </summary>
    Dim _Connection As IDbConnection

    ''' <summary>
    ''' Builds a protocol entry control form for the given sample event.
    ''' </summary>
    ''' <param name="SampleElementRow"></param>
    ''' <remarks></remarks>
    Public Sub New(ByVal SampleElementRow As SampleEventRow, ByVal connection As IDbConnection)
        ' The base control is created with an empty DataSet. The six adapter tables are handed to
        ' it later through AddDataTable in Load.
        MyBase.New(New DataSet())

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Try
            _SampleEventRow = SampleElementRow
            _Connection = connection

            ' OnCancelChanges resets the begin-collection flag when a cancel leaves every sample
            ' table without rows.
            AddHandler CancelChanges, AddressOf OnCancelChanges
            ' The button is hidden, but its Checked state is still read and written everywhere
            ' below as the flag that sample rows have been started.
            Me.btnBeginCollection.Visible = False

            ' Toolbar buttons get an explicit 8.25 point bold generic sans-serif font at run time.
            ' The separator labels further down get an 11 point font of the same family.
            mnbSave.Font = New System.Drawing.Font(System.Drawing.FontFamily.GenericSansSerif, 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
            mnbCancel.Font = New System.Drawing.Font(System.Drawing.FontFamily.GenericSansSerif, 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
            mnbDelete.Font = New System.Drawing.Font(System.Drawing.FontFamily.GenericSansSerif, 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
            btnClearMethod.Font = New System.Drawing.Font(System.Drawing.FontFamily.GenericSansSerif, 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))

            ' Fuel Constants
            mnbFuelConstants.Font = New System.Drawing.Font(System.Drawing.FontFamily.GenericSansSerif, 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
            mnbFuelConstantsFWD_Edit.Font = New System.Drawing.Font(System.Drawing.FontFamily.GenericSansSerif, 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
            mnbFuelContstantsCWD_Edit.Font = New System.Drawing.Font(System.Drawing.FontFamily.GenericSansSerif, 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
            mnbFuelConstantsDL_Edit.Font = New System.Drawing.Font(System.Drawing.FontFamily.GenericSansSerif, 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))

            ' Import and Export CSV
            mnbCsvImport.Font = New System.Drawing.Font(System.Drawing.FontFamily.GenericSansSerif, 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
            mnbCsvExport.Font = New System.Drawing.Font(System.Drawing.FontFamily.GenericSansSerif, 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))

            lblMainToolBarSeparator1.Font = New System.Drawing.Font(System.Drawing.FontFamily.GenericSansSerif, 11)
            lblMainToolBarSeparator2.Font = New System.Drawing.Font(System.Drawing.FontFamily.GenericSansSerif, 11)
            lblMainToolBarSeparator3.Font = New System.Drawing.Font(System.Drawing.FontFamily.GenericSansSerif, 11)
            lblMainToolBarSeparator4.Font = New System.Drawing.Font(System.Drawing.FontFamily.GenericSansSerif, 11)
            lblMainToolBarSeparator5.Font = New System.Drawing.Font(System.Drawing.FontFamily.GenericSansSerif, 11)
        Catch ex As Exception
            ' Failures here are logged and swallowed, so the control is still created and Load
            ' still runs.
            ExceptionHandling.LogExceptionInFormNew(ex, False)
        End Try
    End Sub

    ''' <summary>
    ''' All data wiring happens here. The order matters: method rows come first because the factory
    ''' needs them, then the adapters, then BindingSources over their sample tables, then the
    ''' attribute boxes bound to those sources, then the method controls, then table registration.
    ''' ShowErrors runs last because it reads the grids built by the method controls.
    ''' </summary>
    Private Sub DataEntry_SingleMethodEntryControl_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Try
            ' The protocol and method rows are found by fixed GUIDs in the protocol data set.
            ' FindBy returns Nothing for an absent key. The first later use of such a row then
            ' throws into the Catch, and the form is left only partly built.
            _ProtocolRow = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.Protocol.FindByProtocol_GUID(New Guid("95745AED-3E79-47C7-99C4-E184246AEAD9"))
            _FineMethodRow = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.Method.FindByMethod_GUID(New Guid("6A2DC41B-EE7E-4200-A0F2-EA129A990077")) 'Surface Fuels - Fine'
            _1000HrMethodRow = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.Method.FindByMethod_GUID(New Guid("12B58320-9DFF-4FD3-8308-199140AD4065")) 'Surface Fuels - CWD'
            _DuffLittMethodRow = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.Method.FindByMethod_GUID(New Guid("405C9C09-EE1B-442B-8879-06DFCE908894")) 'Surface Fuels - Duff/Litt'

            ' One adapter per method for this sample event. All three raise BeginCollection into
            ' one shared handler, which tells them apart by the table it receives.
            _FineTableAdapter = My.Application.CurrentPELTALINDataInstance.DataTableFactory.GetDataTableTableAdapter(My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance, _FineMethodRow, _SampleEventRow, My.Application.CurrentPELTALINDataInstance)
            AddHandler _FineTableAdapter.BeginCollection, AddressOf Me._DataTableTableAdapter_BeginCollection

            _1000HrTableAdapter = My.Application.CurrentPELTALINDataInstance.DataTableFactory.GetDataTableTableAdapter(My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance, _1000HrMethodRow, _SampleEventRow, My.Application.CurrentPELTALINDataInstance)
            AddHandler _1000HrTableAdapter.BeginCollection, AddressOf Me._DataTableTableAdapter_BeginCollection

            _DuffLittTableAdapter = My.Application.CurrentPELTALINDataInstance.DataTableFactory.GetDataTableTableAdapter(My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance, _DuffLittMethodRow, _SampleEventRow, My.Application.CurrentPELTALINDataInstance)
            AddHandler _DuffLittTableAdapter.BeginCollection, AddressOf Me._DataTableTableAdapter_BeginCollection

            ' The ListChanged and CurrentItemChanged handlers below use Handles on this field, so
            ' assigning a new BindingSource attaches them. Setting DataSource right afterwards
            ' already syncs chkVisited from this table. BindingComplete is attached by hand so
            ' that binding errors reach the error provider.
            _FineSampleBindingSource = New BindingSource
            AddHandler _FineSampleBindingSource.BindingComplete, AddressOf BindingSource_BindingComplete
            _FineSampleBindingSource.DataSource = _FineTableAdapter.SampleAttributeDataTable
            ' An empty DataMember binds the source to the table itself. The other two sources are
            ' set up the same way.
            _FineSampleBindingSource.DataMember = ""

            _1000HrSampleBindingSource = New BindingSource
            AddHandler _1000HrSampleBindingSource.BindingComplete, AddressOf BindingSource_BindingComplete
            _1000HrSampleBindingSource.DataSource = _1000HrTableAdapter.SampleAttributeDataTable
            _1000HrSampleBindingSource.DataMember = ""

            _DuffLittSampleBindingSource = New BindingSource
            AddHandler _DuffLittSampleBindingSource.BindingComplete, AddressOf BindingSource_BindingComplete
            _DuffLittSampleBindingSource.DataSource = _DuffLittTableAdapter.SampleAttributeDataTable
            _DuffLittSampleBindingSource.DataMember = ""

            ' If any sample table already holds a row, collection counts as started. Later
            ' BeginCollection events from the adapters then do nothing, and no blank rows are
            ' added. Or evaluates all three counts.
            If _FineTableAdapter.SampleAttributeDataTable.Rows.Count > 0 Or _
                _1000HrTableAdapter.SampleAttributeDataTable.Rows.Count > 0 Or _
                _DuffLittTableAdapter.SampleAttributeDataTable.Rows.Count > 0 Then
                btnBeginCollection.Checked = True
            End If

            ' FINE
            ' Macro Plot Size Unknown
            pnlFWD_SampleAttr.Controls.Add(DataEntryControl.GetAttributeBox(My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.SampleAttribute.FindBySampleAtt_GUID(New Guid("5FC5F599-04C4-4AAD-9B41-DA57F9189FEA")), _
                                                           My.Application.CurrentPELTALINDataInstance, _
                                                           MethodDataEntryLauncher.AttributeType.BooleanType, _
                                                           _FineSampleBindingSource, _
                                                           My.Application.gbl_RegistrationUnitGUID, _
                                                           Nothing))
            ' With DockStyle.Top, WinForms docks controls from the back of the z-order to the
            ' front. The box just added sits at the back, so it would land on top. BringToFront
            ' moves it to the front, which is docked last, so it settles below the earlier boxes.
            ' The panel therefore lists boxes top to bottom in the order they are added. For
            ' example, Photo Taken ends up under Macro Plot Size Unknown.
            pnlFWD_SampleAttr.Controls(pnlFWD_SampleAttr.Controls.Count - 1).Dock = DockStyle.Top
            pnlFWD_SampleAttr.Controls(pnlFWD_SampleAttr.Controls.Count - 1).BringToFront()
            ' Photo Taken
            pnlFWD_SampleAttr.Controls.Add(DataEntryControl.GetAttributeBox(My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.SampleAttribute.FindBySampleAtt_GUID(New Guid("E57AD8A9-5A70-4D9E-AD85-1A478037334D")), _
                                               My.Application.CurrentPELTALINDataInstance, _
                                               MethodDataEntryLauncher.AttributeType.BooleanType, _
                                               _FineSampleBindingSource, _
                                               My.Application.gbl_RegistrationUnitGUID, _
                                               Nothing))
            pnlFWD_SampleAttr.Controls(pnlFWD_SampleAttr.Controls.Count - 1).Dock = DockStyle.Top
            pnlFWD_SampleAttr.Controls(pnlFWD_SampleAttr.Controls.Count - 1).BringToFront()
            ' Voice Memo Taken
            pnlFWD_SampleAttr.Controls.Add(DataEntryControl.GetAttributeBox(My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.SampleAttribute.FindBySampleAtt_GUID(New Guid("C21FE25D-9F2B-4DEA-94BD-1D9BD6753DA3")), _
                                                           My.Application.CurrentPELTALINDataInstance, _
                                                           MethodDataEntryLauncher.AttributeType.BooleanType, _
                                                           _FineSampleBindingSource, _
                                                           My.Application.gbl_RegistrationUnitGUID, _
                                                           Nothing))
            pnlFWD_SampleAttr.Controls(pnlFWD_SampleAttr.Controls.Count - 1).Dock = DockStyle.Top
            pnlFWD_SampleAttr.Controls(pnlFWD_SampleAttr.Controls.Count - 1).BringToFront()

            ' Survey Comments
            pnlFWD_SampleAttr.Controls.Add(DataEntryControl.GetAttributeBox(My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.SampleAttribute.FindBySampleAtt_GUID(New Guid("8B1540F8-F5DC-4932-B755-0AC0EE0CD0D6")), _
                                                           My.Application.CurrentPELTALINDataInstance, _
                                                           MethodDataEntryLauncher.AttributeType.StringType, _
                                                           _FineSampleBindingSource, _
                                                           My.Application.gbl_RegistrationUnitGUID, _
                                                           Nothing))
            ' Survey Comments is the only attribute box on this form built with StringType. Every
            ' other box passes BooleanType.
            pnlFWD_SampleAttr.Controls(pnlFWD_SampleAttr.Controls.Count - 1).Dock = DockStyle.Top
            pnlFWD_SampleAttr.Controls(pnlFWD_SampleAttr.Controls.Count - 1).BringToFront()

            ' Remeasure
            pnlFWD_SampleAttr.Controls.Add(DataEntryControl.GetAttributeBox(My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.SampleAttribute.FindBySampleAtt_GUID(New Guid("637226cd-e634-421c-b88d-30c0e7395809")), _
                                                           My.Application.CurrentPELTALINDataInstance, _
                                                           MethodDataEntryLauncher.AttributeType.BooleanType, _
                                                           _FineSampleBindingSource, _
                                                           My.Application.gbl_RegistrationUnitGUID, _
                                                           Nothing))
            pnlFWD_SampleAttr.Controls(pnlFWD_SampleAttr.Controls.Count - 1).Dock = DockStyle.Top
            pnlFWD_SampleAttr.Controls(pnlFWD_SampleAttr.Controls.Count - 1).BringToFront()

            ' Number of Transects
            pnlFWD_SampleAttr1.Controls.Add(DataEntryControl.GetAttributeBox(My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.SampleAttribute.FindBySampleAtt_GUID(New Guid("e1115dbc-3bc4-4839-af68-3d5a92f1f03a")), _
                                                           My.Application.CurrentPELTALINDataInstance, _
                                                           MethodDataEntryLauncher.AttributeType.BooleanType, _
                                                           _FineSampleBindingSource, _
                                                           My.Application.gbl_RegistrationUnitGUID, _
                                                           Nothing))
            ' The Fine sample boxes are split over two panels, pnlFWD_SampleAttr and
            ' pnlFWD_SampleAttr1. Each panel stacks its own boxes with the same
            ' dock-then-bring-to-front pattern, so ordering within one panel does not affect the
            ' other.
            pnlFWD_SampleAttr1.Controls(pnlFWD_SampleAttr1.Controls.Count - 1).Dock = DockStyle.Top
            pnlFWD_SampleAttr1.Controls(pnlFWD_SampleAttr1.Controls.Count - 1).BringToFront()

            ' Transect Length
            pnlFWD_SampleAttr1.Controls.Add(DataEntryControl.GetAttributeBox(My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.SampleAttribute.FindBySampleAtt_GUID(New Guid("539e9659-8f9e-44a6-9dc5-6885ca336503")), _
                                               My.Application.CurrentPELTALINDataInstance, _
                                               MethodDataEntryLauncher.AttributeType.BooleanType, _
                                               _FineSampleBindingSource, _
                                               My.Application.gbl_RegistrationUnitGUID, _
                                               Nothing))
            pnlFWD_SampleAttr1.Controls(pnlFWD_SampleAttr1.Controls.Count - 1).Dock = DockStyle.Top
            pnlFWD_SampleAttr1.Controls(pnlFWD_SampleAttr1.Controls.Count - 1).BringToFront()

            ' A1h, 1h, 10h Sample length
            pnlFWD_SampleAttr1.Controls.Add(DataEntryControl.GetAttributeBox(My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.SampleAttribute.FindBySampleAtt_GUID(New Guid("cac9d5c8-fc9e-49d6-9ef8-f4c33c9dde90")), _
                                               My.Application.CurrentPELTALINDataInstance, _
                                               MethodDataEntryLauncher.AttributeType.BooleanType, _
                                               _FineSampleBindingSource, _
                                               My.Application.gbl_RegistrationUnitGUID, _
                                               Nothing))
            pnlFWD_SampleAttr1.Controls(pnlFWD_SampleAttr1.Controls.Count - 1).Dock = DockStyle.Top
            pnlFWD_SampleAttr1.Controls(pnlFWD_SampleAttr1.Controls.Count - 1).BringToFront()

            ' Time Lag 100h sticks collected
            pnlFWD_SampleAttr1.Controls.Add(DataEntryControl.GetAttributeBox(My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.SampleAttribute.FindBySampleAtt_GUID(New Guid("ac2a1194-98df-44ab-ad12-442a3f7293c9")), _
                                               My.Application.CurrentPELTALINDataInstance, _
                                               MethodDataEntryLauncher.AttributeType.BooleanType, _
                                               _FineSampleBindingSource, _
                                               My.Application.gbl_RegistrationUnitGUID, _
                                               Nothing))
            pnlFWD_SampleAttr1.Controls(pnlFWD_SampleAttr1.Controls.Count - 1).Dock = DockStyle.Top
            pnlFWD_SampleAttr1.Controls(pnlFWD_SampleAttr1.Controls.Count - 1).BringToFront()

            ' Time Lag 100h Char Length
            pnlFWD_SampleAttr1.Controls.Add(DataEntryControl.GetAttributeBox(My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.SampleAttribute.FindBySampleAtt_GUID(New Guid("3b6fea91-d63a-4738-95a9-d81a7e8e5ca7")), _
                                               My.Application.CurrentPELTALINDataInstance, _
                                               MethodDataEntryLauncher.AttributeType.BooleanType, _
                                               _FineSampleBindingSource, _
                                               My.Application.gbl_RegistrationUnitGUID, _
                                               Nothing))
            pnlFWD_SampleAttr1.Controls(pnlFWD_SampleAttr1.Controls.Count - 1).Dock = DockStyle.Top
            pnlFWD_SampleAttr1.Controls(pnlFWD_SampleAttr1.Controls.Count - 1).BringToFront()

            ' 1000hr Num Tran
            pnlCWDNumTran.Controls.Add(DataEntryControl.GetAttributeBox(My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.SampleAttribute.FindBySampleAtt_GUID(New Guid("3CB72265-E9FF-448B-8B64-F723B51EA2B3")), _
                                               My.Application.CurrentPELTALINDataInstance, _
                                               MethodDataEntryLauncher.AttributeType.BooleanType, _
                                               _1000HrSampleBindingSource, _
                                               My.Application.gbl_RegistrationUnitGUID, _
                                               Nothing))
            ' Every box in pnlCWDNumTran and pnlCWDTranLen binds to _1000HrSampleBindingSource,
            ' including those labelled 10h and 100h, so their values are stored in the 1000Hr
            ' adapter's sample table.
            pnlCWDNumTran.Controls(pnlCWDNumTran.Controls.Count - 1).Dock = DockStyle.Top
            pnlCWDNumTran.Controls(pnlCWDNumTran.Controls.Count - 1).BringToFront()

            ' 1000h Transect Length
            pnlCWDNumTran.Controls.Add(DataEntryControl.GetAttributeBox(My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.SampleAttribute.FindBySampleAtt_GUID(New Guid("0BD7659C-84F0-4F54-AD07-388446507041")), _
                                                           My.Application.CurrentPELTALINDataInstance, _
                                                           MethodDataEntryLauncher.AttributeType.BooleanType, _
                                                           _1000HrSampleBindingSource, _
                                                           My.Application.gbl_RegistrationUnitGUID, _
                                                           Nothing))
            pnlCWDNumTran.Controls(pnlCWDNumTran.Controls.Count - 1).Dock = DockStyle.Top
            pnlCWDNumTran.Controls(pnlCWDNumTran.Controls.Count - 1).BringToFront()

            pnlCWDNumTran.Controls.Add(DataEntryControl.GetAttributeBox(My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.SampleAttribute.FindBySampleAtt_GUID(New Guid("6af61d31-f299-4e53-95a8-9f647bf4dca2")), _
                                               My.Application.CurrentPELTALINDataInstance, _
                                               MethodDataEntryLauncher.AttributeType.BooleanType, _
                                               _1000HrSampleBindingSource, _
                                               My.Application.gbl_RegistrationUnitGUID, _
                                               Nothing))
            pnlCWDNumTran.Controls(pnlCWDNumTran.Controls.Count - 1).Dock = DockStyle.Top
            pnlCWDNumTran.Controls(pnlCWDNumTran.Controls.Count - 1).BringToFront()

            ' 10h Num Tran
            pnlCWDNumTran.Controls.Add(DataEntryControl.GetAttributeBox(My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.SampleAttribute.FindBySampleAtt_GUID(New Guid("6558a979-665e-4cdb-88f7-3c80bbc76931")), _
                                               My.Application.CurrentPELTALINDataInstance, _
                                               MethodDataEntryLauncher.AttributeType.BooleanType, _
                                               _1000HrSampleBindingSource, _
                                               My.Application.gbl_RegistrationUnitGUID, _
                                               Nothing))
            pnlCWDNumTran.Controls(pnlCWDNumTran.Controls.Count - 1).Dock = DockStyle.Top
            pnlCWDNumTran.Controls(pnlCWDNumTran.Controls.Count - 1).BringToFront()

            pnlCWDTranLen.Controls.Add(DataEntryControl.GetAttributeBox(My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.SampleAttribute.FindBySampleAtt_GUID(New Guid("0cb64811-8a07-4c69-8472-4e37ee92ea6d")), _
                                               My.Application.CurrentPELTALINDataInstance, _
                                               MethodDataEntryLauncher.AttributeType.BooleanType, _
                                               _1000HrSampleBindingSource, _
                                               My.Application.gbl_RegistrationUnitGUID, _
                                               Nothing))
            pnlCWDTranLen.Controls(pnlCWDTranLen.Controls.Count - 1).Dock = DockStyle.Top
            pnlCWDTranLen.Controls(pnlCWDTranLen.Controls.Count - 1).BringToFront()

            ' 10h Transect Length
            pnlCWDTranLen.Controls.Add(DataEntryControl.GetAttributeBox(My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.SampleAttribute.FindBySampleAtt_GUID(New Guid("f40ffbb6-b35d-4937-ae8a-6b1193abd033")), _
                                               My.Application.CurrentPELTALINDataInstance, _
                                               MethodDataEntryLauncher.AttributeType.BooleanType, _
                                               _1000HrSampleBindingSource, _
                                               My.Application.gbl_RegistrationUnitGUID, _
                                               Nothing))
            pnlCWDTranLen.Controls(pnlCWDTranLen.Controls.Count - 1).Dock = DockStyle.Top
            pnlCWDTranLen.Controls(pnlCWDTranLen.Controls.Count - 1).BringToFront()

            ' 100h Tran Len
            pnlCWDTranLen.Controls.Add(DataEntryControl.GetAttributeBox(My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.SampleAttribute.FindBySampleAtt_GUID(New Guid("237be503-ccb3-4c42-bb3b-237758fd8442")), _
                                               My.Application.CurrentPELTALINDataInstance, _
                                               MethodDataEntryLauncher.AttributeType.BooleanType, _
                                               _1000HrSampleBindingSource, _
                                               My.Application.gbl_RegistrationUnitGUID, _
                                               Nothing))
            pnlCWDTranLen.Controls(pnlCWDTranLen.Controls.Count - 1).Dock = DockStyle.Top
            pnlCWDTranLen.Controls(pnlCWDTranLen.Controls.Count - 1).BringToFront()


            pnlCWDTranLen.Controls.Add(DataEntryControl.GetAttributeBox(My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.SampleAttribute.FindBySampleAtt_GUID(New Guid("024b3f9e-2769-42d2-bbad-6266c6b9d2c4")), _
                                               My.Application.CurrentPELTALINDataInstance, _
                                               MethodDataEntryLauncher.AttributeType.BooleanType, _
                                               _1000HrSampleBindingSource, _
                                               My.Application.gbl_RegistrationUnitGUID, _
                                               Nothing))
            pnlCWDTranLen.Controls(pnlCWDTranLen.Controls.Count - 1).Dock = DockStyle.Top
            pnlCWDTranLen.Controls(pnlCWDTranLen.Controls.Count - 1).BringToFront()

            ' DUFF/LITT
            ' Duff Litter Depth Sampled 2
            pnlDuffLittSampAttr.Controls.Add(DataEntryControl.GetAttributeBox(My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.SampleAttribute.FindBySampleAtt_GUID(New Guid("DAD41DA9-7C53-48DB-99FF-7E87EB4543F0")), _
                                               My.Application.CurrentPELTALINDataInstance, _
                                               MethodDataEntryLauncher.AttributeType.BooleanType, _
                                               _DuffLittSampleBindingSource, _
                                               My.Application.gbl_RegistrationUnitGUID, _
                                               Nothing))
            ' The Duff/Litt boxes bind to _DuffLittSampleBindingSource and are split over
            ' pnlDuffLittSampAttr and pnlDuffLittSampAttr1.
            pnlDuffLittSampAttr.Controls(pnlDuffLittSampAttr.Controls.Count - 1).Dock = DockStyle.Top
            pnlDuffLittSampAttr.Controls(pnlDuffLittSampAttr.Controls.Count - 1).BringToFront()

            ' Duff Litter Depth
            pnlDuffLittSampAttr.Controls.Add(DataEntryControl.GetAttributeBox(My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.SampleAttribute.FindBySampleAtt_GUID(New Guid("4805e9a9-e334-4634-8359-7ced0d043bba")), _
                                               My.Application.CurrentPELTALINDataInstance, _
                                               MethodDataEntryLauncher.AttributeType.BooleanType, _
                                               _DuffLittSampleBindingSource, _
                                               My.Application.gbl_RegistrationUnitGUID, _
                                               Nothing))
            pnlDuffLittSampAttr.Controls(pnlDuffLittSampAttr.Controls.Count - 1).Dock = DockStyle.Top
            pnlDuffLittSampAttr.Controls(pnlDuffLittSampAttr.Controls.Count - 1).BringToFront()

            ' Estimated Litter Depth
            pnlDuffLittSampAttr.Controls.Add(DataEntryControl.GetAttributeBox(My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.SampleAttribute.FindBySampleAtt_GUID(New Guid("a2b99398-b825-4cc2-a3ae-95768ac490c5")), _
                                               My.Application.CurrentPELTALINDataInstance, _
                                               MethodDataEntryLauncher.AttributeType.BooleanType, _
                                               _DuffLittSampleBindingSource, _
                                               My.Application.gbl_RegistrationUnitGUID, _
                                               Nothing))
            pnlDuffLittSampAttr.Controls(pnlDuffLittSampAttr.Controls.Count - 1).Dock = DockStyle.Top
            pnlDuffLittSampAttr.Controls(pnlDuffLittSampAttr.Controls.Count - 1).BringToFront()

            ' Estimated Litter Depth Sampled Flag
            pnlDuffLittSampAttr1.Controls.Add(DataEntryControl.GetAttributeBox(My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.SampleAttribute.FindBySampleAtt_GUID(New Guid("6e88834f-27e9-4ee7-8ccf-5cd76518afcf")), _
                                               My.Application.CurrentPELTALINDataInstance, _
                                               MethodDataEntryLauncher.AttributeType.BooleanType, _
                                               _DuffLittSampleBindingSource, _
                                               My.Application.gbl_RegistrationUnitGUID, _
                                               Nothing))
            pnlDuffLittSampAttr1.Controls(pnlDuffLittSampAttr1.Controls.Count - 1).Dock = DockStyle.Top
            pnlDuffLittSampAttr1.Controls(pnlDuffLittSampAttr1.Controls.Count - 1).BringToFront()

            pnlDuffLittSampAttr1.Controls.Add(DataEntryControl.GetAttributeBox(My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.SampleAttribute.FindBySampleAtt_GUID(New Guid("c8ecc12b-093b-4439-95f1-88cd1dda036a")), _
                                               My.Application.CurrentPELTALINDataInstance, _
                                               MethodDataEntryLauncher.AttributeType.BooleanType, _
                                               _DuffLittSampleBindingSource, _
                                               My.Application.gbl_RegistrationUnitGUID, _
                                               Nothing))
            pnlDuffLittSampAttr1.Controls(pnlDuffLittSampAttr1.Controls.Count - 1).Dock = DockStyle.Top
            pnlDuffLittSampAttr1.Controls(pnlDuffLittSampAttr1.Controls.Count - 1).BringToFront()

            ' Litter Transected
            pnlDuffLittSampAttr1.Controls.Add(DataEntryControl.GetAttributeBox(My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.SampleAttribute.FindBySampleAtt_GUID(New Guid("fb77257a-c821-4d90-b2a4-d75fc22d826b")), _
                                               My.Application.CurrentPELTALINDataInstance, _
                                               MethodDataEntryLauncher.AttributeType.BooleanType, _
                                               _DuffLittSampleBindingSource, _
                                               My.Application.gbl_RegistrationUnitGUID, _
                                               Nothing))
            pnlDuffLittSampAttr1.Controls(pnlDuffLittSampAttr1.Controls.Count - 1).Dock = DockStyle.Top
            pnlDuffLittSampAttr1.Controls(pnlDuffLittSampAttr1.Controls.Count - 1).BringToFront()

            ' Litter Transect Length
            pnlDuffLittSampAttr1.Controls.Add(DataEntryControl.GetAttributeBox(My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.SampleAttribute.FindBySampleAtt_GUID(New Guid("2b72e3bf-924e-44ae-ad1f-3c037eacecb4")), _
                                               My.Application.CurrentPELTALINDataInstance, _
                                               MethodDataEntryLauncher.AttributeType.BooleanType, _
                                               _DuffLittSampleBindingSource, _
                                               My.Application.gbl_RegistrationUnitGUID, _
                                               Nothing))
            pnlDuffLittSampAttr1.Controls(pnlDuffLittSampAttr1.Controls.Count - 1).Dock = DockStyle.Top
            pnlDuffLittSampAttr1.Controls(pnlDuffLittSampAttr1.Controls.Count - 1).BringToFront()

            ' Fine
            Dim FineControl As Control = MethodDataEntryLauncher.GetMethodAttributeDataEntryControl(_FineMethodRow.Method_GUID, _
                                                                                                My.Application.CurrentPELTALINDataInstance, _
                                                                                                _FineTableAdapter, _
                                                                                                My.Application.gbl_RegistrationUnitGUID, _
                                                                                                True, _
                                                                                                My.Application.gbl_UserAccessLevel)
            ' The method control fills its panel. ModifySurfaceFuelsFine then replaces the
            ' FWDFuConSt grid column with a combo box before the control is added to the panel.
            FineControl.Dock = DockStyle.Fill
            ModifySurfaceFuelsFine(FineControl)
            pnlFine.Controls.Add(FineControl)

            ' 1000Hr
            Dim CWDControl As Control = MethodDataEntryLauncher.GetMethodAttributeDataEntryControl(_1000HrMethodRow.Method_GUID, _
                                                                                    My.Application.CurrentPELTALINDataInstance, _
                                                                                    _1000HrTableAdapter, _
                                                                                    My.Application.gbl_RegistrationUnitGUID, _
                                                                                    True, _
                                                                                    My.Application.gbl_UserAccessLevel)
            CWDControl.Dock = DockStyle.Fill
            ' Same column swap for the 1000Hr grid, using the CWDFuConSt column.
            ModifySurfaceFuelsCWD(CWDControl)
            pnl1000Hr.Controls.Add(CWDControl)

            Dim DuffLittControl As Control = MethodDataEntryLauncher.GetMethodAttributeDataEntryControl(_DuffLittMethodRow.Method_GUID, _
                                                                                    My.Application.CurrentPELTALINDataInstance, _
                                                                                    _DuffLittTableAdapter, _
                                                                                    My.Application.gbl_RegistrationUnitGUID, _
                                                                                    True, _
                                                                                    My.Application.gbl_UserAccessLevel)
            DuffLittControl.Dock = DockStyle.Fill
            ' Here the control is added to its panel before its column swap, the reverse of the
            ' other two. ModifySurfaceFuelsDL searches the control passed to it, so the panel does
            ' not take part in the search.
            pnlDuffLitt.Controls.Add(DuffLittControl)
            ModifySurfaceFuelsDL(DuffLittControl)

            ' Each adapter contributes both its method table and its sample table, so all six
            ' reach the base control through AddDataTable.
            AddDataTable(_FineTableAdapter.MethodAttributeDataTable)
            AddDataTable(_FineTableAdapter.SampleAttributeDataTable)
            AddDataTable(_1000HrTableAdapter.MethodAttributeDataTable)
            AddDataTable(_1000HrTableAdapter.SampleAttributeDataTable)
            AddDataTable(_DuffLittTableAdapter.MethodAttributeDataTable)
            AddDataTable(_DuffLittTableAdapter.SampleAttributeDataTable)

            ' Runs once at the end, so fuel constant errors and Visited errors in the loaded data
            ' show as soon as the form opens. It depends on the grids created just above.
            ShowErrors()
        Catch ex As Exception
            ExceptionHandling.LogExceptionInFormLoad(ex, False)
        End Try
    End Sub

    ''' <summary>
    ''' Writes all errors to the error provider object.
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub BindingSource_BindingComplete(ByVal sender As Object, ByVal e As System.Windows.Forms.BindingCompleteEventArgs)
        ' The error text comes from the binding. An empty ErrorText clears the icon, so a
        ' successful binding removes an earlier error from that control.
        Try
            ErrorProvider.SetError(e.Binding.Control, e.ErrorText)
        Catch ex As Exception
            ExceptionHandling.LogExceptionInHandler(ex, False)
        End Try
    End Sub

    ''' <summary>
    ''' All six ListChanged and CurrentItemChanged handlers copy the current sample row's Visited
    ''' into the one shared chkVisited, so whichever source raised its event last decides what the
    ''' box shows. A DBNull Visited shows as Indeterminate. When the source has no current row,
    ''' Current is not a DataRowView and the box keeps its state. Setting the box raises
    ''' chkVisited_CheckStateChanged, which relabels it and calls EndEdit on all three sources.
    ''' </summary>
    Private Sub _FinesampleBindingSource_ListChanged(ByVal sender As Object, ByVal e As System.ComponentModel.ListChangedEventArgs) Handles _FineSampleBindingSource.ListChanged
        If TypeOf (_FineSampleBindingSource.Current) Is DataRowView Then
            If IsDBNull(CType(_FineSampleBindingSource.Current, DataRowView).Item("Visited")) Then
                Me.chkVisited.CheckState = CheckState.Indeterminate
            Else
                Me.chkVisited.Checked = CType(_FineSampleBindingSource.Current, DataRowView).Item("Visited")
            End If
        End If
    End Sub

    ''' <summary>
    ''' CurrentItemChanged also fires when a value in the current row changes, so edits made through
    ''' the attribute boxes refresh the checkbox as well as row moves do.
    ''' </summary>
    Private Sub _FinesampleBindingSource_CurrentChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles _FineSampleBindingSource.CurrentItemChanged
        If TypeOf (_FineSampleBindingSource.Current) Is DataRowView Then
            If IsDBNull(CType(_FineSampleBindingSource.Current, DataRowView).Item("Visited")) Then
                Me.chkVisited.CheckState = CheckState.Indeterminate
            Else
                Me.chkVisited.Checked = CType(_FineSampleBindingSource.Current, DataRowView).Item("Visited")
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same logic as the Fine handlers, reading the 1000Hr sample row.
    ''' </summary>
    Private Sub _1000HrSampleBindingSource_ListChanged(ByVal sender As Object, ByVal e As System.ComponentModel.ListChangedEventArgs) Handles _1000HrSampleBindingSource.ListChanged
        If TypeOf (_1000HrSampleBindingSource.Current) Is DataRowView Then
            If IsDBNull(CType(_1000HrSampleBindingSource.Current, DataRowView).Item("Visited")) Then
                Me.chkVisited.CheckState = CheckState.Indeterminate
            Else
                Me.chkVisited.Checked = CType(_1000HrSampleBindingSource.Current, DataRowView).Item("Visited")
            End If
        End If
    End Sub

    Private Sub _1000HrSampleBindingSource_CurrentChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles _1000HrSampleBindingSource.CurrentItemChanged
        If TypeOf (_1000HrSampleBindingSource.Current) Is DataRowView Then
            If IsDBNull(CType(_1000HrSampleBindingSource.Current, DataRowView).Item("Visited")) Then
                Me.chkVisited.CheckState = CheckState.Indeterminate
            Else
                Me.chkVisited.Checked = CType(_1000HrSampleBindingSource.Current, DataRowView).Item("Visited")
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same logic again, reading the Duff/Litt sample row.
    ''' </summary>
    Private Sub _DuffLittSampleBindingSource_ListChanged(ByVal sender As Object, ByVal e As System.ComponentModel.ListChangedEventArgs) Handles _DuffLittSampleBindingSource.ListChanged
        If TypeOf (_DuffLittSampleBindingSource.Current) Is DataRowView Then
            If IsDBNull(CType(_DuffLittSampleBindingSource.Current, DataRowView).Item("Visited")) Then
                Me.chkVisited.CheckState = CheckState.Indeterminate
            Else
                Me.chkVisited.Checked = CType(_DuffLittSampleBindingSource.Current, DataRowView).Item("Visited")
            End If
        End If
    End Sub

    Private Sub _DuffLittSampleBindingSource_CurrentChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles _DuffLittSampleBindingSource.CurrentItemChanged
        If TypeOf (_DuffLittSampleBindingSource.Current) Is DataRowView Then
            If IsDBNull(CType(_DuffLittSampleBindingSource.Current, DataRowView).Item("Visited")) Then
                Me.chkVisited.CheckState = CheckState.Indeterminate
            Else
                Me.chkVisited.Checked = CType(_DuffLittSampleBindingSource.Current, DataRowView).Item("Visited")
            End If
        End If
    End Sub

    ''' <summary>
    ''' Activating the fuel constants menu button only shows it. The three edit buttons below do the
    ''' editing.
    ''' </summary>
    Private Sub mnbFuelConstants_Activate(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnbFuelConstants.Activate
        Try
            mnbFuelConstants.Show()
        Catch ex As Exception
            ExceptionHandling.LogExceptionInHandler(ex, False)
        End Try
    End Sub

    ''' <summary>
    ''' Focus moves to tbrDetail first, so the control that had focus, such as chkVisited, runs its
    ''' Validating and Validated handlers. The value just entered is then in the tables before
    ''' Save_Changes checks and writes them. The Boolean result is not used here because
    ''' Save_Changes shows its own messages on failure.
    ''' </summary>
    Private Sub mnbSave_Activate(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnbSave.Activate
        Dim originalCursor As Cursor

        Try
            originalCursor = Cursor.Current
            Cursor.Current = Cursors.WaitCursor
            tbrDetail.Focus()
            ' ... Save the record here
            Save_Changes()
        Catch ex As Exception
            ExceptionHandling.LogExceptionInHandler(ex, False)
        Finally
            Cursor.Current = originalCursor
        End Try
    End Sub

    ''' <summary>
    ''' Same focus-then-act pattern as Save, so pending values are committed to the tables before
    ''' the base Cancel_Changes runs.
    ''' </summary>
    Private Sub mnbCancel_Activate(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnbCancel.Activate
        Dim originalCursor As Cursor
        Try
            originalCursor = Cursor.Current
            Cursor.Current = Cursors.WaitCursor
            Me.tbrDetail.Focus()
            ' ... Cancel the changes here
            Cancel_Changes()
        Catch ex As Exception
            ExceptionHandling.LogExceptionInHandler(ex, False)
        Finally
            Cursor.Current = originalCursor
        End Try
    End Sub

    ''' <summary>
    ''' Delete_Records acts only on the current row of the method grid on the visible tab.
    ''' </summary>
    Private Sub mnbDelete_Activate(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnbDelete.Activate
        Dim originalCursor As Cursor
        Try
            originalCursor = Cursor.Current
            Cursor.Current = Cursors.WaitCursor
            Me.tbrDetail.Focus()
            Delete_Records()
        Catch ex As Exception
            ExceptionHandling.LogExceptionInHandler(ex, False)
        Finally
            Cursor.Current = originalCursor
        End Try
    End Sub

    ''' <summary>
    ''' Edits the Fine fuel constants in a modal dialog. Pending changes are saved first, and the
    ''' dialog opens only when Save_Changes returns True, so its access and error checks also guard
    ''' this dialog. When the dialog reports ChangesSaved, the Fine method attribute rows are
    ''' dropped and read back from the database.
    ''' </summary>
    Private Sub mnbFuelConstantsFWD_Edit_Activate(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnbFuelConstantsFWD_Edit.Activate
        Try
            If Save_Changes() Then
                Using FWD As New DataCapture.FuelConstants.FuelConstants_FWD_Builder
                FWD.ShowDialog()
                ' The Rows.Clear that follows removes rows outright rather than marking them
                ' Deleted, so the next update sends no deletes for them. No edits are lost,
                ' because Save_Changes ran just before the dialog opened. The adapter's concrete
                ' type follows the instance type, which is why each branch casts it differently.
                If FWD.ChangesSaved Then
                    ' Flush the method attribute data
                    _FineTableAdapter.MethodAttributeDataTable.Rows.Clear()

                    ' and reload it for the new Dataset definition level
                    If My.Application.InstanceType = DatabaseInstanceType.SQLServer Or My.Application.InstanceType = DatabaseInstanceType.SQLServerManyTables Then
                        ' The adapter's concrete type follows the instance type: a SQL Server
                        ' adapter for the SQL Server editions, and a SQL Server Compact adapter
                        ' for SQLCE.
                        Dim SqlDa As SqlClient.SqlDataAdapter = _FineTableAdapter.MethodAttributeDataAdapter
                        ' Fill runs only when a sample row exists. With no sample row, the method
                        ' table is left empty. On a SqlException, the select text is logged as a
                        ' warning before the exception, and the handler returns with the table
                        ' still cleared. The Using block still disposes the dialog on that Return.
                        Try
                            If _FineTableAdapter.SampleAttributeDataTable.Rows.Count > 0 Then
                                SqlDa.Fill(_FineTableAdapter.MethodAttributeDataTable)
                            End If
                        Catch sx As SqlClient.SqlException
                            ExceptionHandling.LogWarning("Select command: " & SqlDa.SelectCommand.CommandText)
                            ExceptionHandling.LogExceptionInHandler(sx, False)
                            Return
                        End Try
                    ElseIf My.Application.InstanceType = DatabaseInstanceType.SQLCE Then
                        ' Same reload for SQL Server Compact. For any other instance type neither
                        ' branch runs, and the method table stays empty.
                        Dim SqlCeDa As System.Data.SqlServerCe.SqlCeDataAdapter = _FineTableAdapter.MethodAttributeDataAdapter
                        Try
                            If _FineTableAdapter.SampleAttributeDataTable.Rows.Count > 0 Then
                                SqlCeDa.Fill(_FineTableAdapter.MethodAttributeDataTable)
                            End If
                        Catch sx As System.Data.SqlServerCe.SqlCeException
                            ExceptionHandling.LogWarning("Select command: " & SqlCeDa.SelectCommand.CommandText)
                            ExceptionHandling.LogExceptionInHandler(sx, False)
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
    ''' Same save, dialog and reload sequence as the Fine edit, applied to the 1000Hr adapter and
    ''' the CWD fuel constants dialog.
    ''' </summary>
    Private Sub mnbFuelContstantsCWD_Edit_Activate(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnbFuelContstantsCWD_Edit.Activate
        Try
            If Save_Changes() Then
                Using CWD As New DataCapture.FuelConstants.FuelConstants_CWD_Builder
                CWD.ShowDialog()
                If CWD.ChangesSaved Then
                    ' Flush the method attribute data
                    _1000HrTableAdapter.MethodAttributeDataTable.Rows.Clear()

                    If My.Application.InstanceType = DatabaseInstanceType.SQLServer Or My.Application.InstanceType = DatabaseInstanceType.SQLServerManyTables Then
                        Dim SqlDa As SqlClient.SqlDataAdapter = _1000HrTableAdapter.MethodAttributeDataAdapter
                        Try
                            If _1000HrTableAdapter.SampleAttributeDataTable.Rows.Count > 0 Then
                                SqlDa.Fill(_1000HrTableAdapter.MethodAttributeDataTable)
                            End If
                        Catch sx As SqlClient.SqlException
                            ExceptionHandling.LogWarning("Select command: " & SqlDa.SelectCommand.CommandText)
                            ExceptionHandling.LogExceptionInHandler(sx, False)
                            Return
                        End Try
                    ElseIf My.Application.InstanceType = DatabaseInstanceType.SQLCE Then
                        Dim SqlCeDa As System.Data.SqlServerCe.SqlCeDataAdapter = _1000HrTableAdapter.MethodAttributeDataAdapter
                        Try
                            If _1000HrTableAdapter.SampleAttributeDataTable.Rows.Count > 0 Then
                                SqlCeDa.Fill(_1000HrTableAdapter.MethodAttributeDataTable)
                            End If
                        Catch sx As System.Data.SqlServerCe.SqlCeException
                            ExceptionHandling.LogWarning("Select command: " & SqlCeDa.SelectCommand.CommandText)
                            ExceptionHandling.LogExceptionInHandler(sx, False)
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
    ''' Same sequence for the Duff/Litt adapter and its fuel constants dialog.
    ''' </summary>
    Private Sub mnbFuelConstantsDL_Edit_Activate(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnbFuelConstantsDL_Edit.Activate
        Try
            If Save_Changes() Then
                Using DL As New DataCapture.FuelConstants.FuelConstants_DL_Builder
                DL.ShowDialog()
                If DL.ChangesSaved Then
                    ' Flush the method attribute data
                    _DuffLittTableAdapter.MethodAttributeDataTable.Rows.Clear()

                    If My.Application.InstanceType = DatabaseInstanceType.SQLServer Or My.Application.InstanceType = DatabaseInstanceType.SQLServerManyTables Then
                        Dim SqlDa As SqlClient.SqlDataAdapter = _DuffLittTableAdapter.MethodAttributeDataAdapter
                        Try
                            If _DuffLittTableAdapter.SampleAttributeDataTable.Rows.Count > 0 Then
                                SqlDa.Fill(_DuffLittTableAdapter.MethodAttributeDataTable)
                            End If
                        Catch sx As SqlClient.SqlException
                            ExceptionHandling.LogWarning("Select command: " & SqlDa.SelectCommand.CommandText)
                            ExceptionHandling.LogExceptionInHandler(sx, False)
                            Return
                        End Try
                    ElseIf My.Application.InstanceType = DatabaseInstanceType.SQLCE Then
                        Dim SqlCeDa As System.Data.SqlServerCe.SqlCeDataAdapter = _DuffLittTableAdapter.MethodAttributeDataAdapter
                        Try
                            If _DuffLittTableAdapter.SampleAttributeDataTable.Rows.Count > 0 Then
                                SqlCeDa.Fill(_DuffLittTableAdapter.MethodAttributeDataTable)
                            End If
                        Catch sx As System.Data.SqlServerCe.SqlCeException
                            ExceptionHandling.LogWarning("Select command: " & SqlCeDa.SelectCommand.CommandText)
                            ExceptionHandling.LogExceptionInHandler(sx, False)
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

#Region "  EndEdit  "
    ''' <summary>
    ''' To be called whenever we want to force grid changs to be committed to the underlying BindingSource.
    ''' </summary>
    ''' <remarks>
    ''' Note that we also need to call Validate() to force changes to the textboxes on this form to
    ''' be saved in our BindingSource
    ''' </remarks>
    Private Sub EndEdits(ByVal iControl As Control)

        ' Depth-first walk: each child's own subtree is finished before the child itself, so
        ' nested DataEntryControls end their edits innermost first. EndDataEntryEdits logs each
        ' failure on its own, so one failing control does not stop the walk over the rest.
        For Each ctrl As Control In iControl.Controls
            EndEdits(ctrl)
            If TypeOf ctrl Is DataEntryControl Then
                EndDataEntryEdits(ctrl)
            End If
        Next ctrl
    End Sub

    ''' <summary>
    ''' Commits the pending edits of every method control on the form, then each sample
    ''' BindingSource's pending edit. ShowErrors, HasChanges and EndMethodEdit call this first, so
    ''' the tables they inspect include values still being typed.
    ''' </summary>
    Protected Overrides Sub EndEdit()
        Try
            EndEdits(Me)

            _FineSampleBindingSource.EndEdit()
            _1000HrSampleBindingSource.EndEdit()
            _DuffLittSampleBindingSource.EndEdit()
        Catch ex As Exception
            ExceptionHandling.LogExceptionInFunction(ex, False)
        End Try
    End Sub

    ' End edits for a method attribute data entry control
    Private Sub EndDataEntryEdits(ByVal DataEntryControl As DataEntryControl)
        Try
            DataEntryControl.EndEdit()
        Catch ex As Exception
            ExceptionHandling.LogExceptionInFunction(ex, False)
        End Try
    End Sub
#End Region

    ''' <summary>
    ''' Runs BeginCollection with no table excluded. Each sample table without rows gets a blank
    ''' row, but only when btnBeginCollection is already checked. The CSV import calls this after
    ''' forcing the button on.
    ''' </summary>
    Private Sub btnBeginCollection_Activate(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnBeginCollection.Activate
        Try
            BeginCollection(Nothing)
        Catch ex As Exception
            ExceptionHandling.LogExceptionInHandler(ex, False)
        End Try
    End Sub

    ''' <summary>
    ''' Adds one blank row to each sample table that has none, skipping the table passed in; Nothing
    ''' excludes no table. Example: Fine has one row, 1000Hr and DuffLitt have none, and the 1000Hr
    ''' adapter raises BeginCollection with its own table. Only DuffLitt gets a new row here. Rows
    ''' made with NewRow and added with Rows.Add are in the Added state, so the next save inserts
    ''' them.
    ''' </summary>
    Private Sub BeginCollection(ByVal table As DataTable)
        If btnBeginCollection.Checked Then
            If _1000HrTableAdapter.SampleAttributeDataTable.Rows.Count = 0 _
             AndAlso (table Is Nothing OrElse Not (table.Equals(_1000HrTableAdapter.SampleAttributeDataTable))) Then
                _1000HrTableAdapter.SampleAttributeDataTable.Rows.Add(_1000HrTableAdapter.SampleAttributeDataTable.NewRow)
            End If
            If _DuffLittTableAdapter.SampleAttributeDataTable.Rows.Count = 0 _
             AndAlso (table Is Nothing OrElse Not (table.Equals(_DuffLittTableAdapter.SampleAttributeDataTable))) Then
                _DuffLittTableAdapter.SampleAttributeDataTable.Rows.Add(_DuffLittTableAdapter.SampleAttributeDataTable.NewRow)
            End If
            If _FineTableAdapter.SampleAttributeDataTable.Rows.Count = 0 _
            AndAlso (table Is Nothing OrElse Not (table.Equals(_FineTableAdapter.SampleAttributeDataTable))) Then
                _FineTableAdapter.SampleAttributeDataTable.Rows.Add(_FineTableAdapter.SampleAttributeDataTable.NewRow)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Shared handler for all three adapters, and it acts only on the first event. The button must
    ''' be checked before calling BeginCollection, because BeginCollection does nothing while it is
    ''' unchecked. Once it is checked, later events from any adapter are ignored until
    ''' OnCancelChanges or the clear button unchecks it.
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
    ''' After a cancel, if no sample table holds a row, collection is treated as not started. The
    ''' next BeginCollection event from an adapter then adds blank rows again.
    ''' </summary>
    Private Sub OnCancelChanges(ByVal sender As Object)
        Try
            If btnBeginCollection.Checked _
              And _FineTableAdapter.SampleAttributeDataTable.Rows.Count = 0 _
              And _1000HrTableAdapter.SampleAttributeDataTable.Rows.Count = 0 _
              And _DuffLittTableAdapter.SampleAttributeDataTable.Rows.Count = 0 Then

                btnBeginCollection.Checked = False

            End If
        Catch ex As Exception
            ExceptionHandling.LogExceptionInFunction(ex, False)
        End Try
    End Sub

#Region "  Check for Errors on Data Tables  "

    ''' <summary>
    ''' Recomputes every error mark. EndEdit runs first so pending values are in the tables. Each
    ''' adapter then shows its own errors, and the shared Visited error and the fuel constant checks
    ''' follow. Errors found here are written to DataRows with SetColumnError, and HasErrors later
    ''' reads them through each table's HasErrors.
    ''' </summary>
    Private Sub ShowErrors()
        Try
            EndEdit()

            _FineTableAdapter.ShowErrors()
            _1000HrTableAdapter.ShowErrors()
            _DuffLittTableAdapter.ShowErrors()
            ErrorProvider.SetError(chkVisited, "")

            ' SetError replaces the previous text, so the error is cleared once above and only a
            ' non-empty Visited error is set; a clean later row does not hide an earlier error.
            For Each RowView As DataRowView In _FineSampleBindingSource
                For Each col As DataColumn In RowView.Row.Table.Columns
                    Select Case col.ColumnName
                        Case "Visited"
                            If RowView.Row.GetColumnError(col) <> "" Then ErrorProvider.SetError(chkVisited, RowView.Row.GetColumnError(col))
                    End Select
                Next
            Next
            ' All three sources write to the same chkVisited icon in turn, so when several rows
            ' carry a Visited error the last one found wins. With errors on both a Fine row and a
            ' Duff/Litt row, the Duff/Litt text is the one shown.
            For Each RowView As DataRowView In _1000HrSampleBindingSource
                For Each col As DataColumn In RowView.Row.Table.Columns
                    Select Case col.ColumnName
                        Case "Visited"
                            If RowView.Row.GetColumnError(col) <> "" Then ErrorProvider.SetError(chkVisited, RowView.Row.GetColumnError(col))
                    End Select
                Next
            Next
            For Each RowView As DataRowView In _DuffLittSampleBindingSource
                For Each col As DataColumn In RowView.Row.Table.Columns
                    Select Case col.ColumnName
                        Case "Visited"
                            If RowView.Row.GetColumnError(col) <> "" Then ErrorProvider.SetError(chkVisited, RowView.Row.GetColumnError(col))
                    End Select
                Next
            Next

            ' Returns the first grid found in the panel's control tree. If a panel holds no grid,
            ' it returns Nothing, the Columns access below throws into the Catch, and the
            ' remaining checks are skipped.
            Dim FineDgv As DataGridView = GetDataGridViewInControl(pnlFine)

            ' The column keeps this name after ModifySurfaceFuelsFine swaps in the combo box, so
            ' this check finds the combo column. Rows whose DataBoundItem is not a DataRowView,
            ' such as the grid's blank new-row line, are skipped. An empty formatted value, for
            ' example a DBNull fuel constant, is marked in three places: the cell, the grid's
            ' error icon and the DataRow column. Only the DataRow mark is read by HasErrors.
            If FineDgv.Columns.Contains("FWDFuConSt") Then
                For Each row As DataGridViewRow In FineDgv.Rows
                    If TypeOf row.DataBoundItem Is DataRowView Then
                        Dim RowView As DataRowView = row.DataBoundItem
                        Dim cell As DataGridViewCell = row.Cells("FWDFuConSt")
                        If (cell.FormattedValue.ToString().Length = 0) Then
                            cell.ErrorText = "You must select a valid fuels constant."
                            ErrorProvider.SetError(FineDgv, "You must select a valid fuels constant.")
                            RowView.Row.SetColumnError("FWDFuConSt", "You must select a valid fuels constant.")
                        End If
                    End If
                Next
            End If

            ' Same check on the 1000Hr grid for its CWDFuConSt column.
            Dim CWDDgv As DataGridView = GetDataGridViewInControl(pnl1000Hr)

            If CWDDgv.Columns.Contains("CWDFuConSt") Then
                For Each row As DataGridViewRow In CWDDgv.Rows
                    If TypeOf row.DataBoundItem Is DataRowView Then
                        Dim RowView As DataRowView = row.DataBoundItem
                        Dim cell As DataGridViewCell = row.Cells("CWDFuConSt")
                        If (cell.FormattedValue.ToString().Length = 0) Then
                            cell.ErrorText = "You must select a valid fuels constant."
                            ErrorProvider.SetError(CWDDgv, "You must select a valid fuels constant.")
                            RowView.Row.SetColumnError("CWDFuConSt", "You must select a valid fuels constant.")
                        End If
                    End If
                Next
            End If

            ' Same check on the Duff/Litt grid for its DLFuConSt column.
            Dim DLDgv As DataGridView = GetDataGridViewInControl(pnlDuffLitt)

            If DLDgv.Columns.Contains("DLFuConSt") Then
                For Each row As DataGridViewRow In DLDgv.Rows
                    If TypeOf row.DataBoundItem Is DataRowView Then
                        Dim RowView As DataRowView = row.DataBoundItem
                        Dim cell As DataGridViewCell = row.Cells("DLFuConSt")
                        If (cell.FormattedValue.ToString().Length = 0) Then
                            cell.ErrorText = "You must select a valid fuels constant."
                            ErrorProvider.SetError(DLDgv, "You must select a valid fuels constant.")
                            RowView.Row.SetColumnError("DLFuConSt", "You must select a valid fuels constant.")
                        End If
                    End If
                Next
            End If

        Catch ex As Exception
            ExceptionHandling.LogExceptionInFunction(ex, False)
        End Try
    End Sub

    ''' <summary>
    ''' Keeps the label in step with the three check states, then commits each sample source's
    ''' pending edit. This runs both when the user clicks the box and when the BindingSource
    ''' handlers set it from data.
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
            ' Make sure the background data source knows what's up
            _FineSampleBindingSource.EndEdit()
            _1000HrSampleBindingSource.EndEdit()
            _DuffLittSampleBindingSource.EndEdit()
        Catch ex As Exception
            ExceptionHandling.LogExceptionInHandler(ex, False)
        End Try
    End Sub

    ''' <summary>
    ''' When the box is entered, any sample source with no row gets one through AddNew, so
    ''' chkVisited_Validating has a current row in every source to write Visited into. Sources that
    ''' already have a row are left alone.
    ''' </summary>
    Private Sub chkVisited_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkVisited.Enter
        Try
            If _FineSampleBindingSource IsNot Nothing AndAlso _FineSampleBindingSource.Current Is Nothing _
              AndAlso _FineSampleBindingSource.Count = 0 Then
                _FineSampleBindingSource.AddNew()
            End If
            If _1000HrSampleBindingSource IsNot Nothing AndAlso _1000HrSampleBindingSource.Current Is Nothing _
              AndAlso _1000HrSampleBindingSource.Count = 0 Then
                _1000HrSampleBindingSource.AddNew()
            End If
            If _DuffLittSampleBindingSource IsNot Nothing AndAlso _DuffLittSampleBindingSource.Current Is Nothing _
              AndAlso _DuffLittSampleBindingSource.Count = 0 Then
                _DuffLittSampleBindingSource.AddNew()
            End If
        Catch ex As Exception
            ExceptionHandling.LogExceptionInHandler(ex, False)
        End Try
    End Sub

    ''' <summary>
    ''' Writes the CheckState value into Visited on every sample row that exists: Unchecked
    ''' 0, Checked 1, Indeterminate DBNull. e.Cancel is never set, so focus always moves on. The errors
    ''' are then re-shown.
    ''' </summary>
    Private Sub chkVisited_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles chkVisited.Validating
        ' Only each source's current row receives the value, and a source with no current row is
        ' skipped. chkVisited_Enter normally ensures every source has one. IIf evaluates both
        ' branches, and both are plain values here.
        If _FineSampleBindingSource.Current IsNot Nothing Then
            CType(_FineSampleBindingSource.Current, DataRowView).Item("Visited") = IIf(chkVisited.CheckState = CheckState.Indeterminate, DBNull.Value, chkVisited.CheckState)
        End If
        If _1000HrSampleBindingSource.Current IsNot Nothing Then
            CType(_1000HrSampleBindingSource.Current, DataRowView).Item("Visited") = IIf(chkVisited.CheckState = CheckState.Indeterminate, DBNull.Value, chkVisited.CheckState)
        End If
        If _DuffLittSampleBindingSource.Current IsNot Nothing Then
            CType(_DuffLittSampleBindingSource.Current, DataRowView).Item("Visited") = IIf(chkVisited.CheckState = CheckState.Indeterminate, DBNull.Value, chkVisited.CheckState)
        End If

        ShowErrors()
    End Sub

    ''' <summary>
    ''' Validated follows Validating when focus leaves the box. Ending the edits here commits the
    ''' Visited values just written, so the tables hold them before a save reads the first sample
    ''' row.
    ''' </summary>
    Private Sub chkVisited_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkVisited.Validated
        _FineSampleBindingSource.EndEdit()
        _1000HrSampleBindingSource.EndEdit()
        _DuffLittSampleBindingSource.EndEdit()
    End Sub

#End Region

    ''' <summary>
    ''' Depth-first search that checks the control itself before its children and returns the first
    ''' DataGridView found, or Nothing. A child's search returns either a grid or Nothing, so the
    ''' TypeOf test only filters out Nothing. An exception is logged and also yields Nothing.
    ''' </summary>
    Private Function GetDataGridViewInControl(ByVal InputControl As Control) As DataGridView
        Try
            If TypeOf (InputControl) Is DataGridView Then
                Return InputControl
            Else
                Dim Grid As Control
                For Each childControl As Control In InputControl.Controls
                    Grid = GetDataGridViewInControl(childControl)
                    If Grid IsNot Nothing AndAlso TypeOf (Grid) Is DataGridView Then
                        Return Grid
                    End If
                Next
                Return Nothing
            End If
        Catch ex As Exception
            ExceptionHandling.LogExceptionInFunction(ex, False)
        End Try
        Return Nothing
    End Function

    ''' <summary>
    ''' Replaces the Fine grid's FWDFuConSt column with a DataGridViewComboBoxColumn that lists the
    ''' FWD fuel constants table. The combo keeps the old Name and DataPropertyName, so it binds to
    ''' the same field and ShowErrors still finds it by name. Example: with the old column at
    ''' display position 3 of 6, the combo is appended at 6, moved to 3 (pushing the old one to 4),
    ''' and removing the old column closes the gap. If no column has that name, the grid is
    ''' unchanged.
    ''' </summary>
    Private Sub ModifySurfaceFuelsFine(ByVal FineControl As Control)
        Dim dgv = DataGridView_Helpers.GetDataGridViewInControl(FineControl)

        Dim col As DataGridViewColumn
        Try
            For Each gridcol As DataGridViewColumn In dgv.Columns
                If gridcol.Name = "FWDFuConSt" Then
                    col = gridcol
                End If
            Next
            If col IsNot Nothing Then
                Dim cbo As New DataGridViewComboBoxColumn
                cbo.Name = col.Name

                cbo.DataPropertyName = col.DataPropertyName
                cbo.DataSource = My.Application.CurrentPELTALINDataInstance.DataSet.FuelConstants_FWD
                ' The stored value and the displayed text both come from the FWDFuConSt column of
                ' the constants table, so each cell shows exactly the value it stores.
                cbo.ValueMember = My.Application.CurrentPELTALINDataInstance.DataSet.FuelConstants_FWD.FWDFuConStColumn.ColumnName
                cbo.DisplayMember = My.Application.CurrentPELTALINDataInstance.DataSet.FuelConstants_FWD.FWDFuConStColumn.ColumnName

                dgv.Columns.Add(cbo)
                cbo.DisplayIndex = col.DisplayIndex
                cbo.Tag = True
                dgv.Columns.Remove(col)
            End If
        Catch ex As Exception
            ExceptionHandling.LogExceptionInFunction(ex, False)
        End Try
    End Sub

    ''' <summary>
    ''' Same column swap for the CWD grid, using CWDFuConSt and the CWD fuel constants table.
    ''' </summary>
    Private Sub ModifySurfaceFuelsCWD(ByVal CWDControl As Control)
        Dim dgv = DataGridView_Helpers.GetDataGridViewInControl(CWDControl)

        Dim col As DataGridViewColumn
        Try
            For Each gridcol As DataGridViewColumn In dgv.Columns
                If gridcol.Name = "CWDFuConSt" Then
                    col = gridcol
                End If
            Next
            If col IsNot Nothing Then
                Dim cbo As New DataGridViewComboBoxColumn
                cbo.Name = col.Name

                cbo.DataPropertyName = col.DataPropertyName
                cbo.DataSource = My.Application.CurrentPELTALINDataInstance.DataSet.FuelConstants_CWD
                cbo.ValueMember = My.Application.CurrentPELTALINDataInstance.DataSet.FuelConstants_CWD.CWDFuConStColumn.ColumnName
                cbo.DisplayMember = My.Application.CurrentPELTALINDataInstance.DataSet.FuelConstants_CWD.CWDFuConStColumn.ColumnName

                dgv.Columns.Add(cbo)
                cbo.DisplayIndex = col.DisplayIndex
                cbo.Tag = True
                dgv.Columns.Remove(col)
            End If
        Catch ex As Exception
            ExceptionHandling.LogExceptionInFunction(ex, False)
        End Try
    End Sub

    ''' <summary>
    ''' Same column swap for the Duff/Litt grid, using DLFuConSt and the DL fuel constants table.
    ''' </summary>
    Private Sub ModifySurfaceFuelsDL(ByVal CWDControl As Control)
        Dim dgv = DataGridView_Helpers.GetDataGridViewInControl(CWDControl)

        Dim col As DataGridViewColumn
        Try
            For Each gridcol As DataGridViewColumn In dgv.Columns
                If gridcol.Name = "DLFuConSt" Then
                    col = gridcol
                End If
            Next
            If col IsNot Nothing Then
                Dim cbo As New DataGridViewComboBoxColumn
                cbo.Name = col.Name

                cbo.DataPropertyName = col.DataPropertyName
                cbo.DataSource = My.Application.CurrentPELTALINDataInstance.DataSet.FuelConstants_DL
                cbo.ValueMember = My.Application.CurrentPELTALINDataInstance.DataSet.FuelConstants_DL.DLFuConStColumn.ColumnName
                cbo.DisplayMember = My.Application.CurrentPELTALINDataInstance.DataSet.FuelConstants_DL.DLFuConStColumn.ColumnName

                dgv.Columns.Add(cbo)
                cbo.DisplayIndex = col.DisplayIndex
                cbo.Tag = True
                dgv.Columns.Remove(col)
            End If
        Catch ex As Exception
            ExceptionHandling.LogExceptionInFunction(ex, False)
        End Try
    End Sub

    ''' <summary>
    ''' Reports the protocol row, not a sample or method row, as the row being edited. It is Nothing
    ''' if Load has not run or the protocol GUID was not found.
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
    ''' Removes the current row from the method grid on the visible tab only. Each panel's first
    ''' child is taken to be its method control. A grid with no
    ''' current row is skipped.
    ''' </summary>
    Public Overrides Function Delete_Records() As Boolean
        ' Controls(0) on a panel with no children throws. The exception is logged, and the later
        ' panels are not checked. Removing a bound grid row deletes its method attribute row in
        ' the table, and that change stays in memory until the next save.
        Try
            Dim FineControl As Control = pnlFine.Controls(0)
            If TypeOf (FineControl) Is DataEntryControl AndAlso tabCtrlSurfaceFuelsMetric.SelectedTab.Name = FWD.Name Then
                If CType(FineControl, DataEntryControl).MethodAttributeDataGridView IsNot Nothing _
                    AndAlso CType(FineControl, DataEntryControl).MethodAttributeDataGridView.CurrentRow IsNot Nothing Then
                    CType(FineControl, DataEntryControl).MethodAttributeDataGridView.Rows.Remove(CType(FineControl, DataEntryControl).MethodAttributeDataGridView.CurrentRow)
                End If
            End If

            Dim CWDControl As Control = pnl1000Hr.Controls(0)
            If TypeOf (CWDControl) Is DataEntryControl AndAlso tabCtrlSurfaceFuelsMetric.SelectedTab.Name = CWD.Name Then
                If CType(CWDControl, DataEntryControl).MethodAttributeDataGridView IsNot Nothing _
                    AndAlso CType(CWDControl, DataEntryControl).MethodAttributeDataGridView.CurrentRow IsNot Nothing Then
                    CType(CWDControl, DataEntryControl).MethodAttributeDataGridView.Rows.Remove(CType(CWDControl, DataEntryControl).MethodAttributeDataGridView.CurrentRow)
                End If
            End If

            Dim DLControl As Control = pnlDuffLitt.Controls(0)
            If TypeOf (DLControl) Is DataEntryControl AndAlso tabCtrlSurfaceFuelsMetric.SelectedTab.Name = DuffLitt.Name Then
                If CType(DLControl, DataEntryControl).MethodAttributeDataGridView IsNot Nothing _
                    AndAlso CType(DLControl, DataEntryControl).MethodAttributeDataGridView.CurrentRow IsNot Nothing Then
                    CType(DLControl, DataEntryControl).MethodAttributeDataGridView.Rows.Remove(CType(DLControl, DataEntryControl).MethodAttributeDataGridView.CurrentRow)
                End If
            End If

        Catch ex As Exception
            ExceptionHandling.LogExceptionInFunction(ex, False)
        End Try
    End Function

    ''' <summary>
    ''' Saves all three methods together, in a fixed order: access check, HasErrors, which re-runs
    ''' ShowErrors, Visited fixes, NumTran warnings, the all-empty check, then the three adapter
    ''' updates. The updates are joined with And, not AndAlso, so all three are attempted even if
    ''' one returns False, and success needs all three True. Any exception is logged and the
    ''' function returns False, the default, so callers that save before a dialog, import or export
    ''' stop there.
    ''' </summary>
    Public Overrides Function Save_Changes() As Boolean
        Dim dgve As DataGridViewExtender
        Try
            ' Levels that compare below UserAccessLevel.Reader are turned away here, before any
            ' table is touched.
            If My.Application.gbl_UserAccessLevel < PELTALIN.Utilities.UserAccessLevel.Reader Then
                MessageBox.Show("Users assigned the Reader role cannot save changes to the database.", "User Assigned Reader Role", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Return False
            End If


            ' HasErrors recomputes every error mark first, so this decision uses marks made from
            ' the current data.
            If HasErrors() Then
                MessageBox.Show("The form has errors." & Environment.NewLine & _
                    "Save cannot be committed until all the errors on the form have been resolved.", _
                    _ProtocolRow.Protocol_Name & " has Errors", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Return False
            End If

            ' One timestamp is taken and passed to all three updates, so every update in this save
            ' receives the same time.
            Dim utcTime As System.DateTime = System.DateTime.UtcNow

            ' If a sample attribute was modified then by definition the sample must have been visisted.
            If _FineTableAdapter.SampleAttributeDataTable.Rows.Count > 0 _
                AndAlso _FineTableAdapter.SampleAttributeDataTable.Rows(0).RowState <> DataRowState.Deleted Then

                ' Only a single-row sample table is forced to Visited = True. Rows(0) is taken as
                ' the sample record. A DBNull Visited is also set to True.
                If _FineTableAdapter.SampleAttributeDataTable.Rows.Count = 1 _
                    AndAlso (IsDBNull(_FineTableAdapter.SampleAttributeDataTable.Rows(0).Item("Visited")) _
                    OrElse CType(_FineTableAdapter.SampleAttributeDataTable.Rows(0).Item("Visited"), Boolean) = False) Then
                    _FineTableAdapter.SampleAttributeDataTable.Rows(0).Item("Visited") = True
                End If
            End If

            ' Same forcing of Visited for the 1000Hr table. The RowState test comes first because
            ' reading a column of a Deleted DataRow throws.
            If _1000HrTableAdapter.SampleAttributeDataTable.Rows.Count > 0 _
                AndAlso _1000HrTableAdapter.SampleAttributeDataTable.Rows(0).RowState <> DataRowState.Deleted Then

                If _1000HrTableAdapter.SampleAttributeDataTable.Rows.Count = 1 _
                    AndAlso (IsDBNull(_1000HrTableAdapter.SampleAttributeDataTable.Rows(0).Item("Visited")) _
                    OrElse CType(_1000HrTableAdapter.SampleAttributeDataTable.Rows(0).Item("Visited"), Boolean) = False) Then
                    _1000HrTableAdapter.SampleAttributeDataTable.Rows(0).Item("Visited") = True
                End If
            End If

            ' Same forcing for Duff/Litt. Because this runs before the updates, the forced True is
            ' written in this same save.
            If _DuffLittTableAdapter.SampleAttributeDataTable.Rows.Count > 0 _
                AndAlso _DuffLittTableAdapter.SampleAttributeDataTable.Rows(0).RowState <> DataRowState.Deleted Then

                If _DuffLittTableAdapter.SampleAttributeDataTable.Rows.Count = 1 _
                    AndAlso (IsDBNull(_DuffLittTableAdapter.SampleAttributeDataTable.Rows(0).Item("Visited")) _
                    OrElse CType(_DuffLittTableAdapter.SampleAttributeDataTable.Rows(0).Item("Visited"), Boolean) = False) Then
                    _DuffLittTableAdapter.SampleAttributeDataTable.Rows(0).Item("Visited") = True
                End If
            End If

            ' Checking for MethodAttributeRecords to protect client pocket pc users from deleting attributes entered in the field when 0 trans sampled
            If _FineTableAdapter.SampleAttributeDataTable.Rows.Count > 0 _
                AndAlso _FineTableAdapter.SampleAttributeDataTable.Rows(0).RowState <> DataRowState.Deleted Then
                ' This only warns; the save still goes on. A DBNull NumTran gives no warning.
                If Not IsDBNull(_FineTableAdapter.SampleAttributeDataTable.Rows(0).Item("NumTran")) _
                    AndAlso CType(_FineTableAdapter.SampleAttributeDataTable.Rows(0).Item("NumTran"), Integer) = 0 AndAlso _FineTableAdapter.MethodAttributeDataTable.Rows.Count > 0 Then
                    ' Example: NumTran 0 with three method rows shows this message and the save
                    ' continues. NumTran 2, or no method rows, shows nothing.
                    MessageBox.Show("Method attributes have been entered but Surface Fuels - Fine Num. Tran. = 0")
                End If
            End If

            If _1000HrTableAdapter.SampleAttributeDataTable.Rows.Count > 0 _
                AndAlso _1000HrTableAdapter.SampleAttributeDataTable.Rows(0).RowState <> DataRowState.Deleted Then
                If Not IsDBNull(_1000HrTableAdapter.SampleAttributeDataTable.Rows(0).Item("NumTran")) _
                    AndAlso CType(_1000HrTableAdapter.SampleAttributeDataTable.Rows(0).Item("NumTran"), Integer) = 0 AndAlso _1000HrTableAdapter.MethodAttributeDataTable.Rows.Count > 0 Then
                    ' Same warning for the 1000Hr table. Rows.Count counts rows in every state, so
                    ' method rows already marked Deleted still trigger it.
                    MessageBox.Show("Method attributes have been entered but Surface Fuels - CWD Num. Tran. = 0")
                End If
            End If

            If _DuffLittTableAdapter.SampleAttributeDataTable.Rows.Count > 0 _
                AndAlso _DuffLittTableAdapter.SampleAttributeDataTable.Rows(0).RowState <> DataRowState.Deleted Then
                If Not IsDBNull(_DuffLittTableAdapter.SampleAttributeDataTable.Rows(0).Item("NumTran")) _
                    AndAlso CType(_DuffLittTableAdapter.SampleAttributeDataTable.Rows(0).Item("NumTran"), Integer) = 0 AndAlso _DuffLittTableAdapter.MethodAttributeDataTable.Rows.Count > 0 Then
                    MessageBox.Show("Method attributes have been entered but Surface Fuels - Duff/Litt Num. Tran. = 0")
                End If
            End If

            ' If all of the samples tables were deleted then they are effectively unvisited
            If (_FineTableAdapter.SampleAttributeDataTable.Rows.Count = 0 OrElse _
                (_FineTableAdapter.SampleAttributeDataTable.Rows.Count = 1 _
                        AndAlso _FineTableAdapter.SampleAttributeDataTable.Rows(0).RowState = DataRowState.Deleted)) _
            AndAlso (_1000HrTableAdapter.SampleAttributeDataTable.Rows.Count = 0 OrElse _
                (_1000HrTableAdapter.SampleAttributeDataTable.Rows.Count = 1 _
                        AndAlso _1000HrTableAdapter.SampleAttributeDataTable.Rows(0).RowState = DataRowState.Deleted)) _
            AndAlso (_DuffLittTableAdapter.SampleAttributeDataTable.Rows.Count = 0 OrElse _
                (_DuffLittTableAdapter.SampleAttributeDataTable.Rows.Count = 1 _
                        AndAlso _DuffLittTableAdapter.SampleAttributeDataTable.Rows(0).RowState = DataRowState.Deleted)) Then

                ' A sample table counts as empty when it has no rows or a single Deleted row, and
                ' the box is unchecked only when all three are empty. Example: Fine has one
                ' Deleted row and the others have none, so the box is unchecked; if 1000Hr still
                ' had an unchanged row, the box would stay as it is. Setting Checked raises
                ' chkVisited_CheckStateChanged, which relabels the box.
                Me.chkVisited.Checked = False
            End If

            ' Try to save the record.

            If _FineTableAdapter.updateDataTables(False, _
                                                 My.Application.gbl_AuditingEnabled, _
                                                 utcTime) _
               And _1000HrTableAdapter.updateDataTables(False, _
                                                        My.Application.gbl_AuditingEnabled, _
                                                        utcTime) _
               And _DuffLittTableAdapter.updateDataTables(False, _
                                                        My.Application.gbl_AuditingEnabled, _
                                                        utcTime) Then
                ' After a successful save, a fresh method control is built for each of the three
                ' methods. Its grid is wrapped in a DataGridViewExtender over the
                ' DataGridViewSettings table, and applySettings is run before the grid and control
                ' are refreshed.
                Dim FineControl As Control = MethodDataEntryLauncher.GetMethodAttributeDataEntryControl(_FineMethodRow.Method_GUID, _
                                                                                      My.Application.CurrentPELTALINDataInstance, _
                                                                                      _FineTableAdapter, _
                                                                                      My.Application.gbl_RegistrationUnitGUID, _
                                                                                      True, _
                                                                                      My.Application.gbl_UserAccessLevel)
                dgve = New DataGridViewExtender(DataGridView_Helpers.GetDataGridViewInControl(FineControl), _
                                                    My.Application.gbl_SqlDatabaseInfoObject.UserID, _
                                                    My.Application.gbl_SqlDatabaseInfoObject.ConnectionString, _
                                                     My.Application.CurrentPELTALINDataInstance.DataSet.DataGridViewSettings, _
                                                    My.Application.gbl_UserAccessLevel, _
                                                    My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance, _
                                                    My.Application.CurrentPELTALINDataInstance)
                dgve.applySettings()
                dgve.DataGridView.Refresh()
                FineControl.Refresh()

                Dim CWDControl As Control = MethodDataEntryLauncher.GetMethodAttributeDataEntryControl(_DuffLittMethodRow.Method_GUID, _
                                                                                        My.Application.CurrentPELTALINDataInstance, _
                                                                                        _DuffLittTableAdapter, _
                                                                                        My.Application.gbl_RegistrationUnitGUID, _
                                                                                        True, _
                                                                                        My.Application.gbl_UserAccessLevel)
                dgve = New DataGridViewExtender(DataGridView_Helpers.GetDataGridViewInControl(CWDControl), _
                                                    My.Application.gbl_SqlDatabaseInfoObject.UserID, _
                                                    My.Application.gbl_SqlDatabaseInfoObject.ConnectionString, _
                                                    My.Application.CurrentPELTALINDataInstance.DataSet.DataGridViewSettings, _
                                                    My.Application.gbl_UserAccessLevel, _
                                                    My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance, _
                                                    My.Application.CurrentPELTALINDataInstance)
                dgve.applySettings()
                dgve.DataGridView.Refresh()
                CWDControl.Refresh()

                Dim DLControl As Control = MethodDataEntryLauncher.GetMethodAttributeDataEntryControl(_1000HrMethodRow.Method_GUID, _
                                                                                       My.Application.CurrentPELTALINDataInstance, _
                                                                                       _1000HrTableAdapter, _
                                                                                       My.Application.gbl_RegistrationUnitGUID, _
                                                                                       True, _
                                                                                       My.Application.gbl_UserAccessLevel)
                dgve = New DataGridViewExtender(DataGridView_Helpers.GetDataGridViewInControl(DLControl), _
                                                    My.Application.gbl_SqlDatabaseInfoObject.UserID, _
                                                    My.Application.gbl_SqlDatabaseInfoObject.ConnectionString, _
                                                    My.Application.CurrentPELTALINDataInstance.DataSet.DataGridViewSettings, _
                                                    My.Application.gbl_UserAccessLevel, _
                                                    My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance, _
                                                    My.Application.CurrentPELTALINDataInstance)
                dgve.applySettings()
                dgve.DataGridView.Refresh()
                DLControl.Refresh()

                Me.Refresh()
                MyBase.Parent.Refresh()

                ' Reached only when all three updates returned True, so a partly failed save sets
                ' no new save point.
                SetNewSavePoint()
                Return True
            Else

                ' Failed to save the record.
                MessageBox.Show("The form has errors." & Environment.NewLine & _
                    "Save cannot be committed until all the errors on the form have been resolved.", _
                    _ProtocolRow.Protocol_Name & " has Errors", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                ' A failed update is reported with the same message as form errors, and False
                ' tells callers not to continue.
                Return False
            End If

        Catch ex As Exception
            ExceptionHandling.LogExceptionInFunction(ex, False)
        End Try
    End Function

    ''' <summary>
    ''' Thin wrapper over the base Start that logs a failure instead of passing it on. PauseTape
    ''' does the same for Pause.
    ''' </summary>
    Public Sub StartTape()
        Try

            MyBase.Start()
        Catch ex As Exception
            ExceptionHandling.LogExceptionInFunction(ex, False)
        End Try
    End Sub

    Public Sub PauseTape()
        Try
            MyBase.Pause()
        Catch ex As Exception
            ExceptionHandling.LogExceptionInFunction(ex, False)
        End Try
    End Sub

    ''' <summary>
    ''' Public entry to the protected EndEdit, so a host can commit pending edits before it reads or
    ''' saves the data.
    ''' </summary>
    Public Sub EndMethodEdit()
        Try
            EndEdit()
        Catch ex As Exception
            ExceptionHandling.LogExceptionInFunction(ex, False)
        End Try

    End Sub

    ''' <summary>
    ''' Returns True when any of the six tables has a row or column error after ShowErrors has
    ''' refreshed them. Empty fuel constants become table errors through SetColumnError in
    ''' ShowErrors. On an exception, the function returns False, the default.
    ''' </summary>
    Public Function HasErrors() As Boolean
        Try
            ' Jira 1303 --The code behind for updating errors was repeatedly called and in some cases did not reset error so if conditions are not met then save may proceed erroneously.
            ShowErrors()

            If _FineTableAdapter.MethodAttributeDataTable.HasErrors = False _
                AndAlso _FineTableAdapter.SampleAttributeDataTable.HasErrors = False _
                AndAlso _1000HrTableAdapter.MethodAttributeDataTable.HasErrors = False _
                AndAlso _1000HrTableAdapter.SampleAttributeDataTable.HasErrors = False _
                AndAlso _DuffLittTableAdapter.MethodAttributeDataTable.HasErrors = False _
                AndAlso _DuffLittTableAdapter.SampleAttributeDataTable.HasErrors = False Then
                Return False
            Else
                Return True
            End If
        Catch ex As Exception
            ExceptionHandling.LogExceptionInFunction(ex, False)
        End Try
    End Function

    ''' <summary>
    ''' Ends pending edits first, so text still in a grid cell or attribute box is in the tables
    ''' before the base result is read. The If only passes that result through.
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
    ''' Public wrapper for hosts that drop edits without asking. Any exception is logged rather than
    ''' passed on.
    ''' </summary>
    Public Sub UndoEdits()
        Try
            Me.Cancel_Changes_Without_Dialog()
        Catch ex As Exception
            ExceptionHandling.LogExceptionInFunction(ex, False)
        End Try
    End Sub

    ''' <summary>
    ''' Marks every row deleted, walking from the last index down. Delete removes an Added row from
    ''' the collection at once, and counting down keeps the remaining indices valid. Example with
    ''' three rows: indexes 2, 1 and 0 are deleted in turn. Rows loaded from the database stay in
    ''' the table as Deleted, so the next update removes them there.
    ''' </summary>
    Private Sub ClearTable(ByVal table As DataTable)
        Try
            Dim i As Integer = table.Rows.Count
            Do While i > 0
                i -= 1
                table.Rows(i).Delete()
            Loop
        Catch ex As Exception
            ExceptionHandling.LogExceptionInHandler(ex, False)
        End Try
    End Sub

    ''' <summary>
    ''' Deletes every method and sample attribute for this sample event across all three methods,
    ''' after a confirmation whose default button is No. The access check runs before the Try, so
    ''' its message appears even before the cursor changes.
    ''' </summary>
    Private Sub btnClearMethod_Activate(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnClearMethod.Activate

        If My.Application.gbl_UserAccessLevel < PELTALIN.Utilities.UserAccessLevel.Reader Then
            MessageBox.Show("Users assigned the Reader role cannot save changes to the database.", "User Assigned Reader Role", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return
        End If

        Try
            ' So we don't try to update the controls' underlying data tables when resetting
            Dim originalCursor As Cursor = Cursor.Current
            Cursor.Current = Cursors.WaitCursor
            ' Focus moves off the editing control first, so its pending validation runs before the
            ' tables are cleared.
            Me.tbrDetail.Focus()

            If MsgBox("Are you sure you want to delete all method and sample attributes " _
            & "associated with this protocol on this sample event? Click Yes to permanently delete " _
            & "the method and sample attributes or No to make no change.", _
                MsgBoxStyle.DefaultButton2 Or MsgBoxStyle.YesNo, "Delete All Data?") = MsgBoxResult.Yes Then
                ' All six tables are cleared before the save. When each sample table is left with
                ' no rows or a single Deleted row, Save_Changes unchecks chkVisited itself.
                ClearTable(_1000HrTableAdapter.MethodAttributeDataTable)
                ClearTable(_1000HrTableAdapter.SampleAttributeDataTable)
                ClearTable(_DuffLittTableAdapter.MethodAttributeDataTable)
                ClearTable(_DuffLittTableAdapter.SampleAttributeDataTable)
                ClearTable(_FineTableAdapter.MethodAttributeDataTable)
                ClearTable(_FineTableAdapter.SampleAttributeDataTable)
                ' Save changes so record can't be re-populated by its own code
                If Save_Changes() Then
                    ' Collection is reset only after a successful save. The button is unchecked so
                    ' a later adapter BeginCollection event starts again, Visited shows No, and a
                    ' new save point is set. If the save fails, the Deleted rows stay pending in
                    ' the tables.
                    btnBeginCollection.Checked = False
                    Me.chkVisited.CheckState = CheckState.Unchecked
                    SetNewSavePoint()
                End If
            End If

        Catch ex As Exception
            ExceptionHandling.LogExceptionInHandler(ex, False)
        End Try
    End Sub

#Region "Import and Export CSV"
    ''' <summary>
    ''' Saves first and stops if the save fails, then imports into the adapter of the visible tab
    ''' only. After a successful import, the begin-collection flag is forced on, and
    ''' BeginCollection(Nothing) runs through the button handler. Example: importing Fine rows when
    ''' no sample rows exist adds one blank row to each of the three sample tables.
    ''' </summary>
    Private Sub mnbCsvImport_Activate(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnbCsvImport.Activate

        Try
            ' save the data before attempting to import the data
            If Not Save_Changes() Then Return

            If tabCtrlSurfaceFuelsMetric.SelectedTab.Name = FWD.Name Then
                If CsvImportExport.ImportCsv(_FineMethodRow.Method_GUID, My.Application.CurrentPELTALINDataInstance, _FineTableAdapter, Nothing, 0, 0) Then
                    If btnBeginCollection.Checked = False Then
                        btnBeginCollection.Checked = True
                    End If
                    btnBeginCollection_Activate(Nothing, Nothing)
                End If
            ElseIf tabCtrlSurfaceFuelsMetric.SelectedTab.Name = CWD.Name Then
                If CsvImportExport.ImportCsv(_1000HrMethodRow.Method_GUID, My.Application.CurrentPELTALINDataInstance, _1000HrTableAdapter, Nothing, 0, 0) Then
                    If btnBeginCollection.Checked = False Then
                        btnBeginCollection.Checked = True
                    End If
                    btnBeginCollection_Activate(Nothing, Nothing)
                End If
            ElseIf tabCtrlSurfaceFuelsMetric.SelectedTab.Name = DuffLitt.Name Then
                If CsvImportExport.ImportCsv(_DuffLittMethodRow.Method_GUID, My.Application.CurrentPELTALINDataInstance, _DuffLittTableAdapter, Nothing, 0, 0) Then
                    If btnBeginCollection.Checked = False Then
                        btnBeginCollection.Checked = True
                    End If
                    btnBeginCollection_Activate(Nothing, Nothing)
                End If
            End If
        Catch ex As Exception
            ExceptionHandling.LogExceptionInHandler(ex, False)
        End Try
    End Sub

    ''' <summary>
    ''' Saves first and returns if the save fails, then exports only the method on the visible tab.
    ''' A selected tab that matches none of the three names exports nothing.
    ''' </summary>
    Private Sub mnbCsvExport_Activate(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnbCsvExport.Activate

        Try
            ' Save the data before attempting to export the data.
            If Not Save_Changes() Then Return

            If tabCtrlSurfaceFuelsMetric.SelectedTab.Name = FWD.Name Then
                CsvImportExport.ExportCsv(My.Application.gbl_RegistrationUnitGUID, _FineMethodRow.Method_GUID, My.Application.CurrentPELTALINDataInstance, _
                          _FineTableAdapter, My.Application.gbl_UserAccessLevel, Nothing, Nothing, False, 0)
            ElseIf tabCtrlSurfaceFuelsMetric.SelectedTab.Name = CWD.Name Then
                CsvImportExport.ExportCsv(My.Application.gbl_RegistrationUnitGUID, _1000HrMethodRow.Method_GUID, My.Application.CurrentPELTALINDataInstance, _
                          _1000HrTableAdapter, My.Application.gbl_UserAccessLevel, Nothing, Nothing, False, 0)
            ElseIf tabCtrlSurfaceFuelsMetric.SelectedTab.Name = DuffLitt.Name Then
                CsvImportExport.ExportCsv(My.Application.gbl_RegistrationUnitGUID, _DuffLittMethodRow.Method_GUID, My.Application.CurrentPELTALINDataInstance, _
                          _DuffLittTableAdapter, My.Application.gbl_UserAccessLevel, Nothing, Nothing, False, 0)
            End If
        Catch ex As Exception
            ExceptionHandling.LogExceptionInHandler(ex, False)
        End Try

    End Sub
#End Region

End Class
End Namespace
