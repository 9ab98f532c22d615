' Edits three fuel-sampling methods for one sample event on a single screen, one table adapter per
' method, each with a method attribute table and a sample attribute table. Load fills the screen
' in a fixed order: it looks up the protocol and method rows, creates an adapter per method, binds
' a BindingSource to each sample table, builds attribute boxes and method grids, registers the six
' tables with the base, and then shows errors. The one Visited checkbox is shared by all three
' sample tables. It reads whichever source raised an event last and writes the same value into all
' three current rows on validation. The hidden btnBeginCollection's Checked state records whether
' collection has started, and BeginCollection adds a blank sample row to each empty table.
' Save_Changes checks for errors, forces Visited on single sample rows, and then writes all three
' adapters with one shared timestamp.
Imports System.ComponentModel
Imports System.Windows.Forms
Imports System.Linq

Imports PELTALIN.DataAccessModule.PELTALINDataAccess.PELTALINDataSet
Imports PELTALIN.DataAccessModule.ProtocolManagerDataAccess.PMDataSet
Imports PELTALIN.DataAccessModule.PELTALINDataAccess
Imports PELTALIN.ClassLibrary.WinControls
Imports PELTALIN.ClassLibrary.WinControls.MethodEntryControls
Imports PELTALIN.DataCapture.FuelConstants
Imports PELTALIN.ErrorModule

Namespace WinControls.DataEntry
''' <summary>
''' Builds on AbstractBuilderControl. The base receives an empty DataSet when constructed, and the
''' six adapter tables are handed to it only through AddDataTable at the end of Load. Saving,
''' cancelling, save points and change detection all go through base members.
''' </summary>
Public Class DataEntry_SurfaceFuelsMetricProtocolEntryControl
    Inherits AbstractBuilderControl

#Region " Class Variables"
    ''' <summary>
    ''' The sample event being edited, taken from the constructor. Load passes it to each
    ''' GetDataTableTableAdapter call, so all three adapters load and save rows for this one event.
    ''' </summary>
    Private _SampleEventRow As SampleEventRow
    ''' <summary>
    ''' Found by a fixed key in Load. CurrentEditRow returns it, and its Protocol_Name is the
    ''' caption of both error message boxes in Save_Changes.
    ''' </summary>
    Private _ProtocolRow As ProtocolRow
    ''' <summary>
    ''' Each adapter field pairs with the MethodRow field after it. The adapter is created in Load
    ''' from that method row and supplies the MethodAttributeDataTable and SampleAttributeDataTable
    ''' this control edits.
    ''' </summary>
    Private _FineTableAdapter As DataTableTableAdapter
    Private _FineMethodRow As MethodRow
    ''' <summary>
    ''' Second adapter and method pair; its sample table feeds _1000HrSampleBindingSource and the
    ''' attribute boxes docked in pnlCWDNumTran and pnlCWDTranLen.
    ''' </summary>
    Private _1000HrTableAdapter As DataTableTableAdapter
    Private _1000HrMethodRow As MethodRow
    ''' <summary>
    ''' Third adapter and method pair; its sample table feeds _DuffLittSampleBindingSource and the
    ''' boxes in the two pnlDuffLittSampAttr panels.
    ''' </summary>
    Private _DuffLittTableAdapter As DataTableTableAdapter
    Private _DuffLittMethodRow As MethodRow

    Private _Connection As SqlClient.SqlConnection

#End Region

    ''' <summary>
    ''' Only stores the event row and connection, wires the cancel handler and adjusts toolbar
    ''' fonts. Everything that reads the application's current data instance waits for the Load
    ''' handler.
    ''' </summary>
    Public Sub New(ByVal SampleElementRow As SampleEventRow, ByVal connection As SqlClient.SqlConnection)
        ' The base gets a new, empty DataSet; the tables it later tracks come from AddDataTable in
        ' Load, not from this set.
        MyBase.New(New DataSet)

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' A failure here is logged through LogExceptionInFormNew, and construction still finishes
        ' with whatever steps ran before the exception.
        Try
            _SampleEventRow = SampleElementRow

            _Connection = connection

            ' OnCancelChanges runs whenever the base raises CancelChanges. It clears the
            ' collection toggle when the cancel leaves all three sample tables empty.
            AddHandler Me.CancelChanges, AddressOf OnCancelChanges

            ' The button is hidden but still used as a flag: Load, BeginCollection,
            ' OnCancelChanges and btnClearMethod_Activate all read or set its Checked state.
            btnBeginCollection.Visible = False

            ' Toolbar buttons get an 8.25 point bold generic sans-serif font; the final Byte
            ' argument is the GDI character set passed to the Font constructor.
            mnbSave.Font = New System.Drawing.Font(System.Drawing.FontFamily.GenericSansSerif, 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
            mnbCancel.Font = New System.Drawing.Font(System.Drawing.FontFamily.GenericSansSerif, 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
            mnbDelete.Font = New System.Drawing.Font(System.Drawing.FontFamily.GenericSansSerif, 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
            btnClearMethod.Font = New System.Drawing.Font(System.Drawing.FontFamily.GenericSansSerif, 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
            mnbFuelConstants.Font = New System.Drawing.Font(System.Drawing.FontFamily.GenericSansSerif, 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
            mnbFuelConstantsFWD_Edit.Font = New System.Drawing.Font(System.Drawing.FontFamily.GenericSansSerif, 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
            mnbFuelContstantsCWD_Edit.Font = New System.Drawing.Font(System.Drawing.FontFamily.GenericSansSerif, 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
            mnbFuelConstantsDL_Edit.Font = New System.Drawing.Font(System.Drawing.FontFamily.GenericSansSerif, 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))

            ' The four separator labels use an 11 point regular font from the same generic family.
            lblMainToolBarSeparator1.Font = New System.Drawing.Font(System.Drawing.FontFamily.GenericSansSerif, 11.0!)
            lblMainToolBarSeparator2.Font = New System.Drawing.Font(System.Drawing.FontFamily.GenericSansSerif, 11.0!)
            lblMainToolBarSeparator3.Font = New System.Drawing.Font(System.Drawing.FontFamily.GenericSansSerif, 11.0!)
            lblMainToolBarSeparator4.Font = New System.Drawing.Font(System.Drawing.FontFamily.GenericSansSerif, 11.0!)

        Catch ex As Exception
            ExceptionHandling.LogExceptionInFormNew(ex, False)
        End Try
    End Sub

    ''' <summary>
    ''' The order of steps matters. Method rows must exist before adapters are requested, adapters
    ''' before their binding sources, and binding sources before the attribute boxes bound to them.
    ''' Tables are registered with the base only after all controls are built.
    ''' </summary>
    Private Sub DataEntry_SingleMethodEntryControl_Load(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Load
        Try
            ' Fixed keys select one protocol row and three method rows from the protocol data set;
            ' a typed FindBy lookup yields Nothing when no row has the key.
            _ProtocolRow = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.Protocol.FindByProtocol_GUID(New Guid("95745AED-3E79-47C7-99C4-E184246AEAD9"))
            _FineMethodRow = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.Method.FindByMethod_GUID(New Guid("6A2DC41B-EE7E-4200-A0F2-EA129A990077"))
            _1000HrMethodRow = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.Method.FindByMethod_GUID(New Guid("12B58320-9DFF-4FD3-8308-199140AD4065"))
            _DuffLittMethodRow = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.Method.FindByMethod_GUID(New Guid("405C9C09-EE1B-442B-8879-06DFCE908894"))

            ' Each adapter is built from the protocol data, its method row, this sample event and
            ' the data instance. All three BeginCollection events go to one shared handler, which
            ' receives the raising table as its argument.
            _FineTableAdapter = My.Application.CurrentPELTALINDataInstance.DataTableFactory.GetDataTableTableAdapter(My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance, _FineMethodRow, _SampleEventRow, My.Application.CurrentPELTALINDataInstance)
            AddHandler _FineTableAdapter.BeginCollection, AddressOf _DataTableTableAdapter_BeginCollection
            _1000HrTableAdapter = My.Application.CurrentPELTALINDataInstance.DataTableFactory.GetDataTableTableAdapter(My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance, _1000HrMethodRow, _SampleEventRow, My.Application.CurrentPELTALINDataInstance)
            AddHandler _1000HrTableAdapter.BeginCollection, AddressOf _DataTableTableAdapter_BeginCollection
            _DuffLittTableAdapter = My.Application.CurrentPELTALINDataInstance.DataTableFactory.GetDataTableTableAdapter(My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance, _DuffLittMethodRow, _SampleEventRow, My.Application.CurrentPELTALINDataInstance)
            AddHandler _DuffLittTableAdapter.BeginCollection, AddressOf _DataTableTableAdapter_BeginCollection

            'FINE SAMPLE
            _FineSampleBindingSource = New System.Windows.Forms.BindingSource
            ' BindingComplete reports binding errors for every control bound to this source onto
            ' the ErrorProvider.
            AddHandler _FineSampleBindingSource.BindingComplete, AddressOf BindingSource_BindingComplete
            ' An empty DataMember binds the source to the sample table itself. Current and the For
            ' Each loops in ShowErrors therefore see that table's rows through its default view.
            _FineSampleBindingSource.DataSource = _FineTableAdapter.SampleAttributeDataTable
            _FineSampleBindingSource.DataMember = ""
            '1000hr SAMPLE
            _1000HrSampleBindingSource = New System.Windows.Forms.BindingSource
            AddHandler _1000HrSampleBindingSource.BindingComplete, AddressOf BindingSource_BindingComplete
            _1000HrSampleBindingSource.DataSource = _1000HrTableAdapter.SampleAttributeDataTable
            _1000HrSampleBindingSource.DataMember = ""
            'Duff and Litter SAMPLE
            _DuffLittSampleBindingSource = New System.Windows.Forms.BindingSource
            AddHandler _DuffLittSampleBindingSource.BindingComplete, AddressOf BindingSource_BindingComplete
            _DuffLittSampleBindingSource.DataSource = _DuffLittTableAdapter.SampleAttributeDataTable
            _DuffLittSampleBindingSource.DataMember = ""


            ' If any of the three sample tables already holds rows, the event is treated as
            ' already collected. For example, a saved Fine row alone is enough to check the
            ' toggle.
            If _FineTableAdapter.SampleAttributeDataTable.Rows.Count > 0 _
             Or _1000HrTableAdapter.SampleAttributeDataTable.Rows.Count > 0 _
             Or _DuffLittTableAdapter.SampleAttributeDataTable.Rows.Count > 0 Then
                ' Checking the toggle here means later BeginCollection events from the adapters
                ' are ignored until OnCancelChanges or the clear button unchecks it.
                btnBeginCollection.Checked = True
            End If

            ' Reused for every sample attribute box below; each box is created, docked, added to
            ' its panel and brought to front before the variable is reassigned.
            Dim sampleAttControl As Control

            'Fine Woody debris attributes

            sampleAttControl = DataEntryControl.GetAttributeBox( _
                                My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.SampleAttribute.FindBySampleAtt_GUID(New Guid("5FC5F599-04C4-4AAD-9B41-DA57F9189FEA")), _
                                My.Application.CurrentPELTALINDataInstance, _
                                MethodDataEntryLauncher.AttributeType.SampleAttributes, _
                                _FineSampleBindingSource, _
                                My.Application.gbl_RegistrationUnitGUID())
            ' Docking every box Top and then calling BringToFront stacks the boxes in the order
            ' they are created. A top-docked control at the front of the z-order is laid out last,
            ' so each new box lands below the earlier ones: the first box created ends up at the
            ' top, the second beneath it, and so on.
            sampleAttControl.Dock = DockStyle.Top

            ' Five Fine boxes go into pnlFWD_SampleAttr. All of them bind to
            ' _FineSampleBindingSource, so they edit the current row of the Fine adapter's sample
            ' table.
            pnlFWD_SampleAttr.Controls.Add(sampleAttControl)
            sampleAttControl.BringToFront()

            sampleAttControl = DataEntryControl.GetAttributeBox( _
                               My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.SampleAttribute.FindBySampleAtt_GUID(New Guid("E57AD8A9-5A70-4D9E-AD85-1A478037334D")), _
                               My.Application.CurrentPELTALINDataInstance, _
                               MethodDataEntryLauncher.AttributeType.SampleAttributes, _
                               _FineSampleBindingSource, _
                               My.Application.gbl_RegistrationUnitGUID())
            sampleAttControl.Dock = DockStyle.Top

            pnlFWD_SampleAttr.Controls.Add(sampleAttControl)
            sampleAttControl.BringToFront()

            sampleAttControl = DataEntryControl.GetAttributeBox( _
                               My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.SampleAttribute.FindBySampleAtt_GUID(New Guid("C21FE25D-9F2B-4DEA-94BD-1D9BD6753DA3")), _
                               My.Application.CurrentPELTALINDataInstance, _
                               MethodDataEntryLauncher.AttributeType.SampleAttributes, _
                               _FineSampleBindingSource, _
                               My.Application.gbl_RegistrationUnitGUID())
            sampleAttControl.Dock = DockStyle.Top

            pnlFWD_SampleAttr.Controls.Add(sampleAttControl)
            sampleAttControl.BringToFront()

            sampleAttControl = DataEntryControl.GetAttributeBox( _
                                  My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.SampleAttribute.FindBySampleAtt_GUID(New Guid("8B1540F8-F5DC-4932-B755-0AC0EE0CD0D6")), _
                                  My.Application.CurrentPELTALINDataInstance, _
                                  MethodDataEntryLauncher.AttributeType.SampleAttributes, _
                                  _FineSampleBindingSource, _
                                  My.Application.gbl_RegistrationUnitGUID())
            sampleAttControl.Dock = DockStyle.Top

            pnlFWD_SampleAttr.Controls.Add(sampleAttControl)
            sampleAttControl.BringToFront()

            sampleAttControl = DataEntryControl.GetAttributeBox( _
                                 My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.SampleAttribute.FindBySampleAtt_GUID(New Guid("637226cd-e634-421c-b88d-30c0e7395809")), _
                                 My.Application.CurrentPELTALINDataInstance, _
                                 MethodDataEntryLauncher.AttributeType.SampleAttributes, _
                                 _FineSampleBindingSource, _
                                 My.Application.gbl_RegistrationUnitGUID())
            sampleAttControl.Dock = DockStyle.Top

            pnlFWD_SampleAttr.Controls.Add(sampleAttControl)
            sampleAttControl.BringToFront()

            sampleAttControl = DataEntryControl.GetAttributeBox( _
                                My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.SampleAttribute.FindBySampleAtt_GUID(New Guid("e1115dbc-3bc4-4839-af68-3d5a92f1f03a")), _
                                My.Application.CurrentPELTALINDataInstance, _
                                MethodDataEntryLauncher.AttributeType.SampleAttributes, _
                                _FineSampleBindingSource, _
                                My.Application.gbl_RegistrationUnitGUID())
            sampleAttControl.Dock = DockStyle.Top

            ' The next five Fine boxes go into a second panel, pnlFWD_SampleAttr1, in the same
            ' top-to-bottom order and on the same binding source.
            pnlFWD_SampleAttr1.Controls.Add(sampleAttControl)
            sampleAttControl.BringToFront()

            sampleAttControl = DataEntryControl.GetAttributeBox( _
                               My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.SampleAttribute.FindBySampleAtt_GUID(New Guid("539e9659-8f9e-44a6-9dc5-6885ca336503")), _
                               My.Application.CurrentPELTALINDataInstance, _
                               MethodDataEntryLauncher.AttributeType.SampleAttributes, _
                               _FineSampleBindingSource, _
                               My.Application.gbl_RegistrationUnitGUID())
            sampleAttControl.Dock = DockStyle.Top

            pnlFWD_SampleAttr1.Controls.Add(sampleAttControl)
            sampleAttControl.BringToFront()

            sampleAttControl = DataEntryControl.GetAttributeBox( _
                               My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.SampleAttribute.FindBySampleAtt_GUID(New Guid("cac9d5c8-fc9e-49d6-9ef8-f4c33c9dde90")), _
                               My.Application.CurrentPELTALINDataInstance, _
                               MethodDataEntryLauncher.AttributeType.SampleAttributes, _
                               _FineSampleBindingSource, _
                               My.Application.gbl_RegistrationUnitGUID())
            sampleAttControl.Dock = DockStyle.Top

            pnlFWD_SampleAttr1.Controls.Add(sampleAttControl)
            sampleAttControl.BringToFront()

            sampleAttControl = DataEntryControl.GetAttributeBox( _
                               My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.SampleAttribute.FindBySampleAtt_GUID(New Guid("ac2a1194-98df-44ab-ad12-442a3f7293c9")), _
                               My.Application.CurrentPELTALINDataInstance, _
                               MethodDataEntryLauncher.AttributeType.SampleAttributes, _
                               _FineSampleBindingSource, _
                               My.Application.gbl_RegistrationUnitGUID())
            sampleAttControl.Dock = DockStyle.Top

            pnlFWD_SampleAttr1.Controls.Add(sampleAttControl)
            sampleAttControl.BringToFront()

            sampleAttControl = DataEntryControl.GetAttributeBox( _
                              My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.SampleAttribute.FindBySampleAtt_GUID(New Guid("3b6fea91-d63a-4738-95a9-d81a7e8e5ca7")), _
                              My.Application.CurrentPELTALINDataInstance, _
                              MethodDataEntryLauncher.AttributeType.SampleAttributes, _
                              _FineSampleBindingSource, _
                              My.Application.gbl_RegistrationUnitGUID())
            sampleAttControl.Dock = DockStyle.Top

            pnlFWD_SampleAttr1.Controls.Add(sampleAttControl)
            sampleAttControl.BringToFront()

            'CWD sample attributes
            sampleAttControl = DataEntryControl.GetAttributeBox( _
                               My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.SampleAttribute.FindBySampleAtt_GUID(New Guid("3CB72265-E9FF-448B-8B64-F723B51EA2B3")), _
                               My.Application.CurrentPELTALINDataInstance, _
                               MethodDataEntryLauncher.AttributeType.SampleAttributes, _
                               _1000HrSampleBindingSource, _
                               My.Application.gbl_RegistrationUnitGUID())
            sampleAttControl.Dock = DockStyle.Top

            ' These boxes bind to _1000HrSampleBindingSource, so their values land in the 1000Hr
            ' adapter's sample table. Four go into pnlCWDNumTran, then four into pnlCWDTranLen.
            pnlCWDNumTran.Controls.Add(sampleAttControl)
            sampleAttControl.BringToFront()

            sampleAttControl = DataEntryControl.GetAttributeBox( _
                                My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.SampleAttribute.FindBySampleAtt_GUID(New Guid("0BD7659C-84F0-4F54-AD07-388446507041")), _
                                My.Application.CurrentPELTALINDataInstance, _
                                MethodDataEntryLauncher.AttributeType.SampleAttributes, _
                                _1000HrSampleBindingSource, _
                                My.Application.gbl_RegistrationUnitGUID())
            sampleAttControl.Dock = DockStyle.Top

            pnlCWDNumTran.Controls.Add(sampleAttControl)
            sampleAttControl.BringToFront()

            sampleAttControl = DataEntryControl.GetAttributeBox( _
                               My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.SampleAttribute.FindBySampleAtt_GUID(New Guid("6af61d31-f299-4e53-95a8-9f647bf4dca2")), _
                               My.Application.CurrentPELTALINDataInstance, _
                               MethodDataEntryLauncher.AttributeType.SampleAttributes, _
                               _1000HrSampleBindingSource, _
                               My.Application.gbl_RegistrationUnitGUID())
            sampleAttControl.Dock = DockStyle.Top

            pnlCWDNumTran.Controls.Add(sampleAttControl)
            sampleAttControl.BringToFront()

            sampleAttControl = DataEntryControl.GetAttributeBox( _
                               My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.SampleAttribute.FindBySampleAtt_GUID(New Guid("6558a979-665e-4cdb-88f7-3c80bbc76931")), _
                               My.Application.CurrentPELTALINDataInstance, _
                               MethodDataEntryLauncher.AttributeType.SampleAttributes, _
                               _1000HrSampleBindingSource, _
                               My.Application.gbl_RegistrationUnitGUID())
            sampleAttControl.Dock = DockStyle.Top

            pnlCWDNumTran.Controls.Add(sampleAttControl)
            sampleAttControl.BringToFront()

            sampleAttControl = DataEntryControl.GetAttributeBox( _
                               My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.SampleAttribute.FindBySampleAtt_GUID(New Guid("0cb64811-8a07-4c69-8472-4e37ee92ea6d")), _
                               My.Application.CurrentPELTALINDataInstance, _
                               MethodDataEntryLauncher.AttributeType.SampleAttributes, _
                               _1000HrSampleBindingSource, _
                               My.Application.gbl_RegistrationUnitGUID())
            sampleAttControl.Dock = DockStyle.Top

            ' From here the remaining four 1000Hr boxes fill pnlCWDTranLen.
            pnlCWDTranLen.Controls.Add(sampleAttControl)
            sampleAttControl.BringToFront()

            sampleAttControl = DataEntryControl.GetAttributeBox( _
                               My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.SampleAttribute.FindBySampleAtt_GUID(New Guid("f40ffbb6-b35d-4937-ae8a-6b1193abd033")), _
                               My.Application.CurrentPELTALINDataInstance, _
                               MethodDataEntryLauncher.AttributeType.SampleAttributes, _
                               _1000HrSampleBindingSource, _
                               My.Application.gbl_RegistrationUnitGUID())
            sampleAttControl.Dock = DockStyle.Top

            pnlCWDTranLen.Controls.Add(sampleAttControl)
            sampleAttControl.BringToFront()

            sampleAttControl = DataEntryControl.GetAttributeBox( _
                  My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.SampleAttribute.FindBySampleAtt_GUID(New Guid("237be503-ccb3-4c42-bb3b-237758fd8442")), _
                  My.Application.CurrentPELTALINDataInstance, _
                  MethodDataEntryLauncher.AttributeType.SampleAttributes, _
                  _1000HrSampleBindingSource, _
                  My.Application.gbl_RegistrationUnitGUID())
            sampleAttControl.Dock = DockStyle.Top

            pnlCWDTranLen.Controls.Add(sampleAttControl)
            sampleAttControl.BringToFront()

            sampleAttControl = DataEntryControl.GetAttributeBox( _
                  My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.SampleAttribute.FindBySampleAtt_GUID(New Guid("024b3f9e-2769-42d2-bbad-6266c6b9d2c4")), _
                  My.Application.CurrentPELTALINDataInstance, _
                  MethodDataEntryLauncher.AttributeType.SampleAttributes, _
                  _1000HrSampleBindingSource, _
                  My.Application.gbl_RegistrationUnitGUID())
            sampleAttControl.Dock = DockStyle.Top

            pnlCWDTranLen.Controls.Add(sampleAttControl)
            sampleAttControl.BringToFront()

            'Duff and litter sample attributes
            sampleAttControl = DataEntryControl.GetAttributeBox( _
                                My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.SampleAttribute.FindBySampleAtt_GUID(New Guid("DAD41DA9-7C53-48DB-99FF-7E87EB4543F0")), _
                                My.Application.CurrentPELTALINDataInstance, _
                                MethodDataEntryLauncher.AttributeType.SampleAttributes, _
                                _DuffLittSampleBindingSource, _
                                My.Application.gbl_RegistrationUnitGUID())
            sampleAttControl.Dock = DockStyle.Top

            ' Duff and litter boxes bind to _DuffLittSampleBindingSource: three go into
            ' pnlDuffLittSampAttr, then four into pnlDuffLittSampAttr1.
            pnlDuffLittSampAttr.Controls.Add(sampleAttControl)
            sampleAttControl.BringToFront()

            sampleAttControl = DataEntryControl.GetAttributeBox( _
                               My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.SampleAttribute.FindBySampleAtt_GUID(New Guid("4805e9a9-e334-4634-8359-7ced0d043bba")), _
                               My.Application.CurrentPELTALINDataInstance, _
                               MethodDataEntryLauncher.AttributeType.SampleAttributes, _
                               _DuffLittSampleBindingSource, _
                               My.Application.gbl_RegistrationUnitGUID())
            sampleAttControl.Dock = DockStyle.Top

            pnlDuffLittSampAttr.Controls.Add(sampleAttControl)
            sampleAttControl.BringToFront()

            sampleAttControl = DataEntryControl.GetAttributeBox( _
                               My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.SampleAttribute.FindBySampleAtt_GUID(New Guid("a2b99398-b825-4cc2-a3ae-95768ac490c5")), _
                               My.Application.CurrentPELTALINDataInstance, _
                               MethodDataEntryLauncher.AttributeType.SampleAttributes, _
                               _DuffLittSampleBindingSource, _
                               My.Application.gbl_RegistrationUnitGUID())
            sampleAttControl.Dock = DockStyle.Top

            pnlDuffLittSampAttr.Controls.Add(sampleAttControl)
            sampleAttControl.BringToFront()

            sampleAttControl = DataEntryControl.GetAttributeBox( _
                               My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.SampleAttribute.FindBySampleAtt_GUID(New Guid("6e88834f-27e9-4ee7-8ccf-5cd76518afcf")), _
                               My.Application.CurrentPELTALINDataInstance, _
                               MethodDataEntryLauncher.AttributeType.SampleAttributes, _
                               _DuffLittSampleBindingSource, _
                               My.Application.gbl_RegistrationUnitGUID())
            sampleAttControl.Dock = DockStyle.Top

            ' Remaining DuffLitt boxes go into the second panel in creation order.
            pnlDuffLittSampAttr1.Controls.Add(sampleAttControl)
            sampleAttControl.BringToFront()

            sampleAttControl = DataEntryControl.GetAttributeBox( _
                              My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.SampleAttribute.FindBySampleAtt_GUID(New Guid("c8ecc12b-093b-4439-95f1-88cd1dda036a")), _
                              My.Application.CurrentPELTALINDataInstance, _
                              MethodDataEntryLauncher.AttributeType.SampleAttributes, _
                              _DuffLittSampleBindingSource, _
                              My.Application.gbl_RegistrationUnitGUID())
            sampleAttControl.Dock = DockStyle.Top

            pnlDuffLittSampAttr1.Controls.Add(sampleAttControl)
            sampleAttControl.BringToFront()

            sampleAttControl = DataEntryControl.GetAttributeBox( _
                             My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.SampleAttribute.FindBySampleAtt_GUID(New Guid("fb77257a-c821-4d90-b2a4-d75fc22d826b")), _
                             My.Application.CurrentPELTALINDataInstance, _
                             MethodDataEntryLauncher.AttributeType.SampleAttributes, _
                             _DuffLittSampleBindingSource, _
                             My.Application.gbl_RegistrationUnitGUID())
            sampleAttControl.Dock = DockStyle.Top

            pnlDuffLittSampAttr1.Controls.Add(sampleAttControl)
            sampleAttControl.BringToFront()

            sampleAttControl = DataEntryControl.GetAttributeBox( _
                           My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.SampleAttribute.FindBySampleAtt_GUID(New Guid("2b72e3bf-924e-44ae-ad1f-3c037eacecb4")), _
                           My.Application.CurrentPELTALINDataInstance, _
                           MethodDataEntryLauncher.AttributeType.SampleAttributes, _
                           _DuffLittSampleBindingSource, _
                           My.Application.gbl_RegistrationUnitGUID())
            sampleAttControl.Dock = DockStyle.Top

            pnlDuffLittSampAttr1.Controls.Add(sampleAttControl)
            sampleAttControl.BringToFront()

            'Fine Woody debris method attributes
            Dim methodAttControl As Control = _
                MethodDataEntryLauncher.GetMethodAttributeDataEntryControl(_FineMethodRow.Method_GUID, _
                                                                                                My.Application.CurrentPELTALINDataInstance, _
                                                                                                _FineTableAdapter, _
                                                                                                My.Application.gbl_RegistrationUnitGUID, _
                                                                                                True, _
                                                                                                My.Application.gbl_UserAccessLevel)
            ' The method grid control fills its panel. Its fuel constant column is swapped for a
            ' combo column before the control is added to pnlFine.
            methodAttControl.Dock = DockStyle.Fill
            ModifySurfaceFuelsFine(methodAttControl)
            pnlFine.Controls.Add(methodAttControl)

            methodAttControl = _
                MethodDataEntryLauncher.GetMethodAttributeDataEntryControl(_1000HrMethodRow.Method_GUID, _
                                                                                                My.Application.CurrentPELTALINDataInstance, _
                                                                                                _1000HrTableAdapter, _
                                                                                                My.Application.gbl_RegistrationUnitGUID, _
                                                                                                True, _
                                                                                                My.Application.gbl_UserAccessLevel)
            methodAttControl.Dock = DockStyle.Fill
            ' Same swap for the 1000Hr grid, keyed on the CWDFuConSt column name.
            ModifySurfaceFuelsCWD(methodAttControl)
            pnl1000Hr.Controls.Add(methodAttControl)

            methodAttControl = _
                MethodDataEntryLauncher.GetMethodAttributeDataEntryControl(_DuffLittMethodRow.Method_GUID, _
                                                                                                My.Application.CurrentPELTALINDataInstance, _
                                                                                                _DuffLittTableAdapter, _
                                                                                                My.Application.gbl_RegistrationUnitGUID, _
                                                                                                True, _
                                                                                                My.Application.gbl_UserAccessLevel)
            methodAttControl.Dock = DockStyle.Fill

            ' Here the control is added to pnlDuffLitt before its column swap.
            ' ModifySurfaceFuelsDL searches only the control's own children, so either order finds
            ' the same grid.
            pnlDuffLitt.Controls.Add(methodAttControl)
            ModifySurfaceFuelsDL(methodAttControl)

            ' The six tables are registered with the base only after every control is bound.
            ' HasChanges, Cancel_Changes and save points in the base work on what is registered
            ' here.
            AddDataTable(_FineTableAdapter.MethodAttributeDataTable)
            AddDataTable(_FineTableAdapter.SampleAttributeDataTable)
            AddDataTable(_1000HrTableAdapter.MethodAttributeDataTable)
            AddDataTable(_1000HrTableAdapter.SampleAttributeDataTable)
            AddDataTable(_DuffLittTableAdapter.MethodAttributeDataTable)
            AddDataTable(_DuffLittTableAdapter.SampleAttributeDataTable)
            ' Shows any Visited column errors already present in the loaded rows as soon as the
            ' screen opens.
            ShowErrors()

        Catch ex As Exception
            ' One failing step stops the rest of Load, so later controls and the AddDataTable
            ' calls after it are skipped; the exception is only logged.
            ExceptionHandling.LogExceptionInFormLoad(ex, False)
        End Try
    End Sub

    ''' <summary>
    ''' Shared by all three sample binding sources. After a successful binding ErrorText is empty,
    ''' and setting an empty error clears the icon, so each completed binding both sets and clears
    ''' its own control's error.
    ''' </summary>
    Private Sub BindingSource_BindingComplete(ByVal sender As Object, ByVal e As BindingCompleteEventArgs)
        Try
            ErrorProvider.SetError(e.Binding.Control, e.ErrorText)
        Catch ex As Exception
            ExceptionHandling.LogExceptionInHandler(ex, False)
        End Try
    End Sub

#Region " Fine Woody Debris Event Handlers"
    ''' <summary>
    ''' Mirrors the current Fine row's Visited value into the shared checkbox: DBNull becomes
    ''' Indeterminate and anything else is read as Boolean. All three sources write to the same
    ''' checkbox, so whichever source raises last decides what it shows. For example, Fine True
    ''' followed by a DuffLitt change with DBNull leaves the box at Null.
    ''' </summary>
    Private Sub _FinesampleBindingSource_ListChanged(ByVal sender As Object, ByVal e As System.ComponentModel.ListChangedEventArgs) _
        Handles _FineSampleBindingSource.ListChanged
        ' Current is Nothing when the source has no rows, so the TypeOf test also skips empty
        ' tables and the checkbox keeps its previous state.
        If TypeOf _FineSampleBindingSource.Current Is DataRowView Then
            If IsDBNull(CType(_FineSampleBindingSource.Current, DataRowView)("Visited")) Then
                chkVisited.CheckState = CheckState.Indeterminate
            Else
                ' Assigning Checked raises chkVisited_CheckStateChanged, which updates the
                ' Yes/No/Null label and calls EndEdit on all three sources.
                chkVisited.Checked = CType(CType(_FineSampleBindingSource.Current, DataRowView)("Visited"), Boolean)
            End If
        End If
    End Sub

    ''' <summary>
    ''' CurrentItemChanged fires on a change of position or of a value in the current row, so the
    ''' checkbox follows edits as well as navigation.
    ''' </summary>
    Private Sub _FinesampleBindingSource_CurrentChanged(ByVal sender As Object, ByVal e As System.EventArgs) _
        Handles _FineSampleBindingSource.CurrentItemChanged
        If TypeOf _FineSampleBindingSource.Current Is DataRowView Then
            If IsDBNull(CType(_FineSampleBindingSource.Current, DataRowView)("Visited")) Then
                chkVisited.CheckState = CheckState.Indeterminate
            Else

                chkVisited.Checked = CType(CType(_FineSampleBindingSource.Current, DataRowView)("Visited"), Boolean)
            End If
        End If
    End Sub
#End Region

#Region " One Hr Woody Debris Event Handlers"

    ''' <summary>
    ''' Same mirroring for the 1000Hr sample source; it competes with the other two sources for the
    ''' one checkbox.
    ''' </summary>
    Private Sub _1000HrSampleBindingSource_ListChanged(ByVal sender As Object, ByVal e As System.ComponentModel.ListChangedEventArgs) _
        Handles _1000HrSampleBindingSource.ListChanged
        If TypeOf _1000HrSampleBindingSource.Current Is DataRowView Then
            If IsDBNull(CType(_1000HrSampleBindingSource.Current, DataRowView)("Visited")) Then
                chkVisited.CheckState = CheckState.Indeterminate
            Else
                chkVisited.Checked = CType(CType(_1000HrSampleBindingSource.Current, DataRowView)("Visited"), Boolean)
            End If
        End If
    End Sub
    ''' <summary>
    ''' Same logic on current item changes of the 1000Hr source.
    ''' </summary>
    Private Sub _1000HrSampleBindingSource_CurrentChanged(ByVal sender As Object, ByVal e As System.EventArgs) _
        Handles _1000HrSampleBindingSource.CurrentItemChanged
        If TypeOf _1000HrSampleBindingSource.Current Is DataRowView Then
            If IsDBNull(CType(_1000HrSampleBindingSource.Current, DataRowView)("Visited")) Then
                chkVisited.CheckState = CheckState.Indeterminate
            Else
                chkVisited.Checked = CType(CType(_1000HrSampleBindingSource.Current, DataRowView)("Visited"), Boolean)
            End If
        End If
    End Sub

#End Region

#Region " Duff and Litter Event Handlers"
    ''' <summary>
    ''' Same mirroring for the DuffLitt sample source.
    ''' </summary>
    Private Sub _DuffLittSampleBindingSource_ListChanged(ByVal sender As Object, ByVal e As System.ComponentModel.ListChangedEventArgs) _
        Handles _DuffLittSampleBindingSource.ListChanged
        If TypeOf _DuffLittSampleBindingSource.Current Is DataRowView Then
            If IsDBNull(CType(_DuffLittSampleBindingSource.Current, DataRowView)("Visited")) Then
                chkVisited.CheckState = CheckState.Indeterminate
            Else
                chkVisited.Checked = CType(CType(_DuffLittSampleBindingSource.Current, DataRowView)("Visited"), Boolean)
            End If
        End If
    End Sub
    ''' <summary>
    ''' Same logic on current item changes of the DuffLitt source.
    ''' </summary>
    Private Sub _DuffLittSampleBindingSource_CurrentChanged(ByVal sender As Object, ByVal e As System.EventArgs) _
        Handles _DuffLittSampleBindingSource.CurrentItemChanged
        If TypeOf _DuffLittSampleBindingSource.Current Is DataRowView Then
            If IsDBNull(CType(_DuffLittSampleBindingSource.Current, DataRowView)("Visited")) Then
                chkVisited.CheckState = CheckState.Indeterminate
            Else
                chkVisited.Checked = CType(CType(_DuffLittSampleBindingSource.Current, DataRowView)("Visited"), Boolean)
            End If
        End If
    End Sub

#End Region

#Region " Menu Events"

    ''' <summary>
    ''' Activating the fuel constants menu button calls Show on that button.
    ''' </summary>
    Private Sub mnbFuelConstants_Activate(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnbFuelConstants.Activate
        Try
            mnbFuelConstants.Show()
        Catch ex As Exception
            ExceptionHandling.LogExceptionInHandler(ex, False)
        End Try
    End Sub

    ''' <summary>
    ''' The wait cursor is restored in Finally whether Save_Changes succeeds, fails or throws.
    ''' </summary>
    Private Sub mnbSave_Activate(ByVal sender As Object, ByVal e As System.EventArgs) _
        Handles mnbSave.Activate
        Dim previousCursor As Windows.Forms.Cursor
        Try
            previousCursor = Windows.Forms.Cursor.Current
            Windows.Forms.Cursor.Current = Windows.Forms.Cursors.WaitCursor
            ' Moving focus to the toolbar makes the control being edited lose focus, so its
            ' Validating and Validated handlers run first. For example, chkVisited_Validating
            ' writes Visited into the rows before Save_Changes reads them.
            tbrDetail.Focus()
            Save_Changes()
        Catch ex As Exception
            ExceptionHandling.LogExceptionInHandler(ex, False)
        Finally
            Windows.Forms.Cursor.Current = previousCursor
        End Try
    End Sub

    Private Sub mnbCancel_Activate(ByVal sender As Object, ByVal e As System.EventArgs) _
        Handles mnbCancel.Activate
        Dim previousCursor As Windows.Forms.Cursor
        Try
            previousCursor = Windows.Forms.Cursor.Current
            Windows.Forms.Cursor.Current = Windows.Forms.Cursors.WaitCursor
            ' The focus move commits the pending edit before the base cancel logic runs; any
            ' CancelChanges event the base raises reaches OnCancelChanges.
            tbrDetail.Focus()
            MyBase.Cancel_Changes()
        Catch ex As Exception
            ExceptionHandling.LogExceptionInHandler(ex, False)
        Finally
            Windows.Forms.Cursor.Current = previousCursor
        End Try
    End Sub

    Private Sub mnbDelete_Activate(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnbDelete.Activate
        Dim previousCursor As Windows.Forms.Cursor
        Try
            previousCursor = Windows.Forms.Cursor.Current
            Windows.Forms.Cursor.Current = Windows.Forms.Cursors.WaitCursor
            ' Delete_Records removes the current row of each of the three method grids; sample
            ' attribute rows are not touched.
            tbrDetail.Focus()
            Delete_Records()
        Catch ex As Exception
            ExceptionHandling.LogExceptionInHandler(ex, False)
        Finally
            Windows.Forms.Cursor.Current = previousCursor
        End Try
    End Sub

    Private Sub mnbFuelConstantsFWD_Edit_Activate(ByVal sender As Object, ByVal e As System.EventArgs) _
        Handles mnbFuelConstantsFWD_Edit.Activate
        Try
            ' Opens the FWD constants editor modally; Using disposes the form once ShowDialog
            ' returns.
            Using frmFuelConstantEdit As New FuelConstants_FWD_Builder
                frmFuelConstantEdit.ShowDialog()
            End Using

        Catch ex As Exception
            ExceptionHandling.LogExceptionInHandler(ex, False)
        End Try
    End Sub

    Private Sub mnbFuelContstantsCWD_Edit_Activate(ByVal sender As Object, ByVal e As System.EventArgs) _
        Handles mnbFuelContstantsCWD_Edit.Activate
        Try
            ' Opens the CWD constants editor modally and disposes it when it closes.
            Using frmFuelConstantEdit As New FuelConstants_CWD_Builder
                frmFuelConstantEdit.ShowDialog()
            End Using
        Catch ex As Exception
            ExceptionHandling.LogExceptionInHandler(ex, False)
        End Try
    End Sub

    Private Sub mnbFuelConstantsDL_Edit_Activate(ByVal sender As Object, ByVal e As System.EventArgs) _
        Handles mnbFuelConstantsDL_Edit.Activate
        Try
            ' Opens the DL constants editor modally and disposes it when it closes.
            Using frmFuelConstantEdit As New FuelConstants_DL_Builder
                frmFuelConstantEdit.ShowDialog()
            End Using
        Catch ex As Exception
            ExceptionHandling.LogExceptionInHandler(ex, False)
        End Try
    End Sub
#End Region

#Region " End Edit Functions"
    ''' <summary>
    ''' Depth first: it recurses into a control's children before checking the child itself, so
    ''' every DataEntryControl at any nesting depth gets EndEdit. For example, in panel, then
    ''' DataEntryControl, then grid, the grid's subtree is walked before the DataEntryControl is
    ''' ended.
    ''' </summary>
    Private Sub EndEdits(ByVal iControl As Control)

        For Each movingControl As Control In iControl.Controls
            EndEdits(movingControl)

            If TypeOf movingControl Is DataEntryControl Then
                EndDataEntryEdits(CType(movingControl, DataEntryControl))
            End If
        Next movingControl
    End Sub

    ''' <summary>
    ''' Nested data entry controls are flushed first, then the three sample binding sources. After
    ''' this, pending values from attribute boxes and grids are in the DataRows that HasErrors and
    ''' HasChanges inspect.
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

    ''' <summary>
    ''' The Try here confines a failure to one control, so EndEdits logs it and carries on with the
    ''' remaining siblings.
    ''' </summary>
    Private Sub EndDataEntryEdits(ByVal DataEntryControl As DataEntryControl)
        Try
            DataEntryControl.EndEdit()
        Catch ex As Exception
            ExceptionHandling.LogExceptionInFunction(ex, False)
        End Try
    End Sub

#End Region

#Region " Collection Event Handlers"

    ''' <summary>
    ''' Activating the button starts collection with no originating table, so no table is excluded
    ''' from seeding.
    ''' </summary>
    Private Sub btnBeginCollection_Activate(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnBeginCollection.Activate
        Try
            BeginCollection(Nothing)
        Catch ex As Exception
            ExceptionHandling.LogExceptionInHandler(ex, False)
        End Try
    End Sub

    ''' <summary>
    ''' Runs only when the toggle is checked. For each sample table that is empty and is not the
    ''' table passed in, it adds one blank row built by NewRow, in the order 1000Hr, DuffLitt, Fine.
    ''' For example, if the DuffLitt adapter raises the event while all three tables are empty,
    ''' 1000Hr and Fine each get one row and DuffLitt gets none here.
    ''' </summary>
    Private Sub BeginCollection(ByVal table As DataTable)
        If btnBeginCollection.Checked Then
            If _1000HrTableAdapter.SampleAttributeDataTable.Rows.Count = 0 AndAlso Not table.Equals(_1000HrTableAdapter.SampleAttributeDataTable) Then
                _1000HrTableAdapter.SampleAttributeDataTable.Rows.Add(_1000HrTableAdapter.SampleAttributeDataTable.NewRow)
            End If

            If _DuffLittTableAdapter.SampleAttributeDataTable.Rows.Count = 0 AndAlso Not table.Equals(_DuffLittTableAdapter.SampleAttributeDataTable) Then
                _DuffLittTableAdapter.SampleAttributeDataTable.Rows.Add(_DuffLittTableAdapter.SampleAttributeDataTable.NewRow)
            End If

            If _FineTableAdapter.SampleAttributeDataTable.Rows.Count = 0 AndAlso Not table.Equals(_FineTableAdapter.SampleAttributeDataTable) Then
                _FineTableAdapter.SampleAttributeDataTable.Rows.Add(_FineTableAdapter.SampleAttributeDataTable.NewRow)
            End If
        End If
    End Sub

    ''' <summary>
    ''' The toggle is set before BeginCollection is called because BeginCollection does nothing
    ''' unless it is checked. While it stays checked, later events from any adapter are ignored, so
    ''' blank rows are seeded at most once per collection.
    ''' </summary>
    Private Sub _DataTableTableAdapter_BeginCollection( _
            ByVal sender As Object, _
            ByVal table As DataTable)
        Try
            If btnBeginCollection.Checked = False Then
                btnBeginCollection.Checked = True
                BeginCollection(table)
            End If
        Catch ex As Exception
            ExceptionHandling.LogExceptionInFunction(ex, False)
        End Try
    End Sub


    ''' <summary>
    ''' The non-short-circuit And evaluates all three row counts. The toggle is cleared only when
    ''' all three sample tables are empty, so the next BeginCollection event seeds rows again.
    ''' </summary>
    Private Sub OnCancelChanges(ByVal sender As Object)
        Try
            If btnBeginCollection.Checked And _FineTableAdapter.SampleAttributeDataTable.Rows.Count = 0 And _1000HrTableAdapter.SampleAttributeDataTable.Rows.Count = 0 And _DuffLittTableAdapter.SampleAttributeDataTable.Rows.Count = 0 Then
                btnBeginCollection.Checked = False
            End If

        Catch ex As Exception
            ExceptionHandling.LogExceptionInFunction(ex, False)
        End Try
    End Sub

#End Region

#Region " Tick the Visited Checkbox Logic"

    ''' <summary>
    ''' Only the Visited column's error is shown, and all three tables write it onto the same
    ''' checkbox. The icon is cleared first and only a non-empty error string is set, so a clean
    ''' later row does not hide an error found in an earlier table.
    ''' </summary>
    Private Sub ShowErrors()
        Try
            ErrorProvider.SetError(chkVisited, "")
            With _FineTableAdapter.SampleAttributeDataTable
                ' Rows are read through the binding source, so only rows in its view are checked.
                ' When several tables carry a Visited error, the last one set wins the icon:
                ' DuffLitt over 1000Hr over Fine.
                For Each row As DataRowView In _FineSampleBindingSource
                    For Each col As DataColumn In row.Row.Table.Columns
                        Select Case col.ColumnName
                            Case "Visited"
                                If row.Row.GetColumnError(col) <> "" Then ErrorProvider.SetError(chkVisited, row.Row.GetColumnError(col))
                        End Select
                    Next
                Next
            End With
            With _1000HrTableAdapter.SampleAttributeDataTable
                For Each row As DataRowView In _1000HrSampleBindingSource
                    For Each col As DataColumn In row.Row.Table.Columns
                        Select Case col.ColumnName
                            Case "Visited"
                                If row.Row.GetColumnError(col) <> "" Then ErrorProvider.SetError(chkVisited, row.Row.GetColumnError(col))
                        End Select
                    Next
                Next
            End With
            With _DuffLittTableAdapter.SampleAttributeDataTable
                For Each row As DataRowView In _DuffLittSampleBindingSource
                    For Each col As DataColumn In row.Row.Table.Columns
                        Select Case col.ColumnName
                            Case "Visited"
                                If row.Row.GetColumnError(col) <> "" Then ErrorProvider.SetError(chkVisited, row.Row.GetColumnError(col))
                        End Select
                    Next
                Next
            End With


        Catch ex As Exception
            ExceptionHandling.LogExceptionInFunction(ex, False)
        End Try
    End Sub


    ''' <summary>
    ''' This only relabels the checkbox and commits pending edits on the three sources. The checkbox
    ''' value itself reaches the rows in chkVisited_Validating, not here.
    ''' </summary>
    Private Sub chkVisited_CheckStateChanged(ByVal sender As Object, ByVal e As EventArgs) _
        Handles chkVisited.CheckStateChanged
        Try
            Select Case chkVisited.CheckState
                Case CheckState.Checked
                    chkVisited.Text = "Yes"
                Case CheckState.Indeterminate
                    chkVisited.Text = "Null"
                Case CheckState.Unchecked
                    chkVisited.Text = "No"
            End Select
            _FineSampleBindingSource.EndEdit()
            _1000HrSampleBindingSource.EndEdit()
            _DuffLittSampleBindingSource.EndEdit()
        Catch ex As Exception
            ExceptionHandling.LogExceptionInHandler(ex, False)
        End Try
    End Sub

    ''' <summary>
    ''' A source with no rows gets a row from AddNew on entry, so chkVisited_Validating has a
    ''' current row to write into. For example, an event with only Fine data gains new 1000Hr and
    ''' DuffLitt rows once the box is focused; chkVisited_Validated commits them with EndEdit.
    ''' </summary>
    Private Sub chkVisited_Enter(ByVal sender As Object, ByVal e As EventArgs) Handles chkVisited.Enter
        Try
            If _FineSampleBindingSource IsNot Nothing Then
                If _FineSampleBindingSource.Current Is Nothing AndAlso _FineSampleBindingSource.Count = 0 Then
                    _FineSampleBindingSource.AddNew()
                End If
            End If
            If _1000HrSampleBindingSource IsNot Nothing Then
                If _1000HrSampleBindingSource.Current Is Nothing AndAlso _1000HrSampleBindingSource.Count = 0 Then
                    _1000HrSampleBindingSource.AddNew()
                End If
            End If
            If _DuffLittSampleBindingSource IsNot Nothing Then
                If _DuffLittSampleBindingSource.Current Is Nothing AndAlso _DuffLittSampleBindingSource.Count = 0 Then
                    _DuffLittSampleBindingSource.AddNew()
                End If
            End If
        Catch ex As Exception
            ExceptionHandling.LogExceptionInHandler(ex, False)
        End Try
    End Sub

    ''' <summary>
    ''' The checkbox value is assigned to all three current rows: Unchecked as False, Checked as
    ''' True, Indeterminate as DBNull. A source with no current row is skipped.
    ''' </summary>
    Private Sub chkVisited_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles chkVisited.Validating
        If _FineSampleBindingSource.Current IsNot Nothing Then
            CType(_FineSampleBindingSource.Current, DataRowView)("Visited") = If(chkVisited.CheckState = CheckState.Indeterminate, CObj(DBNull.Value), CObj(chkVisited.Checked))
        End If
        If _1000HrSampleBindingSource.Current IsNot Nothing Then
            CType(_1000HrSampleBindingSource.Current, DataRowView)("Visited") = If(chkVisited.CheckState = CheckState.Indeterminate, CObj(DBNull.Value), CObj(chkVisited.Checked))
        End If
        If _DuffLittSampleBindingSource.Current IsNot Nothing Then
            CType(_DuffLittSampleBindingSource.Current, DataRowView)("Visited") = If(chkVisited.CheckState = CheckState.Indeterminate, CObj(DBNull.Value), CObj(chkVisited.Checked))
        End If

        ' Errors raised by the Visited writes show at once. e.Cancel is never set, so focus always
        ' leaves the checkbox.
        ShowErrors()
    End Sub

    ''' <summary>
    ''' Commits the rows written in Validating, including any row created by AddNew in
    ''' chkVisited_Enter.
    ''' </summary>
    Private Sub chkVisited_Validated(ByVal sender As Object, ByVal e As EventArgs) Handles chkVisited.Validated
        _FineSampleBindingSource.EndEdit()
        _1000HrSampleBindingSource.EndEdit()
        _DuffLittSampleBindingSource.EndEdit()

    End Sub
#End Region

    ''' <summary>
    ''' Depth-first search that returns the first DataGridView in child order, or the control itself
    ''' if it is a grid. It returns Nothing when the subtree holds none; for example, a control
    ''' containing a panel that holds a grid yields that grid.
    ''' </summary>
    Private Function GetDataGridViewInControl(ByVal InputControl As Control) As DataGridView
        Dim dgv As DataGridView

        Try
            If TypeOf InputControl Is DataGridView Then
                dgv = CType(InputControl, DataGridView)
            Else
                Dim FoundDGV As Control
                For Each movingControl As Control In InputControl.Controls
                    FoundDGV = GetDataGridViewInControl(movingControl)
                    If FoundDGV IsNot Nothing Then
                        If TypeOf FoundDGV Is DataGridView Then
                            dgv = CType(FoundDGV, DataGridView)
                            Return dgv
                        End If
                    End If
                Next

                dgv = Nothing
            End If
        Catch ex As Exception
            ExceptionHandling.LogExceptionInFunction(ex, False)
        End Try

        Return dgv
    End Function

    ''' <summary>
    ''' Replaces the grid's FWDFuConSt column with a combo column listing the FuelConstants_FWD
    ''' table. Name and DataPropertyName are copied, so the combo reads and writes the same data
    ''' column as the column it replaces.
    ''' </summary>
    Private Sub ModifySurfaceFuelsFine(ByVal FineControl As Control)

        Dim dgv As DataGridView = GetDataGridViewInControl(FineControl)

        Dim FuelConstCol As DataGridViewColumn

        Try
            ' The whole collection is scanned; if more than one column had this name, the last one
            ' found is the one replaced.
            For Each column As DataGridViewColumn In dgv.Columns
                If column.Name = "FWDFuConSt" Then
                    FuelConstCol = column
                End If
            Next
            If FuelConstCol IsNot Nothing Then

                Dim newCol As New DataGridViewComboBoxColumn
                newCol.Name = FuelConstCol.Name
                newCol.DataPropertyName = FuelConstCol.DataPropertyName
                newCol.DataSource = My.Application.CurrentPELTALINDataInstance.DataSet.FuelConstants_FWD
                ' ValueMember and DisplayMember are the same column, so the grid shows and stores
                ' the constant's own value; the combo only restricts input to values present in
                ' the constants table.
                newCol.ValueMember = My.Application.CurrentPELTALINDataInstance.DataSet.FuelConstants_FWD.FWDFuConStColumn.ColumnName
                newCol.DisplayMember = My.Application.CurrentPELTALINDataInstance.DataSet.FuelConstants_FWD.FWDFuConStColumn.ColumnName
                ' The new column is added before the old one is removed so it can take the old
                ' DisplayIndex. For example, with the old column at display position 2 of 5, the
                ' new one is added at 5 and moved to 2, pushing the old one to 3; removing the old
                ' one leaves the new column at 2.
                dgv.Columns.Add(newCol)
                newCol.DisplayIndex = FuelConstCol.DisplayIndex
                newCol.Tag = True

                dgv.Columns.Remove(FuelConstCol)
            End If
        Catch ex As Exception
            ExceptionHandling.LogExceptionInFunction(ex, False)
        End Try

    End Sub

    ''' <summary>
    ''' Same column swap for the 1000Hr grid, using CWDFuConSt and the FuelConstants_CWD table.
    ''' </summary>
    Private Sub ModifySurfaceFuelsCWD(ByVal CWDControl As Control)

        Dim dgv As DataGridView = GetDataGridViewInControl(CWDControl)

        Dim FuelConstCol As DataGridViewColumn
        Try
            For Each column As DataGridViewColumn In dgv.Columns
                If column.Name = "CWDFuConSt" Then
                    FuelConstCol = column
                End If
            Next
            If FuelConstCol IsNot Nothing Then

                Dim newCol As New DataGridViewComboBoxColumn
                newCol.Name = FuelConstCol.Name
                newCol.DataPropertyName = FuelConstCol.DataPropertyName
                newCol.DataSource = My.Application.CurrentPELTALINDataInstance.DataSet.FuelConstants_CWD
                newCol.ValueMember = My.Application.CurrentPELTALINDataInstance.DataSet.FuelConstants_CWD.CWDFuConStColumn.ColumnName
                newCol.DisplayMember = My.Application.CurrentPELTALINDataInstance.DataSet.FuelConstants_CWD.CWDFuConStColumn.ColumnName
                dgv.Columns.Add(newCol)
                newCol.DisplayIndex = FuelConstCol.DisplayIndex
                newCol.Tag = True

                dgv.Columns.Remove(FuelConstCol)
            End If
        Catch ex As Exception
            ExceptionHandling.LogExceptionInFunction(ex, False)
        End Try

    End Sub

    ''' <summary>
    ''' Same column swap for the DuffLitt grid, using DLFuConSt and the FuelConstants_DL table.
    ''' </summary>
    Private Sub ModifySurfaceFuelsDL(ByVal CWDControl As Control)

        Dim dgv As DataGridView = GetDataGridViewInControl(CWDControl)

        Dim FuelConstCol As DataGridViewColumn
        Try
            For Each column As DataGridViewColumn In dgv.Columns
                If column.Name = "DLFuConSt" Then
                    FuelConstCol = column
                End If
            Next
            If FuelConstCol IsNot Nothing Then

                Dim newCol As New DataGridViewComboBoxColumn
                newCol.Name = FuelConstCol.Name
                newCol.DataPropertyName = FuelConstCol.DataPropertyName
                newCol.DataSource = My.Application.CurrentPELTALINDataInstance.DataSet.FuelConstants_DL
                newCol.ValueMember = My.Application.CurrentPELTALINDataInstance.DataSet.FuelConstants_DL.DLFuConStColumn.ColumnName
                newCol.DisplayMember = My.Application.CurrentPELTALINDataInstance.DataSet.FuelConstants_DL.DLFuConStColumn.ColumnName
                dgv.Columns.Add(newCol)
                newCol.DisplayIndex = FuelConstCol.DisplayIndex
                newCol.Tag = True

                dgv.Columns.Remove(FuelConstCol)
            End If
        Catch ex As Exception
            ExceptionHandling.LogExceptionInFunction(ex, False)
        End Try

    End Sub

    ''' <summary>
    ''' Reports the protocol row as the edit row, not any row of the six edited tables.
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
    ''' Each panel's first child is expected to be the method control added in Load; the TypeOf test
    ''' skips a panel whose first child is anything else. Only the current grid row is removed, and
    ''' only when the grid and its current row both exist.
    ''' </summary>
    Public Overrides Function Delete_Records() As Boolean
        Try
            If TypeOf pnlFine.Controls.Item(0) Is DataEntryControl Then
                If CType(pnlFine.Controls.Item(0), DataEntryControl).MethodAttributeDataGridView Is Nothing = False AndAlso CType(pnlFine.Controls.Item(0), DataEntryControl).MethodAttributeDataGridView.CurrentRow Is Nothing = False Then
                    CType(pnlFine.Controls.Item(0), DataEntryControl).MethodAttributeDataGridView.Rows.Remove(CType(pnlFine.Controls.Item(0), DataEntryControl).MethodAttributeDataGridView.CurrentRow)
                End If
            End If
            If TypeOf pnl1000Hr.Controls.Item(0) Is DataEntryControl Then
                If CType(pnl1000Hr.Controls.Item(0), DataEntryControl).MethodAttributeDataGridView Is Nothing = False AndAlso CType(pnl1000Hr.Controls.Item(0), DataEntryControl).MethodAttributeDataGridView.CurrentRow Is Nothing = False Then
                    CType(pnl1000Hr.Controls.Item(0), DataEntryControl).MethodAttributeDataGridView.Rows.Remove(CType(pnl1000Hr.Controls.Item(0), DataEntryControl).MethodAttributeDataGridView.CurrentRow)
                End If
            End If
            If TypeOf pnlDuffLitt.Controls.Item(0) Is DataEntryControl Then
                If CType(pnlDuffLitt.Controls.Item(0), DataEntryControl).MethodAttributeDataGridView Is Nothing = False AndAlso CType(pnlDuffLitt.Controls.Item(0), DataEntryControl).MethodAttributeDataGridView.CurrentRow Is Nothing = False Then
                    CType(pnlDuffLitt.Controls.Item(0), DataEntryControl).MethodAttributeDataGridView.Rows.Remove(CType(pnlDuffLitt.Controls.Item(0), DataEntryControl).MethodAttributeDataGridView.CurrentRow)
                End If
            End If
        Catch ex As Exception
            ExceptionHandling.LogExceptionInFunction(ex, False)
        End Try
    End Function

    Public Overrides Function Save_Changes() As Boolean
        'Note: "no method data" is flagged with the visit checkbox because the 
        'visit box is based on samples. A record exists in the sample table 
        'and that indicates the method was visited.

        Try
            ' HasErrors calls EndEdit first, so pending edits in every control are committed and
            ' validated before the check.
            If HasErrors() Then
                MessageBox.Show("The form has errors." & _
                                Environment.NewLine & _
                                "Save cannot be committed until all the errors on the form have been resolved.", _
                                _ProtocolRow.Protocol_Name & " has Errors", _
                                MessageBoxButtons.OK, _
                                MessageBoxIcon.Warning)
                'show indicator that save is not allowed
                Return False
            End If

            ' One UTC timestamp is shared by all three updates, so the rows written by one save
            ' carry the same update time.
            Dim UpdateDate As DateTime = DateTime.UtcNow


            ' Rule from the note above: a sample row that exists means the method was visited. A
            ' single live row whose Visited is False or null is forced to True before the write. When a
            ' table holds two or more rows, nothing is forced.
            If Me._FineTableAdapter.SampleAttributeDataTable.Rows.Count = 1 AndAlso Me._FineTableAdapter.SampleAttributeDataTable.Rows(0).RowState <> DataRowState.Deleted AndAlso (IsDBNull(Me._FineTableAdapter.SampleAttributeDataTable.Rows(0).Item("Visited")) OrElse Not CBool(Me._FineTableAdapter.SampleAttributeDataTable.Rows(0).Item("Visited"))) Then
                Me._FineTableAdapter.SampleAttributeDataTable.Rows(0).Item("Visited") = True
            End If

            If Me._1000HrTableAdapter.SampleAttributeDataTable.Rows.Count = 1 AndAlso Me._1000HrTableAdapter.SampleAttributeDataTable.Rows(0).RowState <> DataRowState.Deleted AndAlso (IsDBNull(Me._1000HrTableAdapter.SampleAttributeDataTable.Rows(0).Item("Visited")) OrElse Not CBool(Me._1000HrTableAdapter.SampleAttributeDataTable.Rows(0).Item("Visited"))) Then
                Me._1000HrTableAdapter.SampleAttributeDataTable.Rows(0).Item("Visited") = True
            End If

            If Me._DuffLittTableAdapter.SampleAttributeDataTable.Rows.Count = 1 AndAlso Me._DuffLittTableAdapter.SampleAttributeDataTable.Rows(0).RowState <> DataRowState.Deleted AndAlso (IsDBNull(Me._DuffLittTableAdapter.SampleAttributeDataTable.Rows(0).Item("Visited")) OrElse Not CBool(Me._DuffLittTableAdapter.SampleAttributeDataTable.Rows(0).Item("Visited"))) Then
                Me._DuffLittTableAdapter.SampleAttributeDataTable.Rows(0).Item("Visited") = True
            End If

            ' Clears the shared checkbox when every sample table is empty or holds exactly one row
            ' marked Deleted. That is the state after the clear button deletes a single saved row
            ' per table; deleting an unsaved row drops it from the table entirely, which leaves a
            ' count of 0.
            If (Me._FineTableAdapter.SampleAttributeDataTable.Rows.Count = 0 Or (Me._FineTableAdapter.SampleAttributeDataTable.Rows.Count = 1 AndAlso Me._FineTableAdapter.SampleAttributeDataTable.Rows(0).RowState = DataRowState.Deleted)) And _
                (Me._1000HrTableAdapter.SampleAttributeDataTable.Rows.Count = 0 Or (Me._1000HrTableAdapter.SampleAttributeDataTable.Rows.Count = 1 AndAlso Me._1000HrTableAdapter.SampleAttributeDataTable.Rows(0).RowState = DataRowState.Deleted)) And _
                (Me._DuffLittTableAdapter.SampleAttributeDataTable.Rows.Count = 0 Or (Me._DuffLittTableAdapter.SampleAttributeDataTable.Rows.Count = 1 AndAlso Me._DuffLittTableAdapter.SampleAttributeDataTable.Rows(0).RowState = DataRowState.Deleted)) Then
                chkVisited.Checked = False
            End If

            ' The non-short-circuit And runs all three updateDataTables calls even if an earlier
            ' one returns False. A save point is set only when all three report success.
            If (Me._FineTableAdapter.updateDataTables(False, My.Application.gbl_AuditingEnabled, UpdateDate) _
                    And Me._1000HrTableAdapter.updateDataTables(False, My.Application.gbl_AuditingEnabled, UpdateDate) _
                    And Me._DuffLittTableAdapter.updateDataTables(False, My.Application.gbl_AuditingEnabled, UpdateDate)) Then
                Me.SetNewSavePoint()
                Return True
            Else
                MessageBox.Show("The form has errors." & _
                                Environment.NewLine & _
                                "Save cannot be committed until all the errors on the form have been resolved.", _
                                _ProtocolRow.Protocol_Name & " has Errors", _
                                MessageBoxButtons.OK, _
                                MessageBoxIcon.Warning)
                'show indicator that save is not allowed
                Return False
            End If
        Catch ex As Exception
            ' When an exception is caught the function ends without an explicit Return.
            ExceptionHandling.LogExceptionInFunction(ex, False)
        End Try
    End Function

    ''' <summary>
    ''' Public entry to the base Start, with any exception logged instead of thrown to the caller.
    ''' </summary>
    Public Sub StartTape()
        Try
            MyBase.Start()
        Catch ex As Exception
            ExceptionHandling.LogExceptionInFunction(ex, False)
        End Try
    End Sub

    ''' <summary>
    ''' Public entry to the base Pause, with any exception logged.
    ''' </summary>
    Public Sub PauseTape()
        Try
            MyBase.Pause()
        Catch ex As Exception
            ExceptionHandling.LogExceptionInFunction(ex, False)
        End Try
    End Sub

    ''' <summary>
    ''' MyBase.EndEdit calls the base implementation directly, not the override in this class, so
    ''' nested data entry controls and the three sample binding sources are not flushed by this
    ''' call.
    ''' </summary>
    Public Sub EndMethodEdit()
        Try
            MyBase.EndEdit()
        Catch ex As Exception
            ExceptionHandling.LogExceptionInFunction(ex, False)
        End Try
    End Sub

    ''' <summary>
    ''' Steps run in this order: flush pending edits, ask each adapter to show its errors, then test
    ''' the six tables. DataTable.HasErrors is True when any row in that table has a row or column
    ''' error.
    ''' </summary>
    Public Function HasErrors() As Boolean
        Try
            Me.EndEdit()
            _FineTableAdapter.ShowErrors()
            _1000HrTableAdapter.ShowErrors()
            _DuffLittTableAdapter.ShowErrors()
            If _FineTableAdapter.MethodAttributeDataTable.HasErrors = True _
             Or _FineTableAdapter.SampleAttributeDataTable.HasErrors = True _
             Or _1000HrTableAdapter.MethodAttributeDataTable.HasErrors = True _
             Or _1000HrTableAdapter.SampleAttributeDataTable.HasErrors = True _
             Or _DuffLittTableAdapter.MethodAttributeDataTable.HasErrors = True _
             Or _DuffLittTableAdapter.SampleAttributeDataTable.HasErrors = True Then
                Return True
            Else
                Return False
            End If
        Catch ex As Exception
            ExceptionHandling.LogExceptionInFunction(ex, False)
        End Try

    End Function

    Public Overrides Function HasChanges() As Boolean
        Try
            ' Pending edits are committed first, so a value still being typed counts as a change
            ' in the base check.
            Me.EndEdit()
            If MyBase.HasChanges() = False Then

                Return False
            Else
                Return True
            End If

        Catch ex As Exception
            ExceptionHandling.LogExceptionInFunction(ex, False)
        End Try
    End Function

    Public Sub UndoEdits()
        Try

            ' Cancels through the base without its confirmation dialog.
            MyBase.Cancel_Changes_Without_Dialog()
        Catch ex As Exception
            ExceptionHandling.LogExceptionInFunction(ex, False)
        End Try
    End Sub

#Region "Clear Method Attributes"

    ''' <summary>
    ''' Deletes from the last row backwards. Delete on an unsaved row removes it from Rows and
    ''' shifts the later indexes down, but walking down from the end never skips one. For example,
    ''' with three rows the indexes visited are 2, 1 and 0.
    ''' </summary>
    Private Sub ClearTable(ByVal table As DataTable)
        Try
            Dim index As Integer = table.Rows.Count
            Do While index > 0
                index -= 1
                table.Rows(index).Delete()
            Loop

        Catch ex As Exception
            ExceptionHandling.LogExceptionInHandler(ex, False)
        End Try
    End Sub

    Private Sub btnClearMethod_Activate(ByVal sender As Object, ByVal e As System.EventArgs) _
            Handles btnClearMethod.Activate
        Try
            Dim previousCursor As Windows.Forms.Cursor = Windows.Forms.Cursor.Current
            Windows.Forms.Cursor.Current = Cursors.WaitCursor

            tbrDetail.Focus()

            ' DefaultButton2 makes No the default, so pressing Enter leaves the data unchanged.
            If MsgBox("Are you sure you want to delete all method and sample attributes " & _
                      "associated with this protocol on this sample event? " & _
                      "Click Yes to permanently delete the method and sample attributes " & _
                      "or No to make no change.", _
                      MsgBoxStyle.YesNo Or MsgBoxStyle.DefaultButton2, _
                      "Delete All Data?") = MsgBoxResult.Yes Then


                ' All six tables are emptied (1000Hr, DuffLitt, then Fine) before one Save_Changes
                ' call writes the deletions.
                ClearTable(_1000HrTableAdapter.MethodAttributeDataTable)
                ClearTable(_1000HrTableAdapter.SampleAttributeDataTable)

                ClearTable(_DuffLittTableAdapter.MethodAttributeDataTable)
                ClearTable(_DuffLittTableAdapter.SampleAttributeDataTable)

                ClearTable(_FineTableAdapter.MethodAttributeDataTable)
                ClearTable(_FineTableAdapter.SampleAttributeDataTable)

                ' Save_Changes checks for errors before writing. If it refuses, the deletions stay
                ' pending in the tables and saved is False.
                Dim saved As Boolean = Save_Changes()

                ' The collection toggle and the checkbox are reset whether or not the save
                ' succeeded, so a later BeginCollection event seeds fresh rows.
                btnBeginCollection.Checked = False
                chkVisited.CheckState = CheckState.Unchecked

                ' The save point is taken after the resets, only when Save_Changes succeeded.
                If saved Then
                    Me.SetNewSavePoint()
                End If
            End If
        Catch ex As Exception
            ExceptionHandling.LogExceptionInHandler(ex, False)
        End Try
    End Sub

#End Region

End Class
End Namespace
