' Runs data entry for one sample event under one fixed protocol that spans three methods, shown as
' the FWD, CWD and DuffLitt tabs. Load finds the protocol and the three method rows by fixed GUIDs
' and builds one table adapter per method. Each adapter's sample-attribute table feeds its own
' BindingSource, which drives a column of attribute boxes. Its method-attribute table feeds a grid
' whose fuel-constant column is turned into a combo box. The three adapters, their binding
' sources, btnBeginCollection and the single chkVisited box are shared by every handler, so Load
' must finish before any toolbar or checkbox handler runs. Save_Changes checks the access level
' and errors, sets Visited, then updates all three adapters with one shared timestamp.
Imports System.ComponentModel
Imports System.Data.SqlClient
Imports System.Data.SqlServerCe
Imports PELTALIN.DataAccessModule
Imports PELTALIN.DataAccessModule.PELTALINDataAccess
Imports PELTALIN.DataAccessModule.ProtocolManagerDataAccess
Imports PELTALIN.ClassLibrary.Utils
Imports PELTALIN.ErrorModule

Namespace WinControls.DataEntry
Partial Public Class DataEntry_SurfaceFuelsProtocolEntryControl1
    Inherits PELTALIN.ClassLibrary.WinControls.AbstractBuilderControl

#Region " Class Variables "
    ''' <summary>
    ''' The sample event given to the constructor. Load passes it to all three
    ''' GetDataTableTableAdapter calls, so every method on this control reads and writes rows of
    ''' this one event.
    ''' </summary>
    Private _SampleEventRow As PELTALINDataSet.SampleEventRow
    ''' <summary>
    ''' Filled in Load by a fixed GUID. CurrentEditRow returns it, and Save_Changes uses its
    ''' Protocol_Name in the titles of its error message boxes.
    ''' </summary>
    Private _ProtocolRow As PMDataSet.ProtocolRow
    ''' <summary>
    ''' Replaced three times on each successful save, once per method grid, so after a save it holds
    ''' the extender for the 1000Hr grid, the last one built.
    ''' </summary>
    Private _dgve As DataGridViewExtender

    ''' <summary>
    ''' One adapter per method. Its SampleAttributeDataTable is bound to the matching sample
    ''' BindingSource and attribute boxes. Its MethodAttributeDataTable is behind the grid placed in
    ''' that tab's panel.
    ''' </summary>
    Private _FineTableAdapter As PELTALINDataAccess.DataTableTableAdapter
    ''' <summary>
    ''' The method row passed to the factory, the grid launcher and the CSV import and export, so
    ''' that each works on the same method as _FineTableAdapter.
    ''' </summary>
    Private _FineMethodRow As PMDataSet.MethodRow
    Private _1000HrTableAdapter As PELTALINDataAccess.DataTableTableAdapter
    Private _1000HrMethodRow As PMDataSet.MethodRow
    Private _DuffLittTableAdapter As PELTALINDataAccess.DataTableTableAdapter
    Private _DuffLittMethodRow As PMDataSet.MethodRow

    ''' <summary>
    ''' Connection handed in by the caller and kept for the life of the control.
    ''' </summary>
    Private _Connection As IDbConnection
#End Region

#Region " Constructor "
    Public Sub New(ByVal SampleElementRow As PELTALINDataSet.SampleEventRow, ByVal connection As IDbConnection)
        ' The base control starts with a new, empty DataSet. The six adapter tables are handed to
        ' it later, in Load, through AddDataTable.
        MyBase.New(New System.Data.DataSet)
        InitializeComponent()
        ' A failure anywhere in setup is logged and swallowed, so the control is still created.
        ' Its toolbar may then be only partly styled.
        Try
            'Set the class variable
            _SampleEventRow = SampleElementRow
            _Connection = connection

            ' CancelChanges is raised by the base control. OnCancelChanges uses it to uncheck
            ' btnBeginCollection again when a cancel leaves all three sample tables empty.
            AddHandler CancelChanges, AddressOf OnCancelChanges


            btnBeginCollection.Visible = False 'this button starts off invisible to make sure that it before records 
            'entered via csv imports which are treated as deletions does allow it to be shown.
            mnbSave.Font = New System.Drawing.Font(System.Drawing.FontFamily.GenericSansSerif, 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
            mnbCancel.Font = New System.Drawing.Font(System.Drawing.FontFamily.GenericSansSerif, 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
            mnbDelete.Font = New System.Drawing.Font(System.Drawing.FontFamily.GenericSansSerif, 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
            btnClearMethod.Font = New System.Drawing.Font(System.Drawing.FontFamily.GenericSansSerif, 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
            mnbFuelConstants.Font = New System.Drawing.Font(System.Drawing.FontFamily.GenericSansSerif, 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
            mnbFuelConstantsFWD_Edit.Font = New System.Drawing.Font(System.Drawing.FontFamily.GenericSansSerif, 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
            mnbFuelContstantsCWD_Edit.Font = New System.Drawing.Font(System.Drawing.FontFamily.GenericSansSerif, 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
            mnbFuelConstantsDL_Edit.Font = New System.Drawing.Font(System.Drawing.FontFamily.GenericSansSerif, 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
            mnbCsvImport.Font = New System.Drawing.Font(System.Drawing.FontFamily.GenericSansSerif, 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
            mnbCsvExport.Font = New System.Drawing.Font(System.Drawing.FontFamily.GenericSansSerif, 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
            lblMainToolBarSeparator1.Font = New System.Drawing.Font(System.Drawing.FontFamily.GenericSansSerif, 11.0!)
            lblMainToolBarSeparator2.Font = New System.Drawing.Font(System.Drawing.FontFamily.GenericSansSerif, 11.0!)
            lblMainToolBarSeparator3.Font = New System.Drawing.Font(System.Drawing.FontFamily.GenericSansSerif, 11.0!)
            lblMainToolBarSeparator4.Font = New System.Drawing.Font(System.Drawing.FontFamily.GenericSansSerif, 11.0!)
            lblMainToolBarSeparator5.Font = New System.Drawing.Font(System.Drawing.FontFamily.GenericSansSerif, 11.0!)


        Catch ex As Exception
            ExceptionHandling.LogExceptionInFormNew(ex, False)
        End Try

    End Sub
#End Region

#Region " Form Functions "
    ''' <summary>
    ''' Wires up the whole control. It looks up the protocol and methods, builds the three adapters,
    ''' binds the sample tables, creates the attribute boxes and grids, and registers all six tables
    ''' with the base. It then flags existing errors. Every later handler depends on the fields set
    ''' here.
    ''' </summary>
    Private Sub DataEntry_SingleMethodEntryControl_Load(ByVal sender As Object, ByVal e As EventArgs) _
        Handles Me.Load
        Try
            ' FindBy on a typed table returns Nothing when no row has the GUID. A missing protocol
            ' or method therefore surfaces further down as an exception, which the Catch at the
            ' end of Load logs.
            _ProtocolRow = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.Protocol. _
                FindByProtocol_GUID(New Guid("23190256-4A21-41a7-A83C-620C4BAAF542"))

            _FineMethodRow = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.Method. _
                FindByMethod_GUID(New Guid("73012133-bccc-4fec-81c5-c28cb664b39c"))

            _1000HrMethodRow = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.Method. _
                FindByMethod_GUID(New Guid("e7eccae0-bdad-403f-bd8b-f6af2cf6e123"))

            _DuffLittMethodRow = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.Method. _
                FindByMethod_GUID(New Guid("d982e2ee-a4cb-4e12-8149-4cf8a643fbfb"))

            ' The factory builds the adapter from the protocol data, the method row and the sample
            ' event. The adapter carries both a sample-attribute table and a method-attribute
            ' table for that one method on that one event.
            _FineTableAdapter = _
                My.Application.CurrentPELTALINDataInstance.DataTableFactory. _
                GetDataTableTableAdapter(My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance, _FineMethodRow, _SampleEventRow, _
                                         My.Application.CurrentPELTALINDataInstance)
            ' All three adapters raise BeginCollection into the same handler. The handler gets the
            ' raising adapter's table as an argument, and BeginCollection uses it to skip that
            ' table when it adds blank rows.
            AddHandler _FineTableAdapter.BeginCollection, AddressOf _DataTableTableAdapter_BeginCollection

            _1000HrTableAdapter = _
                My.Application.CurrentPELTALINDataInstance.DataTableFactory. _
                GetDataTableTableAdapter(My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance, _1000HrMethodRow, _SampleEventRow, _
                                         My.Application.CurrentPELTALINDataInstance)
            AddHandler _1000HrTableAdapter.BeginCollection, AddressOf _DataTableTableAdapter_BeginCollection

            _DuffLittTableAdapter = _
                My.Application.CurrentPELTALINDataInstance.DataTableFactory. _
                GetDataTableTableAdapter(My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance, _DuffLittMethodRow, _SampleEventRow, _
                                         My.Application.CurrentPELTALINDataInstance)
            AddHandler _DuffLittTableAdapter.BeginCollection, AddressOf _DataTableTableAdapter_BeginCollection

            ''''''''''''''''''''''''''''''''''''''
            'Set binding sources
            ''''''''''''''''''''''''''''''''''''''
            _FineSampleBindingSource = New BindingSource
            ' Subscribed before DataSource is set, so binding errors from the very first bindings
            ' also reach BindingSource_BindingComplete and show on the bound control.
            AddHandler _FineSampleBindingSource.BindingComplete, AddressOf BindingSource_BindingComplete

            ' Binding directly to the DataTable, with an empty DataMember, makes Current a
            ' DataRowView of that table. The Visited handlers and chkVisited_Validating rely on
            ' that cast.
            _FineSampleBindingSource.DataSource = _FineTableAdapter.SampleAttributeDataTable
            _FineSampleBindingSource.DataMember = ""

            _1000HrSampleBindingSource = New BindingSource
            AddHandler _1000HrSampleBindingSource.BindingComplete, AddressOf BindingSource_BindingComplete

            _1000HrSampleBindingSource.DataSource = _1000HrTableAdapter.SampleAttributeDataTable
            _1000HrSampleBindingSource.DataMember = ""

            _DuffLittSampleBindingSource = New BindingSource
            AddHandler _DuffLittSampleBindingSource.BindingComplete, AddressOf BindingSource_BindingComplete

            _DuffLittSampleBindingSource.DataSource = _DuffLittTableAdapter.SampleAttributeDataTable
            _DuffLittSampleBindingSource.DataMember = ""


            'Display begin data collection button checked if adapater has data
            If _FineTableAdapter.SampleAttributeDataTable.Rows.Count > 0 Or
                _1000HrTableAdapter.SampleAttributeDataTable.Rows.Count > 0 Or
                _DuffLittTableAdapter.SampleAttributeDataTable.Rows.Count > 0 Then
                btnBeginCollection.Checked = True
            End If

            '''''''''''''''''''''''''''''''''''''''
            'Fwd Sample Attributes
            '''''''''''''''''''''''''''''''''''''''
            'Shadow Oss
            Dim ctlShadowOSS As Control = PELTALIN.ClassLibrary.WinControls.MethodEntryControls.DataEntryControl.GetAttributeBox( _
                            My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.SampleAttribute. _
                                FindBySampleAtt_GUID(New System.Guid("9dd1b58d-4d0e-46ec-8f40-cf2377856653")), _
                                    My.Application.CurrentPELTALINDataInstance, _
                                    PELTALIN.ClassLibrary.WinControls.MethodEntryControls.MethodDataEntryLauncher. _
                                        AttributeType.Protocol, _FineSampleBindingSource, My.Application.gbl_RegistrationUnitGUID, Nothing)
            ' Docked Top and then brought to front. WinForms docks controls from the back of the
            ' z-order forward, so each box brought to front docks after the earlier ones.
            ' ShadowOSS, added first, ends up at the top, and MacroPlotSize, added next, sits
            ' right below it. Keep that Dock, Add and BringToFront order to keep the on-screen
            ' order.
            ctlShadowOSS.Dock = DockStyle.Top
            pnlFWD_SampleAttr.Controls.Add(ctlShadowOSS)
            ctlShadowOSS.BringToFront()
            'macro plot size
            Dim ctlMacroPlotSize As Control = PELTALIN.ClassLibrary.WinControls.MethodEntryControls.DataEntryControl.GetAttributeBox( _
                   My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.SampleAttribute. _
                       FindBySampleAtt_GUID(New System.Guid("694960c6-fda6-45e5-af75-7e2912dd7d93")), _
                           My.Application.CurrentPELTALINDataInstance, _
                           PELTALIN.ClassLibrary.WinControls.MethodEntryControls.MethodDataEntryLauncher. _
                               AttributeType.Protocol, _FineSampleBindingSource, My.Application.gbl_RegistrationUnitGUID, Nothing)
            ctlMacroPlotSize.Dock = DockStyle.Top
            pnlFWD_SampleAttr.Controls.Add(ctlMacroPlotSize)
            ctlMacroPlotSize.BringToFront()
            'num tran
            Dim ctlNumTran As Control = PELTALIN.ClassLibrary.WinControls.MethodEntryControls.DataEntryControl.GetAttributeBox( _
                 My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.SampleAttribute. _
                     FindBySampleAtt_GUID(New System.Guid("91ab3f68-5aa8-4e0a-8e8a-4a12bdd32442")), _
                         My.Application.CurrentPELTALINDataInstance, _
                         PELTALIN.ClassLibrary.WinControls.MethodEntryControls.MethodDataEntryLauncher. _
                             AttributeType.Protocol, _FineSampleBindingSource, My.Application.gbl_RegistrationUnitGUID, Nothing)
            ctlNumTran.Dock = DockStyle.Top
            pnlFWD_SampleAttr.Controls.Add(ctlNumTran)
            ctlNumTran.BringToFront()
            'tran len
            Dim ctlTranLen As Control = PELTALIN.ClassLibrary.WinControls.MethodEntryControls.DataEntryControl.GetAttributeBox( _
                   My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.SampleAttribute. _
                       FindBySampleAtt_GUID(New System.Guid("7608ddcf-c40c-4307-bfea-13b714e1688e")), _
                           My.Application.CurrentPELTALINDataInstance, _
                           PELTALIN.ClassLibrary.WinControls.MethodEntryControls.MethodDataEntryLauncher. _
                               AttributeType.Protocol, _FineSampleBindingSource, My.Application.gbl_RegistrationUnitGUID, Nothing)
            ctlTranLen.Dock = DockStyle.Top
            pnlFWD_SampleAttr.Controls.Add(ctlTranLen)
            ctlTranLen.BringToFront()
            'avg slope
            Dim ctlAvgSlope As Control = PELTALIN.ClassLibrary.WinControls.MethodEntryControls.DataEntryControl.GetAttributeBox( _
                   My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.SampleAttribute. _
                       FindBySampleAtt_GUID(New System.Guid("c63c7f79-6caf-40fd-ae7d-c6ee1ad5ba6e")), _
                           My.Application.CurrentPELTALINDataInstance, _
                           PELTALIN.ClassLibrary.WinControls.MethodEntryControls.MethodDataEntryLauncher. _
                               AttributeType.Protocol, _FineSampleBindingSource, My.Application.gbl_RegistrationUnitGUID, Nothing)
            ctlAvgSlope.Dock = DockStyle.Top
            pnlFWD_SampleAttr.Controls.Add(ctlAvgSlope)
            ctlAvgSlope.BringToFront()
            'pct of <=0.25" CWD avg
            Dim ctlPct025CWDAvg As Control = PELTALIN.ClassLibrary.WinControls.MethodEntryControls.DataEntryControl.GetAttributeBox( _
                   My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.SampleAttribute. _
                       FindBySampleAtt_GUID(New System.Guid("d284b4c7-972f-4229-bf6b-01fc443e3c73")), _
                           My.Application.CurrentPELTALINDataInstance, _
                           PELTALIN.ClassLibrary.WinControls.MethodEntryControls.MethodDataEntryLauncher. _
                               AttributeType.Protocol, _FineSampleBindingSource, My.Application.gbl_RegistrationUnitGUID, Nothing)
            ctlPct025CWDAvg.Dock = DockStyle.Top
            ' From here the Fine boxes go into the second panel, pnlFWD_SampleAttr1. They stay
            ' bound to the Fine source, so only their placement changes, not which row they write
            ' to.
            pnlFWD_SampleAttr1.Controls.Add(ctlPct025CWDAvg)
            ctlPct025CWDAvg.BringToFront()
            'avg FWD count 1HR 0 to <= 0.25"
            Dim ctlAvgFWDCount1HR25 As Control = PELTALIN.ClassLibrary.WinControls.MethodEntryControls.DataEntryControl.GetAttributeBox( _
                   My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.SampleAttribute. _
                       FindBySampleAtt_GUID(New System.Guid("0c985296-5420-4ca8-941c-239ccf197dfa")), _
                           My.Application.CurrentPELTALINDataInstance, _
                           PELTALIN.ClassLibrary.WinControls.MethodEntryControls.MethodDataEntryLauncher. _
                               AttributeType.Protocol, _FineSampleBindingSource, My.Application.gbl_RegistrationUnitGUID, Nothing)
            ctlAvgFWDCount1HR25.Dock = DockStyle.Top
            pnlFWD_SampleAttr1.Controls.Add(ctlAvgFWDCount1HR25)
            ctlAvgFWDCount1HR25.BringToFront()
            'avg FWD count 1HR >0.25" to < 0.5"
            Dim ctlAvgFWDCount1HR50 As Control = PELTALIN.ClassLibrary.WinControls.MethodEntryControls.DataEntryControl.GetAttributeBox( _
                   My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.SampleAttribute. _
                       FindBySampleAtt_GUID(New System.Guid("6e86ba7a-ac2e-42e1-9e8b-110c677e8ffa")), _
                           My.Application.CurrentPELTALINDataInstance, _
                           PELTALIN.ClassLibrary.WinControls.MethodEntryControls.MethodDataEntryLauncher. _
                               AttributeType.Protocol, _FineSampleBindingSource, My.Application.gbl_RegistrationUnitGUID, Nothing)
            ctlAvgFWDCount1HR50.Dock = DockStyle.Top
            pnlFWD_SampleAttr1.Controls.Add(ctlAvgFWDCount1HR50)
            ctlAvgFWDCount1HR50.BringToFront()
            'avg FWD count 1HR >0.5" to < 1"
            Dim ctlAvgFWDCount1HR100 As Control = PELTALIN.ClassLibrary.WinControls.MethodEntryControls.DataEntryControl.GetAttributeBox( _
                   My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.SampleAttribute. _
                       FindBySampleAtt_GUID(New System.Guid("b3e8e45f-6e67-46e5-9a7e-d39a46bbac65")), _
                           My.Application.CurrentPELTALINDataInstance, _
                           PELTALIN.ClassLibrary.WinControls.MethodEntryControls.MethodDataEntryLauncher. _
                               AttributeType.Protocol, _FineSampleBindingSource, My.Application.gbl_RegistrationUnitGUID, Nothing)
            ctlAvgFWDCount1HR100.Dock = DockStyle.Top
            pnlFWD_SampleAttr1.Controls.Add(ctlAvgFWDCount1HR100)
            ctlAvgFWDCount1HR100.BringToFront()
            'avg FWD count 1HR >1" to < 2"
            Dim ctlAvgFWDCount1HR200 As Control = PELTALIN.ClassLibrary.WinControls.MethodEntryControls.DataEntryControl.GetAttributeBox( _
                   My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.SampleAttribute. _
                       FindBySampleAtt_GUID(New System.Guid("7d29e3b7-f355-4338-80e9-bd3237511b49")), _
                           My.Application.CurrentPELTALINDataInstance, _
                           PELTALIN.ClassLibrary.WinControls.MethodEntryControls.MethodDataEntryLauncher. _
                               AttributeType.Protocol, _FineSampleBindingSource, My.Application.gbl_RegistrationUnitGUID, Nothing)
            ctlAvgFWDCount1HR200.Dock = DockStyle.Top
            pnlFWD_SampleAttr1.Controls.Add(ctlAvgFWDCount1HR200)
            ctlAvgFWDCount1HR200.BringToFront()
            '''''''''''''''''''''''''''''''''''''''
            'Cwd Sample Attributes
            '''''''''''''''''''''''''''''''''''''''
            Dim ctlAvgFWDCount1HR300 As Control = PELTALIN.ClassLibrary.WinControls.MethodEntryControls.DataEntryControl.GetAttributeBox( _
                   My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.SampleAttribute. _
                       FindBySampleAtt_GUID(New System.Guid("8ae74c54-51b3-424d-a49a-f6838de10467")), _
                           My.Application.CurrentPELTALINDataInstance, _
                           PELTALIN.ClassLibrary.WinControls.MethodEntryControls.MethodDataEntryLauncher. _
                               AttributeType.Protocol, _1000HrSampleBindingSource, My.Application.gbl_RegistrationUnitGUID, Nothing)
            ctlAvgFWDCount1HR300.Dock = DockStyle.Top
            pnlCWDNumTran.Controls.Add(ctlAvgFWDCount1HR300)
            ctlAvgFWDCount1HR300.BringToFront()
            'avg156-1in CWD count 118
            Dim ctlAvgCWDCount1HR118 As Control = PELTALIN.ClassLibrary.WinControls.MethodEntryControls.DataEntryControl.GetAttributeBox( _
                   My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.SampleAttribute. _
                       FindBySampleAtt_GUID(New System.Guid("ec39fd9c-b5f7-4f5e-903a-429cf78a3f16")), _
                           My.Application.CurrentPELTALINDataInstance, _
                           PELTALIN.ClassLibrary.WinControls.MethodEntryControls.MethodDataEntryLauncher. _
                               AttributeType.Protocol, _1000HrSampleBindingSource, My.Application.gbl_RegistrationUnitGUID, Nothing)
            ctlAvgCWDCount1HR118.Dock = DockStyle.Top
            pnlCWDNumTran.Controls.Add(ctlAvgCWDCount1HR118)
            ctlAvgCWDCount1HR118.BringToFront()
            'avg156-1in cwd count 1HR12
            Dim ctlAvgCWDCount1HR612 As Control = PELTALIN.ClassLibrary.WinControls.MethodEntryControls.DataEntryControl.GetAttributeBox( _
                   My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.SampleAttribute. _
                       FindBySampleAtt_GUID(New System.Guid("ad3fdfef-b499-4a0e-8659-c7ef7beb9519")), _
                           My.Application.CurrentPELTALINDataInstance, _
                           PELTALIN.ClassLibrary.WinControls.MethodEntryControls.MethodDataEntryLauncher. _
                               AttributeType.Protocol, _1000HrSampleBindingSource, My.Application.gbl_RegistrationUnitGUID, Nothing)
            ctlAvgCWDCount1HR612.Dock = DockStyle.Top
            pnlCWDNumTran.Controls.Add(ctlAvgCWDCount1HR612)
            ctlAvgCWDCount1HR612.BringToFront()
            'avg156-1in cwd count 1HR 13
            Dim ctlAvgCWDCount1HR120 As Control = PELTALIN.ClassLibrary.WinControls.MethodEntryControls.DataEntryControl.GetAttributeBox( _
                   My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.SampleAttribute. _
                       FindBySampleAtt_GUID(New System.Guid("5ac3f7f5-6ec5-40ab-bd6f-6fe5aba51cb8")), _
                           My.Application.CurrentPELTALINDataInstance, _
                           PELTALIN.ClassLibrary.WinControls.MethodEntryControls.MethodDataEntryLauncher. _
                               AttributeType.Protocol, _1000HrSampleBindingSource, My.Application.gbl_RegistrationUnitGUID, Nothing)
            ctlAvgCWDCount1HR120.Dock = DockStyle.Top
            pnlCWDNumTran.Controls.Add(ctlAvgCWDCount1HR120)
            ctlAvgCWDCount1HR120.BringToFront()
            'avg156-1in cwd count 1HR 23
            Dim ctlAvgCWDCount1HR230 As Control = PELTALIN.ClassLibrary.WinControls.MethodEntryControls.DataEntryControl.GetAttributeBox( _
                   My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.SampleAttribute. _
                       FindBySampleAtt_GUID(New System.Guid("567d1c39-4d4b-407b-97bd-ad974c61b514")), _
                           My.Application.CurrentPELTALINDataInstance, _
                           PELTALIN.ClassLibrary.WinControls.MethodEntryControls.MethodDataEntryLauncher. _
                               AttributeType.Protocol, _1000HrSampleBindingSource, My.Application.gbl_RegistrationUnitGUID, Nothing)
            ctlAvgCWDCount1HR230.Dock = DockStyle.Top
            ' The same docking rule applies per panel. Each panel's stack starts fresh with its
            ' own first box at the top.
            pnlCWDTranLen.Controls.Add(ctlAvgCWDCount1HR230)
            ctlAvgCWDCount1HR230.BringToFront()
            'avg156-1in CWD TL 118
            Dim ctlAvgCWDTL118 As Control = PELTALIN.ClassLibrary.WinControls.MethodEntryControls.DataEntryControl.GetAttributeBox( _
                   My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.SampleAttribute. _
                       FindBySampleAtt_GUID(New System.Guid("b548c6d2-2098-4390-9acd-26b9cee03e24")), _
                           My.Application.CurrentPELTALINDataInstance, _
                           PELTALIN.ClassLibrary.WinControls.MethodEntryControls.MethodDataEntryLauncher. _
                               AttributeType.Protocol, _1000HrSampleBindingSource, My.Application.gbl_RegistrationUnitGUID, Nothing)
            ctlAvgCWDTL118.Dock = DockStyle.Top
            pnlCWDTranLen.Controls.Add(ctlAvgCWDTL118)
            ctlAvgCWDTL118.BringToFront()
            'avg156-1in CWD TL 12
            Dim ctlAvgCWDTL612 As Control = PELTALIN.ClassLibrary.WinControls.MethodEntryControls.DataEntryControl.GetAttributeBox( _
                   My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.SampleAttribute. _
                       FindBySampleAtt_GUID(New System.Guid("9bda3192-e4da-4f0d-882b-e161de8234e0")), _
                           My.Application.CurrentPELTALINDataInstance, _
                           PELTALIN.ClassLibrary.WinControls.MethodEntryControls.MethodDataEntryLauncher. _
                               AttributeType.Protocol, _1000HrSampleBindingSource, My.Application.gbl_RegistrationUnitGUID, Nothing)
            ctlAvgCWDTL612.Dock = DockStyle.Top
            pnlCWDTranLen.Controls.Add(ctlAvgCWDTL612)
            ctlAvgCWDTL612.BringToFront()
            'avg156-1in CWD TL 13
            Dim ctlAvgCWDTL130 As Control = PELTALIN.ClassLibrary.WinControls.MethodEntryControls.DataEntryControl.GetAttributeBox( _
                   My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.SampleAttribute. _
                       FindBySampleAtt_GUID(New System.Guid("c2f99c96-0bb8-4a93-a0cf-5e3773c76a1b")), _
                           My.Application.CurrentPELTALINDataInstance, _
                           PELTALIN.ClassLibrary.WinControls.MethodEntryControls.MethodDataEntryLauncher. _
                               AttributeType.Protocol, _1000HrSampleBindingSource, My.Application.gbl_RegistrationUnitGUID, Nothing)
            ctlAvgCWDTL130.Dock = DockStyle.Top
            pnlCWDTranLen.Controls.Add(ctlAvgCWDTL130)
            ctlAvgCWDTL130.BringToFront()
            '''''''''''''''''''''''''''''''''''''''
            'DuffLitt Sample Attributes
            '''''''''''''''''''''''''''''''''''''''
            'avg litt dep
            Dim ctlAvgLittDepth As Control = PELTALIN.ClassLibrary.WinControls.MethodEntryControls.DataEntryControl.GetAttributeBox( _
                   My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.SampleAttribute. _
                       FindBySampleAtt_GUID(New System.Guid("b5553d45-341c-41de-b08f-939c7bedc89c")), _
                           My.Application.CurrentPELTALINDataInstance, _
                           PELTALIN.ClassLibrary.WinControls.MethodEntryControls.MethodDataEntryLauncher. _
                               AttributeType.Protocol, _DuffLittSampleBindingSource, My.Application.gbl_RegistrationUnitGUID, Nothing)
            ctlAvgLittDepth.Dock = DockStyle.Top
            pnlDuffLittSampAttr.Controls.Add(ctlAvgLittDepth)
            ctlAvgLittDepth.BringToFront()
            'avg duff dep
            Dim ctlAvgDuffDepth As Control = PELTALIN.ClassLibrary.WinControls.MethodEntryControls.DataEntryControl.GetAttributeBox( _
                   My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.SampleAttribute. _
                       FindBySampleAtt_GUID(New System.Guid("54f76164-7e34-4450-ab5b-ddb012248d8b")), _
                           My.Application.CurrentPELTALINDataInstance, _
                           PELTALIN.ClassLibrary.WinControls.MethodEntryControls.MethodDataEntryLauncher. _
                               AttributeType.Protocol, _DuffLittSampleBindingSource, My.Application.gbl_RegistrationUnitGUID, Nothing)
            ctlAvgDuffDepth.Dock = DockStyle.Top
            pnlDuffLittSampAttr.Controls.Add(ctlAvgDuffDepth)
            ctlAvgDuffDepth.BringToFront()
            'num 2nd time lag
            Dim ctl2ndLagNum As Control = PELTALIN.ClassLibrary.WinControls.MethodEntryControls.DataEntryControl.GetAttributeBox( _
                   My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.SampleAttribute. _
                       FindBySampleAtt_GUID(New System.Guid("ca7a53f2-f936-4a2a-af4e-e6414f126ecd")), _
                           My.Application.CurrentPELTALINDataInstance, _
                           PELTALIN.ClassLibrary.WinControls.MethodEntryControls.MethodDataEntryLauncher. _
                               AttributeType.Protocol, _DuffLittSampleBindingSource, My.Application.gbl_RegistrationUnitGUID, Nothing)
            ctl2ndLagNum.Dock = DockStyle.Top
            pnlDuffLittSampAttr.Controls.Add(ctl2ndLagNum)
            ctl2ndLagNum.BringToFront()
            'num 100-hr time lag
            Dim ctl100LagNum As Control = PELTALIN.ClassLibrary.WinControls.MethodEntryControls.DataEntryControl.GetAttributeBox( _
                   My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.SampleAttribute. _
                       FindBySampleAtt_GUID(New System.Guid("5aa8ffd9-4900-4f70-9392-f44e8cb00958")), _
                           My.Application.CurrentPELTALINDataInstance, _
                           PELTALIN.ClassLibrary.WinControls.MethodEntryControls.MethodDataEntryLauncher. _
                               AttributeType.Protocol, _DuffLittSampleBindingSource, My.Application.gbl_RegistrationUnitGUID, Nothing)
            ctl100LagNum.Dock = DockStyle.Top
            pnlDuffLittSampAttr1.Controls.Add(ctl100LagNum)
            ctl100LagNum.BringToFront()
            'Avg Sample Depth 100hr
            Dim ctlAvgSampDep100Lag As Control = PELTALIN.ClassLibrary.WinControls.MethodEntryControls.DataEntryControl.GetAttributeBox( _
                   My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.SampleAttribute. _
                       FindBySampleAtt_GUID(New System.Guid("629a452b-7d5c-4bbc-bf5f-aca492a04850")), _
                           My.Application.CurrentPELTALINDataInstance, _
                           PELTALIN.ClassLibrary.WinControls.MethodEntryControls.MethodDataEntryLauncher. _
                               AttributeType.Protocol, _DuffLittSampleBindingSource, My.Application.gbl_RegistrationUnitGUID, Nothing)
            ctlAvgSampDep100Lag.Dock = DockStyle.Top
            pnlDuffLittSampAttr1.Controls.Add(ctlAvgSampDep100Lag)
            ctlAvgSampDep100Lag.BringToFront()
            'Time Lag 1000 fuels
            Dim ctlTimeLag1000 As Control = PELTALIN.ClassLibrary.WinControls.MethodEntryControls.DataEntryControl.GetAttributeBox( _
                    My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.SampleAttribute. _
                        FindBySampleAtt_GUID(New System.Guid("6f186723-b37c-4d4c-ae7a-aff97ccf19ec")), _
                            My.Application.CurrentPELTALINDataInstance, _
                            PELTALIN.ClassLibrary.WinControls.MethodEntryControls.MethodDataEntryLauncher. _
                                AttributeType.Protocol, _DuffLittSampleBindingSource, My.Application.gbl_RegistrationUnitGUID, Nothing)
            ctlTimeLag1000.Dock = DockStyle.Top
            pnlDuffLittSampAttr1.Controls.Add(ctlTimeLag1000)
            ctlTimeLag1000.BringToFront()
            'Class 3 Time Lag, Diameter 1-3 Inch
            Dim ctlAvgSampDepClass4Diam As Control = PELTALIN.ClassLibrary.WinControls.MethodEntryControls.DataEntryControl.GetAttributeBox( _
                    My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.SampleAttribute. _
                        FindBySampleAtt_GUID(New System.Guid("74ca0be8-648e-4431-91c8-81375d204a1e")), _
                            My.Application.CurrentPELTALINDataInstance, _
                            PELTALIN.ClassLibrary.WinControls.MethodEntryControls.MethodDataEntryLauncher. _
                                AttributeType.Protocol, _DuffLittSampleBindingSource, My.Application.gbl_RegistrationUnitGUID, Nothing)
            ctlAvgSampDepClass4Diam.Dock = DockStyle.Top
            pnlDuffLittSampAttr1.Controls.Add(ctlAvgSampDepClass4Diam)
            ctlAvgSampDepClass4Diam.BringToFront()

            ''''''''''''''''''''''''''''''''''''''''''
            'add datagridview attributes
            ''''''''''''''''''''''''''''''''''''''''''
            Dim FineMethodAttribute As Control = ClassLibrary.WinControls.MethodEntryControls.MethodDataEntryLauncher.GetMethodAttributeDataEntryControl _
                (_FineMethodRow.Method_GUID, My.Application.CurrentPELTALINDataInstance, _FineTableAdapter, My.Application.gbl_RegistrationUnitGUID, True, My.Application.gbl_UserAccessLevel)

            FineMethodAttribute.Dock = DockStyle.Fill

            ' The grid inside is modified before the control is added to its panel.
            ' ModifySurfaceFuelsFine finds the grid by searching the control's own children, so it
            ' does not need the panel.
            ModifySurfaceFuelsFine(FineMethodAttribute)
            pnlFine.Controls.Add(FineMethodAttribute)

            ''''''
            Dim Hr1000MethodAttribute As Control = ClassLibrary.WinControls.MethodEntryControls.MethodDataEntryLauncher.GetMethodAttributeDataEntryControl _
                (_1000HrMethodRow.Method_GUID, My.Application.CurrentPELTALINDataInstance, _1000HrTableAdapter, My.Application.gbl_RegistrationUnitGUID, True, My.Application.gbl_UserAccessLevel)

            Hr1000MethodAttribute.Dock = DockStyle.Fill

            ' Swaps the CWDFuConSt column of the 1000Hr grid for a combo box in the same way as on
            ' the Fine grid.
            ModifySurfaceFuelsCWD(Hr1000MethodAttribute)
            pnl1000Hr.Controls.Add(Hr1000MethodAttribute)

            '''''''''''
            Dim DuffLittMethodAttribute As Control = ClassLibrary.WinControls.MethodEntryControls.MethodDataEntryLauncher.GetMethodAttributeDataEntryControl _
                (_DuffLittMethodRow.Method_GUID, My.Application.CurrentPELTALINDataInstance, _DuffLittTableAdapter, My.Application.gbl_RegistrationUnitGUID, True, My.Application.gbl_UserAccessLevel)

            DuffLittMethodAttribute.Dock = DockStyle.Fill

            ' Swaps the DLFuConSt column of the DuffLitt grid for a combo box bound to the
            ' FuelConstants_DL table.
            ModifySurfaceFuelsDL(DuffLittMethodAttribute)
            pnlDuffLitt.Controls.Add(DuffLittMethodAttribute)


            ' All six tables are handed to the base control. HasChanges below defers to the base
            ' after EndEdit, so a table left out here would not count toward unsaved changes.
            AddDataTable(_FineTableAdapter.MethodAttributeDataTable)
            AddDataTable(_FineTableAdapter.SampleAttributeDataTable)
            AddDataTable(_1000HrTableAdapter.MethodAttributeDataTable)
            AddDataTable(_1000HrTableAdapter.SampleAttributeDataTable)
            AddDataTable(_DuffLittTableAdapter.MethodAttributeDataTable)
            AddDataTable(_DuffLittTableAdapter.SampleAttributeDataTable)


            ' Runs once at the end of Load, so errors already stored on loaded rows, and grid rows
            ' with an empty fuel constant, are flagged as soon as the control opens.
            ShowErrors()

        Catch ex As Exception
            ' Anything that fails during Load is logged here. Controls built before the failure
            ' stay in place, and the rest of the setup is skipped.
            ExceptionHandling.LogExceptionInFormLoad(ex, False)
        End Try

    End Sub

#End Region


#Region "DataTableAdapter Event Handlers"
    ''' <summary>
    ''' Shared by all three sample sources. On a successful binding ErrorText is empty, and SetError
    ''' with an empty string clears the control's error icon. A failed push or pull puts the message
    ''' on the very control bound to it.
    ''' </summary>
    Private Sub BindingSource_BindingComplete(ByVal sender As Object, ByVal e As BindingCompleteEventArgs)
        Try
            ErrorProvider.SetError(e.Binding.Control, e.ErrorText)
        Catch ex As Exception
            ExceptionHandling.LogExceptionInHandler(ex, False)
        End Try
    End Sub

    ''' <summary>
    ''' Keeps chkVisited in step with the current Fine row. DBNull shows as Indeterminate, and any
    ''' other value is converted with CBool. All three sources write to this one box, so whichever
    ''' raises its event last decides what it shows.
    ''' </summary>
    Private Sub _FinesampleBindingSource_ListChanged(ByVal sender As Object, ByVal e As System.ComponentModel.ListChangedEventArgs) _
            Handles _FineSampleBindingSource.ListChanged
        ' Current is Nothing, or not a DataRowView, while the list is empty. In that case the box
        ' is left as it was.
        If TypeOf _FineSampleBindingSource.Current Is DataRowView Then
            If IsDBNull(CType(_FineSampleBindingSource.Current, DataRowView)("Visited")) Then
                ' Changing CheckState raises CheckStateChanged. That handler relabels the box and
                ' calls EndEdit on all three sources, so a row sync can also commit pending edits.
                chkVisited.CheckState = CheckState.Indeterminate
            Else
                chkVisited.Checked = CBool(CType(_FineSampleBindingSource.Current, DataRowView)("Visited"))
            End If
        End If
    End Sub

    ''' <summary>
    ''' Does the same as the ListChanged handler, but for a change to the Fine source's current item
    ''' or its values.
    ''' </summary>
    Private Sub _FinesampleBindingSource_CurrentChanged(ByVal sender As Object, ByVal e As System.EventArgs) _
            Handles _FineSampleBindingSource.CurrentItemChanged
        If TypeOf _FineSampleBindingSource.Current Is DataRowView Then
            If IsDBNull(CType(_FineSampleBindingSource.Current, DataRowView)("Visited")) Then
                chkVisited.CheckState = CheckState.Indeterminate
            Else
                chkVisited.Checked = CBool(CType(_FineSampleBindingSource.Current, DataRowView)("Visited"))
            End If
        End If
    End Sub

    ''' <summary>
    ''' Syncs chkVisited from the 1000Hr current row. If the Fine row holds True and this row holds
    ''' DBNull, and this event fires after the Fine one, the box shows Indeterminate.
    ''' </summary>
    Private Sub _1000HrSampleBindingSource_ListChanged(ByVal sender As Object, ByVal e As System.ComponentModel.ListChangedEventArgs) _
    Handles _1000HrSampleBindingSource.ListChanged
        If TypeOf _1000HrSampleBindingSource.Current Is DataRowView Then
            If IsDBNull(CType(_1000HrSampleBindingSource.Current, DataRowView)("Visited")) Then
                chkVisited.CheckState = CheckState.Indeterminate
            Else
                chkVisited.Checked = CBool(CType(_1000HrSampleBindingSource.Current, DataRowView)("Visited"))
            End If
        End If
    End Sub

    ''' <summary>
    ''' Syncs chkVisited from the 1000Hr source whenever its current item or a value in it changes.
    ''' </summary>
    Private Sub _1000HrSampleBindingSource_CurrentChanged(ByVal sender As Object, ByVal e As System.EventArgs) _
            Handles _1000HrSampleBindingSource.CurrentItemChanged
        If TypeOf _1000HrSampleBindingSource.Current Is DataRowView Then
            If IsDBNull(CType(_1000HrSampleBindingSource.Current, DataRowView)("Visited")) Then
                chkVisited.CheckState = CheckState.Indeterminate
            Else
                chkVisited.Checked = CBool(CType(_1000HrSampleBindingSource.Current, DataRowView)("Visited"))
            End If
        End If
    End Sub

    ''' <summary>
    ''' Syncs chkVisited from the DuffLitt current row, with the same DBNull to Indeterminate
    ''' mapping.
    ''' </summary>
    Private Sub _DuffLittSampleBindingSource_ListChanged(ByVal sender As Object, ByVal e As System.ComponentModel.ListChangedEventArgs) _
        Handles _DuffLittSampleBindingSource.ListChanged
        If TypeOf _DuffLittSampleBindingSource.Current Is DataRowView Then
            If IsDBNull(CType(_DuffLittSampleBindingSource.Current, DataRowView)("Visited")) Then
                chkVisited.CheckState = CheckState.Indeterminate
            Else
                chkVisited.Checked = CBool(CType(_DuffLittSampleBindingSource.Current, DataRowView)("Visited"))
            End If
        End If
    End Sub

    ''' <summary>
    ''' Syncs chkVisited from the DuffLitt source whenever its current item changes.
    ''' </summary>
    Private Sub _DuffLittSampleBindingSource_CurrentChanged(ByVal sender As Object, ByVal e As System.EventArgs) _
            Handles _DuffLittSampleBindingSource.CurrentItemChanged
        If TypeOf _DuffLittSampleBindingSource.Current Is DataRowView Then
            If IsDBNull(CType(_DuffLittSampleBindingSource.Current, DataRowView)("Visited")) Then
                chkVisited.CheckState = CheckState.Indeterminate
            Else
                chkVisited.Checked = CBool(CType(_DuffLittSampleBindingSource.Current, DataRowView)("Visited"))
            End If
        End If
    End Sub

#End Region

#Region " Toolbar Buttons "
    ''' <summary>
    ''' Only shows the fuel constants menu button. Editing happens through the three FWD, CWD and DL
    ''' items below.
    ''' </summary>
    Private Sub mnbFuelConstants_Activate(ByVal sender As Object, ByVal e As EventArgs) _
        Handles mnbFuelConstants.Activate
        Try
            mnbFuelConstants.Show()

        Catch ex As Exception
            ExceptionHandling.LogExceptionInHandler(ex, False)
        End Try
    End Sub

    ''' <summary>
    ''' Saves the cursor and restores it in Finally, so the wait cursor is cleared even when
    ''' Save_Changes throws.
    ''' </summary>
    Private Sub mnbSave_Activate(ByVal sender As Object, ByVal e As EventArgs) _
        Handles mnbSave.Activate
        Dim OriginalMouse As Cursor = Nothing
        Try
            OriginalMouse = Cursor.Current
            Cursor.Current = Cursors.WaitCursor

            ' Moving focus to the toolbar first makes the control being edited lose focus, so its
            ' Validating and Validated events run and commit its value before the save reads the
            ' tables. For chkVisited, these events write Visited into all three current rows.
            tbrDetail.Focus()
            Save_Changes()

        Catch ex As Exception
            ExceptionHandling.LogExceptionInHandler(ex, False)
        Finally
            Cursor.Current = OriginalMouse
        End Try
    End Sub

    Private Sub mnbCancel_Activate(ByVal sender As Object, ByVal e As EventArgs) _
        Handles mnbCancel.Activate
        Dim OriginalMouse As Cursor = Nothing
        Try
            OriginalMouse = Cursor.Current
            Cursor.Current = Cursors.WaitCursor

            ' Focus moves first so the edit in progress ends before Cancel_Changes from the base
            ' control runs.
            tbrDetail.Focus()
            Cancel_Changes()

        Catch ex As Exception
            ExceptionHandling.LogExceptionInHandler(ex, False)
        Finally
            Cursor.Current = OriginalMouse
        End Try
    End Sub

    Private Sub mnbDelete_Activate(ByVal sender As Object, ByVal e As EventArgs) _
        Handles mnbDelete.Activate
        Dim OriginalMouse As Cursor = Nothing
        Try
            OriginalMouse = Cursor.Current
            Cursor.Current = Cursors.WaitCursor

            ' Focus moves first so the grid's current edit is committed before Delete_Records
            ' looks at CurrentRow.
            tbrDetail.Focus()
            Delete_Records()

        Catch ex As Exception
            ExceptionHandling.LogExceptionInHandler(ex, False)
        Finally
            Cursor.Current = OriginalMouse
        End Try
    End Sub

    ''' <summary>
    ''' Saves first and opens the FWD fuel constants editor only if that save succeeds. When the
    ''' editor reports saved changes, the Fine method-attribute table is emptied and read back from
    ''' the database.
    ''' </summary>
    Private Sub mnbFuelConstantsFWD_Edit_Activate(ByVal sender As Object, ByVal e As System.EventArgs) _
        Handles mnbFuelConstantsFWD_Edit.Activate
        Try
            If Save_Changes() Then
                ' Using disposes the dialog once it closes, whether or not the refill below
                ' succeeds.
                Using objFuelConstants As New PELTALIN.DataCapture.FuelConstants.FuelConstants_FWD_Builder
                objFuelConstants.ShowDialog()
                If objFuelConstants.ChangesSaved Then

                    ' Rows.Clear removes the rows outright instead of marking them Deleted. The
                    ' table is emptied without recording any deletes, and the refill starts from
                    ' nothing.
                    _FineTableAdapter.MethodAttributeDataTable.Rows.Clear()

                    ' The SQL Server editions are read through a SqlDataAdapter, and SQLCE
                    ' through a SqlCeDataAdapter. If the adapter is not of the type cast to, an
                    ' InvalidCastException reaches the outer Catch. On a database error the select
                    ' text is logged and the table is left cleared.
                    If My.Application.InstanceType = DatabaseInstanceType.SQLServer OrElse My.Application.InstanceType = DatabaseInstanceType.SQLServerManyTables Then
                        Dim sqlDa As SqlDataAdapter =
                            DirectCast(_FineTableAdapter.MethodAttributeDataAdapter, SqlDataAdapter)
                        Try
                            ' The refill runs only when a Fine sample row exists. With no sample
                            ' rows, the method table stays empty after the clear.
                            If _FineTableAdapter.SampleAttributeDataTable.Rows.Count > 0 Then
                                sqlDa.Fill(_FineTableAdapter.MethodAttributeDataTable)
                            End If
                        Catch ex As SqlException
                            ExceptionHandling.LogWarning("Select command: " & sqlDa.SelectCommand.CommandText)
                            ExceptionHandling.LogExceptionInHandler(ex, False)
                            Exit Sub
                        End Try
                    ElseIf My.Application.InstanceType = DatabaseInstanceType.SQLCE Then
                        Dim sqlCeDa As SqlCeDataAdapter =
                            DirectCast(_FineTableAdapter.MethodAttributeDataAdapter, SqlCeDataAdapter)
                        Try
                            If _FineTableAdapter.SampleAttributeDataTable.Rows.Count > 0 Then
                                sqlCeDa.Fill(_FineTableAdapter.MethodAttributeDataTable)
                            End If
                        Catch ex As SqlCeException
                            ExceptionHandling.LogWarning("Select command: " & sqlCeDa.SelectCommand.CommandText)
                            ExceptionHandling.LogExceptionInHandler(ex, False)
                            Exit Sub
                        End Try
                    End If

                End If
                End Using
            End If

        Catch ex As Exception
            'Log Exception
            ExceptionHandling.LogExceptionInHandler(ex, False)
        End Try
    End Sub

    ''' <summary>
    ''' Does the same as the FWD handler, for the CWD constants editor and the 1000Hr adapter. If
    ''' the save fails, the editor is not shown.
    ''' </summary>
    Private Sub mnbFuelContstantsCWD_Edit_Activate(ByVal sender As Object, ByVal e As System.EventArgs) _
        Handles mnbFuelContstantsCWD_Edit.Activate
        Try
            If Save_Changes() Then
                Using objFuelConstants As New PELTALIN.DataCapture.FuelConstants.FuelConstants_CWD_Builder
                objFuelConstants.ShowDialog()
                If objFuelConstants.ChangesSaved Then
                    ' Emptied without marking rows Deleted, so the Fill below sees a blank table.
                    _1000HrTableAdapter.MethodAttributeDataTable.Rows.Clear()

                    ' An instance type other than these three leaves the table cleared with no
                    ' refill. The same holds in the FWD and DL handlers.
                    If My.Application.InstanceType = DatabaseInstanceType.SQLServer OrElse My.Application.InstanceType = DatabaseInstanceType.SQLServerManyTables Then
                        Dim sqlDa As SqlDataAdapter =
                            DirectCast(_1000HrTableAdapter.MethodAttributeDataAdapter, SqlDataAdapter)
                        Try
                            If _1000HrTableAdapter.SampleAttributeDataTable.Rows.Count > 0 Then
                                sqlDa.Fill(_1000HrTableAdapter.MethodAttributeDataTable)
                            End If
                        Catch ex As SqlException
                            ExceptionHandling.LogWarning("Select command: " & sqlDa.SelectCommand.CommandText)
                            ExceptionHandling.LogExceptionInHandler(ex, False)
                            Exit Sub
                        End Try
                    ElseIf My.Application.InstanceType = DatabaseInstanceType.SQLCE Then
                        Dim sqlCeDa As SqlCeDataAdapter =
                            DirectCast(_1000HrTableAdapter.MethodAttributeDataAdapter, SqlCeDataAdapter)
                        Try
                            If _1000HrTableAdapter.SampleAttributeDataTable.Rows.Count > 0 Then
                                sqlCeDa.Fill(_1000HrTableAdapter.MethodAttributeDataTable)
                            End If
                        Catch ex As SqlCeException
                            ExceptionHandling.LogWarning("Select command: " & sqlCeDa.SelectCommand.CommandText)
                            ExceptionHandling.LogExceptionInHandler(ex, False)
                            Exit Sub
                        End Try
                    End If
                End If
                End Using
            End If

        Catch ex As Exception
            'Log Exception
            ExceptionHandling.LogExceptionInHandler(ex, False)
        End Try
    End Sub

    ''' <summary>
    ''' Does the same as the FWD handler, for the duff and litter constants editor and the DuffLitt
    ''' adapter.
    ''' </summary>
    Private Sub mnbFuelConstantsDL_Edit_Activate(ByVal sender As Object, ByVal e As System.EventArgs) _
        Handles mnbFuelConstantsDL_Edit.Activate
        Try
            If Save_Changes() Then
                Using objFuelConstants As New PELTALIN.DataCapture.FuelConstants.FuelConstants_DL_Builder
                objFuelConstants.ShowDialog()
                If objFuelConstants.ChangesSaved Then
                    ' Cleared the same way, so only the rows read back by the Fill below remain.
                    _DuffLittTableAdapter.MethodAttributeDataTable.Rows.Clear()

                    If My.Application.InstanceType = DatabaseInstanceType.SQLServer OrElse My.Application.InstanceType = DatabaseInstanceType.SQLServerManyTables Then
                        Dim sqlDa As SqlDataAdapter =
                            DirectCast(_DuffLittTableAdapter.MethodAttributeDataAdapter, SqlDataAdapter)
                        Try
                            If _DuffLittTableAdapter.SampleAttributeDataTable.Rows.Count > 0 Then
                                sqlDa.Fill(_DuffLittTableAdapter.MethodAttributeDataTable)
                            End If
                        Catch ex As SqlException
                            ExceptionHandling.LogWarning("Select command: " & sqlDa.SelectCommand.CommandText)
                            ExceptionHandling.LogExceptionInHandler(ex, False)
                            Exit Sub
                        End Try
                    ElseIf My.Application.InstanceType = DatabaseInstanceType.SQLCE Then
                        Dim sqlCeDa As SqlCeDataAdapter =
                            DirectCast(_DuffLittTableAdapter.MethodAttributeDataAdapter, SqlCeDataAdapter)
                        Try
                            If _DuffLittTableAdapter.SampleAttributeDataTable.Rows.Count > 0 Then
                                sqlCeDa.Fill(_DuffLittTableAdapter.MethodAttributeDataTable)
                            End If
                        Catch ex As SqlCeException
                            ExceptionHandling.LogWarning("Select command: " & sqlCeDa.SelectCommand.CommandText)
                            ExceptionHandling.LogExceptionInHandler(ex, False)
                            Exit Sub
                        End Try
                    End If
                End If
                End Using
            End If

        Catch ex As Exception
            'Log Exception
            ExceptionHandling.LogExceptionInHandler(ex, False)
        End Try
    End Sub


#End Region

#Region " AbstractControl Overrides "

    ''' <summary>
    ''' Walks the control tree depth first and calls EndEdit on every DataEntryControl it finds,
    ''' nested ones included. Each call goes through EndDataEntryEdits, which has its own Try, so
    ''' one failing control does not stop the walk over the rest.
    ''' </summary>
    Private Sub EndEdits(ByVal iControl As Control)
        For Each ctl As Control In iControl.Controls
            EndEdits(ctl)
            If TypeOf (ctl) Is PELTALIN.ClassLibrary.WinControls.MethodEntryControls.DataEntryControl Then
                EndDataEntryEdits(CType(ctl, PELTALIN.ClassLibrary.WinControls.MethodEntryControls.DataEntryControl))
            End If
        Next

    End Sub

    ''' <summary>
    ''' Commits the entry controls first, then the three sample binding sources. Values pushed by
    ''' the entry controls are therefore in the rows before the sources end their current edits.
    ''' ShowErrors and HasChanges both call this before they read the tables.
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
    ''' Wraps one control's EndEdit so an exception is logged for that control only.
    ''' </summary>
    Private Sub EndDataEntryEdits(ByVal DataEntryControl As PELTALIN.ClassLibrary.WinControls.MethodEntryControls.DataEntryControl)
        Try
            DataEntryControl.EndEdit()
        Catch ex As Exception
            ExceptionHandling.LogExceptionInFunction(ex, False)
        End Try
    End Sub

#End Region

#Region " BeginCollection methods "
    ''' <summary>
    ''' Passing Nothing means no table is skipped, so every empty sample table gets a blank row
    ''' while the button is checked.
    ''' </summary>
    Private Sub btnBeginCollection_Activate(ByVal sender As Object, ByVal e As EventArgs) _
        Handles btnBeginCollection.Activate
        Try
            BeginCollection(Nothing)
        Catch ex As Exception
            ExceptionHandling.LogExceptionInHandler(ex, False)
        End Try
    End Sub
    ''' <summary>
    ''' Does nothing unless btnBeginCollection is checked. For each sample table that is empty and
    ''' is not the table passed in, it adds one blank row. If the DuffLitt adapter raises with its
    ''' own table while all three are empty, Fine and 1000Hr get a row each and DuffLitt is left
    ''' alone.
    ''' </summary>
    Private Sub BeginCollection(ByVal table As DataTable)
        If btnBeginCollection.Checked Then
            'Add a row to the table


            If _1000HrTableAdapter.SampleAttributeDataTable.Rows.Count = 0 AndAlso _
             (table Is Nothing OrElse Not table.Equals(_1000HrTableAdapter.SampleAttributeDataTable)) Then

                ' NewRow takes the table's column defaults, and Rows.Add puts the row in the Added
                ' state. The new row is then sent by the next save.
                _1000HrTableAdapter.SampleAttributeDataTable.Rows.Add(_1000HrTableAdapter.SampleAttributeDataTable.NewRow)

            End If

            If _DuffLittTableAdapter.SampleAttributeDataTable.Rows.Count = 0 AndAlso _
              (table Is Nothing OrElse Not table.Equals(_DuffLittTableAdapter.SampleAttributeDataTable)) Then

                _DuffLittTableAdapter.SampleAttributeDataTable.Rows.Add(_DuffLittTableAdapter.SampleAttributeDataTable.NewRow)

            End If

            If _FineTableAdapter.SampleAttributeDataTable.Rows.Count = 0 AndAlso _
             (table Is Nothing OrElse Not table.Equals(_FineTableAdapter.SampleAttributeDataTable)) Then
                _FineTableAdapter.SampleAttributeDataTable.Rows.Add(_FineTableAdapter.SampleAttributeDataTable.NewRow)

            End If

        End If
    End Sub

    ''' <summary>
    ''' Acts only on the first BeginCollection while the button is unchecked. Once checked, later
    ''' events from any adapter add no rows here.
    ''' </summary>
    Private Sub _DataTableTableAdapter_BeginCollection(ByVal sender As Object, _
                                                   ByVal table As DataTable)
        'Check the begin collection button if it is not checked
        Try
            If Not btnBeginCollection.Checked Then
                ' Checked before BeginCollection runs, because BeginCollection only adds rows
                ' while the button is checked.
                btnBeginCollection.Checked = True
                BeginCollection(table)
            End If
        Catch ex As Exception
            ExceptionHandling.LogExceptionInFunction(ex, False)
        End Try
    End Sub

    ''' <summary>
    ''' After a cancel, the button is unchecked only when all three sample tables have no rows. If
    ''' any table kept a row, collection stays begun.
    ''' </summary>
    Private Sub OnCancelChanges(ByVal sender As Object)
        'Uncheck the Begin Collection button if the table has no data and no new row is being entered
        Try
            If btnBeginCollection.Checked And _
                _FineTableAdapter.SampleAttributeDataTable.Rows.Count = 0 And _
                _1000HrTableAdapter.SampleAttributeDataTable.Rows.Count = 0 And _
                _DuffLittTableAdapter.SampleAttributeDataTable.Rows.Count = 0 Then
                btnBeginCollection.Checked = False
            End If

        Catch ex As Exception
            ExceptionHandling.LogExceptionInFunction(ex, False)
        End Try
    End Sub

#End Region

#Region "Error Handling"
    ''' <summary>
    ''' Commits pending edits, asks each adapter to show its own errors, rebuilds chkVisited's error
    ''' from the Visited column errors, then checks that every bound grid row has a fuel constant.
    ''' HasErrors runs it first, so the errors set here decide whether a save may go ahead.
    ''' </summary>
    Private Sub ShowErrors()
        Try
            ' Without this, a value still being typed would not be in the row yet when the checks
            ' below read it.
            EndEdit()

            _FineTableAdapter.ShowErrors()
            _1000HrTableAdapter.ShowErrors()
            _DuffLittTableAdapter.ShowErrors()
            ErrorProvider.SetError(chkVisited, "")

            ' All three sample sources write the same chkVisited error. It is cleared once above and
            ' only a non-empty error is set, so a clean row does not hide an error set by an earlier
            ' table.
            For Each rowView As DataRowView In _FineSampleBindingSource
                For Each C As DataColumn In rowView.Row.Table.Columns

                    Select Case C.ColumnName
                        Case "Visited"
                            If rowView.Row.GetColumnError(C) <> "" Then ErrorProvider.SetError(chkVisited, rowView.Row.GetColumnError(C))
                        Case Else
                    End Select
                Next
            Next
            For Each rowView As DataRowView In _1000HrSampleBindingSource
                For Each C As DataColumn In rowView.Row.Table.Columns

                    Select Case C.ColumnName
                        Case "Visited"
                            If rowView.Row.GetColumnError(C) <> "" Then ErrorProvider.SetError(chkVisited, rowView.Row.GetColumnError(C))
                        Case Else
                    End Select
                Next
            Next

            For Each rowView As DataRowView In _DuffLittSampleBindingSource
                For Each C As DataColumn In rowView.Row.Table.Columns

                    Select Case C.ColumnName
                        Case "Visited"
                            If rowView.Row.GetColumnError(C) <> "" Then ErrorProvider.SetError(chkVisited, rowView.Row.GetColumnError(C))
                        Case Else
                    End Select
                Next
            Next

            ' Finds the first DataGridView inside the Fine panel with this file's own depth-first
            ' search.
            Dim ctlFine As DataGridView = GetDataGridViewInControl(pnlFine)
            ' The check runs only when the grid has the fuel-constant column by that name.
            ' ModifySurfaceFuelsFine keeps the Name when it swaps in the combo column, so this
            ' still matches after the swap.
            If ctlFine.Columns.Contains("FWDFuConSt") Then
                For Each DataGridViewRow As DataGridViewRow In ctlFine.Rows
                    ' Only rows bound to a DataRowView are checked, so the grid's blank new-row
                    ' placeholder, which has no bound DataRowView, is skipped.
                    If TypeOf DataGridViewRow.DataBoundItem Is DataRowView Then
                        Dim rowView As DataRowView = DirectCast(DataGridViewRow.DataBoundItem, DataRowView)
                        Dim Cell As DataGridViewCell = DataGridViewRow.Cells("FWDFuConSt")
                        ' Uses the formatted value, the text shown. A combo cell holding DBNull
                        ' formats to an empty string and fails the check.
                        If Cell.FormattedValue.ToString.Length = 0 Then
                            Cell.ErrorText = "You must select a valid fuels constant."
                            ErrorProvider.SetError(ctlFine, "You must select a valid fuels constant.")
                            ' Putting the error on the DataRow as well is what makes
                            ' MethodAttributeDataTable.HasErrors true, and HasErrors reads that
                            ' flag to block the save.
                            rowView.Row.SetColumnError("FWDFuConSt", "You must select a valid fuels constant.")
                        End If
                    End If
                Next
            End If

            ' Runs the same fuel-constant check on the 1000Hr grid for its CWDFuConSt column.
            Dim ctl1000Hr As DataGridView = GetDataGridViewInControl(pnl1000Hr)
            If ctl1000Hr.Columns.Contains("CWDFuConSt") Then
                For Each DataGridViewRow As DataGridViewRow In ctl1000Hr.Rows
                    If TypeOf DataGridViewRow.DataBoundItem Is DataRowView Then
                        Dim rowView As DataRowView = DirectCast(DataGridViewRow.DataBoundItem, DataRowView)
                        Dim Cell As DataGridViewCell = DataGridViewRow.Cells("CWDFuConSt")
                        If Cell.FormattedValue.ToString.Length = 0 Then
                            Cell.ErrorText = "You must select a valid fuels constant."
                            ErrorProvider.SetError(ctl1000Hr, "You must select a valid fuels constant.")
                            rowView.Row.SetColumnError("CWDFuConSt", "You must select a valid fuels constant.")
                        End If
                    End If
                Next
            End If

            ' Runs the same fuel-constant check on the DuffLitt grid for its DLFuConSt column.
            Dim ctlDuffLitt As DataGridView = GetDataGridViewInControl(pnlDuffLitt)
            If ctlDuffLitt.Columns.Contains("DLFuConSt") Then
                For Each DataGridViewRow As DataGridViewRow In ctlDuffLitt.Rows
                    If TypeOf DataGridViewRow.DataBoundItem Is DataRowView Then
                        Dim rowView As DataRowView = DirectCast(DataGridViewRow.DataBoundItem, DataRowView)
                        Dim Cell As DataGridViewCell = DataGridViewRow.Cells("DLFuConSt")
                        If Cell.FormattedValue.ToString.Length = 0 Then
                            Cell.ErrorText = "You must select a valid fuels constant."
                            ErrorProvider.SetError(ctlDuffLitt, "You must select a valid fuels constant.")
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
    ''' Relabels the box as Yes, Null or No, then ends the current edit on all three sample sources.
    ''' A change made through the box, or by a row sync, is committed at once.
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
    ''' When a source has no rows at all, AddNew gives it one as soon as the box takes focus.
    ''' Validating then has a current row in each source to write Visited into.
    ''' </summary>
    Private Sub chkVisited_Enter(ByVal sender As Object, ByVal e As EventArgs) _
        Handles chkVisited.Enter
        Try
            If _FineSampleBindingSource IsNot Nothing Then
                If _FineSampleBindingSource.Current Is Nothing _
                    AndAlso _FineSampleBindingSource.Count = 0 Then
                    _FineSampleBindingSource.AddNew()
                End If
            End If
            If _1000HrSampleBindingSource IsNot Nothing Then
                If _1000HrSampleBindingSource.Current Is Nothing _
                    AndAlso _1000HrSampleBindingSource.Count = 0 Then
                    _1000HrSampleBindingSource.AddNew()
                End If
            End If
            If _DuffLittSampleBindingSource IsNot Nothing Then
                If _DuffLittSampleBindingSource.Current Is Nothing _
                    AndAlso _DuffLittSampleBindingSource.Count = 0 Then
                    _DuffLittSampleBindingSource.AddNew()
                End If
            End If
        Catch ex As Exception
            ExceptionHandling.LogExceptionInHandler(ex, False)
        End Try
    End Sub

    ''' <summary>
    ''' Writes one Visited value into the current row of all three sources. Indeterminate becomes
    ''' DBNull, and any other state becomes the Boolean Checked. For example, an unchecked box
    ''' stores False in all three rows. e.Cancel is never set, so focus always leaves.
    ''' </summary>
    Private Sub chkVisited_Validating(ByVal sender As Object, ByVal e As CancelEventArgs) _
        Handles chkVisited.Validating
        If _FineSampleBindingSource.Current IsNot Nothing Then

            CType(_FineSampleBindingSource.Current, DataRowView)("Visited") = If(chkVisited.CheckState = CheckState.Indeterminate, CObj(DBNull.Value), CObj(chkVisited.Checked))
        End If
        If _1000HrSampleBindingSource.Current IsNot Nothing Then
            CType(_1000HrSampleBindingSource.Current, DataRowView)("Visited") = If(chkVisited.CheckState = CheckState.Indeterminate, CObj(DBNull.Value), CObj(chkVisited.Checked))
        End If
        If _DuffLittSampleBindingSource.Current IsNot Nothing Then
            CType(_DuffLittSampleBindingSource.Current, DataRowView)("Visited") = If(chkVisited.CheckState = CheckState.Indeterminate, CObj(DBNull.Value), CObj(chkVisited.Checked))
        End If

        ' Run after the writes so a Visited column error on any of the three rows is put back on
        ' chkVisited straight away.
        ShowErrors()
    End Sub

    ''' <summary>
    ''' Commits the Visited values written during Validating in all three sources.
    ''' </summary>
    Private Sub chkVisited_Validated(ByVal sender As Object, ByVal e As EventArgs) _
        Handles chkVisited.Validated
        _FineSampleBindingSource.EndEdit()
        _1000HrSampleBindingSource.EndEdit()
        _DuffLittSampleBindingSource.EndEdit()
    End Sub

    ''' <summary>
    ''' Returns the first DataGridView met in a depth-first search, the control itself included.
    ''' Returns Nothing when there is none. If the search throws, it logs and Exit Function returns
    ''' Nothing.
    ''' </summary>
    Private Function GetDataGridViewInControl(ByVal InputControl As Control) As DataGridView
        Try
            If TypeOf InputControl Is DataGridView Then
                Return CType(InputControl, DataGridView)
            Else
                For Each ChildControl As Control In InputControl.Controls
                    Dim CurrentDataGridView As Control = GetDataGridViewInControl(ChildControl)
                    If CurrentDataGridView IsNot Nothing AndAlso TypeOf CurrentDataGridView Is DataGridView Then
                        Return CType(CurrentDataGridView, DataGridView)
                    End If
                Next
                Return Nothing
            End If


        Catch ex As Exception
            ExceptionHandling.LogExceptionInFunction(ex, False)
            Exit Function
        End Try
    End Function

    ''' <summary>
    ''' Swaps the grid's FWDFuConSt column for a combo column that lists the rows of the
    ''' FuelConstants_FWD table. Name and DataPropertyName are copied so the binding and ShowErrors'
    ''' lookup by name still work. DisplayIndex is copied so the column keeps its place.
    ''' </summary>
    Private Sub ModifySurfaceFuelsFine(ByVal FineControl As Control)
        Dim dgvSurfaceFuFi As DataGridView =
                    PELTALIN.DataCapture.Utils.DataGridView_Helpers.GetDataGridViewInControl(FineControl)
        Dim FWDFuConStColumn As DataGridViewColumn = Nothing
        Try
            'FWDFuConStColumn
            For Each dgvcColumn As DataGridViewColumn In dgvSurfaceFuFi.Columns
                ' If more than one column had this name, the last match would win. When none
                ' matches, the grid is left unchanged.
                If dgvcColumn.Name = "FWDFuConSt" Then
                    FWDFuConStColumn = dgvcColumn
                End If
            Next
            If FWDFuConStColumn IsNot Nothing Then
                Dim FWDFuConStCombo As New DataGridViewComboBoxColumn
                FWDFuConStCombo.Name = FWDFuConStColumn.Name
                FWDFuConStCombo.DataPropertyName = FWDFuConStColumn.DataPropertyName
                FWDFuConStCombo.DataSource = My.Application.CurrentPELTALINDataInstance.DataSet.FuelConstants_FWD
                ' Value and display member are the same column, so the cell stores and shows the
                ' same constant value.
                FWDFuConStCombo.ValueMember =
                    My.Application.CurrentPELTALINDataInstance.DataSet.FuelConstants_FWD.FWDFuConStColumn.ColumnName
                FWDFuConStCombo.DisplayMember =
                    My.Application.CurrentPELTALINDataInstance.DataSet.FuelConstants_FWD.FWDFuConStColumn.ColumnName
                dgvSurfaceFuFi.Columns.Add(FWDFuConStCombo)
                ' The combo is added first, so it takes the old column's DisplayIndex while that
                ' column still exists. Then the old column is removed.
                FWDFuConStCombo.DisplayIndex = FWDFuConStColumn.DisplayIndex
                FWDFuConStCombo.Tag = True
                dgvSurfaceFuFi.Columns.Remove(FWDFuConStColumn)

            End If

        Catch ex As Exception
            'Log Exception
            ExceptionHandling.LogExceptionInFunction(ex, False)
            Exit Sub
        End Try
    End Sub
    ''' <summary>
    ''' Does the same as ModifySurfaceFuelsFine, on the 1000Hr grid, with the CWDFuConSt column and
    ''' the FuelConstants_CWD table.
    ''' </summary>
    Private Sub ModifySurfaceFuelsCWD(ByVal CWDControl As Control)
        Dim dgv1000Hr As DataGridView =
                            PELTALIN.DataCapture.Utils.DataGridView_Helpers.GetDataGridViewInControl(CWDControl)
        Dim CWDFuConStColumn As DataGridViewColumn = Nothing
        Try
            'CWDFuConStColumn
            For Each dgvcColumn As DataGridViewColumn In dgv1000Hr.Columns
                If dgvcColumn.Name = "CWDFuConSt" Then
                    CWDFuConStColumn = dgvcColumn
                End If
            Next
            If CWDFuConStColumn IsNot Nothing Then
                Dim CWDFuConStCombo As New DataGridViewComboBoxColumn
                CWDFuConStCombo.Name = CWDFuConStColumn.Name
                CWDFuConStCombo.DataPropertyName = CWDFuConStColumn.DataPropertyName
                CWDFuConStCombo.DataSource = My.Application.CurrentPELTALINDataInstance.DataSet.FuelConstants_CWD
                CWDFuConStCombo.ValueMember =
                    My.Application.CurrentPELTALINDataInstance.DataSet.FuelConstants_CWD.CWDFuConStColumn.ColumnName
                CWDFuConStCombo.DisplayMember =
                    My.Application.CurrentPELTALINDataInstance.DataSet.FuelConstants_CWD.CWDFuConStColumn.ColumnName
                ' Added before the old column is removed, so the new column can take over its
                ' display position.
                dgv1000Hr.Columns.Add(CWDFuConStCombo)
                CWDFuConStCombo.DisplayIndex = CWDFuConStColumn.DisplayIndex
                CWDFuConStCombo.Tag = True
                dgv1000Hr.Columns.Remove(CWDFuConStColumn)


            End If

        Catch ex As Exception
            'Log Exception
            ExceptionHandling.LogExceptionInFunction(ex, False)
            Exit Sub
        End Try
    End Sub
    ''' <summary>
    ''' Does the same as ModifySurfaceFuelsFine, on the duff and litter grid, with DLFuConSt and
    ''' FuelConstants_DL.
    ''' </summary>
    Private Sub ModifySurfaceFuelsDL(ByVal CWDControl As Control)
        Dim dgvDuffLitt As DataGridView =
                            PELTALIN.DataCapture.Utils.DataGridView_Helpers.GetDataGridViewInControl(CWDControl)
        Dim DLFuConStColumn As DataGridViewColumn = Nothing
        Try
            'DLFuConStColumn
            For Each dgvcColumn As DataGridViewColumn In dgvDuffLitt.Columns
                If dgvcColumn.Name = "DLFuConSt" Then
                    DLFuConStColumn = dgvcColumn
                End If
            Next
            If DLFuConStColumn IsNot Nothing Then
                Dim DLFuConStCombo As New DataGridViewComboBoxColumn
                DLFuConStCombo.Name = DLFuConStColumn.Name
                DLFuConStCombo.DataPropertyName = DLFuConStColumn.DataPropertyName
                DLFuConStCombo.DataSource = My.Application.CurrentPELTALINDataInstance.DataSet.FuelConstants_DL
                DLFuConStCombo.ValueMember =
                    My.Application.CurrentPELTALINDataInstance.DataSet.FuelConstants_DL.DLFuConStColumn.ColumnName
                DLFuConStCombo.DisplayMember =
                    My.Application.CurrentPELTALINDataInstance.DataSet.FuelConstants_DL.DLFuConStColumn.ColumnName
                ' Added before the old column is removed, for the same reason as in the other two
                ' swaps.
                dgvDuffLitt.Columns.Add(DLFuConStCombo)
                DLFuConStCombo.DisplayIndex = DLFuConStColumn.DisplayIndex
                DLFuConStCombo.Tag = True
                dgvDuffLitt.Columns.Remove(DLFuConStColumn)


            End If

        Catch ex As Exception
            'Log Exception
            ExceptionHandling.LogExceptionInFunction(ex, False)
            Exit Sub
        End Try
    End Sub

#End Region

#Region " ProtocolEntryController Overrides "
    ''' <summary>
    ''' Returns the protocol row looked up in Load, not a row from any of the three data tables.
    ''' </summary>
    Public Overrides ReadOnly Property CurrentEditRow As System.Data.DataRow
        Get
            Try
                Return _ProtocolRow
            Catch ex As Exception
                ExceptionHandling.LogExceptionInFunction(ex, False)
            End Try
            Return Nothing
        End Get
    End Property

    ''' <summary>
    ''' Removes the current row from the grid on the tab that is showing.
    ''' Each panel's first child is expected to be the DataEntryControl added at load.
    ''' </summary>
    Public Overrides Function Delete_Records() As Boolean
        Try


            'If record is in a parent table.
            If tabCtrlSurfaceFuels.SelectedTab.Name = FWD.Name AndAlso TypeOf pnlFine.Controls(0) Is PELTALIN.ClassLibrary.WinControls.MethodEntryControls.DataEntryControl AndAlso
                DirectCast(pnlFine.Controls(0), PELTALIN.ClassLibrary.WinControls.MethodEntryControls.DataEntryControl).MethodAttributeDataGridView _
                IsNot Nothing AndAlso
                CType(pnlFine.Controls(0), PELTALIN.ClassLibrary.WinControls.MethodEntryControls.DataEntryControl).MethodAttributeDataGridView. _
                CurrentRow IsNot Nothing Then

                DirectCast(pnlFine.Controls(0), PELTALIN.ClassLibrary.WinControls.MethodEntryControls.DataEntryControl).MethodAttributeDataGridView.Rows.Remove( _
                DirectCast(pnlFine.Controls(0), PELTALIN.ClassLibrary.WinControls.MethodEntryControls.DataEntryControl).MethodAttributeDataGridView.CurrentRow)

            End If

            'If record is in a parent table.
            If tabCtrlSurfaceFuels.SelectedTab.Name = CWD.Name AndAlso TypeOf pnl1000Hr.Controls(0) Is PELTALIN.ClassLibrary.WinControls.MethodEntryControls.DataEntryControl AndAlso
                DirectCast(pnl1000Hr.Controls(0), PELTALIN.ClassLibrary.WinControls.MethodEntryControls.DataEntryControl).MethodAttributeDataGridView IsNot Nothing AndAlso
                CType(pnl1000Hr.Controls(0), PELTALIN.ClassLibrary.WinControls.MethodEntryControls.DataEntryControl).MethodAttributeDataGridView. _
                CurrentRow IsNot Nothing Then


                DirectCast(pnl1000Hr.Controls(0), PELTALIN.ClassLibrary.WinControls.MethodEntryControls.DataEntryControl).MethodAttributeDataGridView.Rows.Remove( _
                DirectCast(pnl1000Hr.Controls(0), PELTALIN.ClassLibrary.WinControls.MethodEntryControls.DataEntryControl).MethodAttributeDataGridView.CurrentRow)
            End If

            'If record is in a parent table.
            If tabCtrlSurfaceFuels.SelectedTab.Name = DuffLitt.Name AndAlso TypeOf pnlDuffLitt.Controls(0) Is PELTALIN.ClassLibrary.WinControls.MethodEntryControls.DataEntryControl AndAlso
                DirectCast(pnlDuffLitt.Controls(0), PELTALIN.ClassLibrary.WinControls.MethodEntryControls.DataEntryControl).MethodAttributeDataGridView IsNot Nothing AndAlso
                CType(pnlDuffLitt.Controls(0), PELTALIN.ClassLibrary.WinControls.MethodEntryControls.DataEntryControl).MethodAttributeDataGridView. _
                CurrentRow IsNot Nothing Then


                DirectCast(pnlDuffLitt.Controls(0), PELTALIN.ClassLibrary.WinControls.MethodEntryControls.DataEntryControl).MethodAttributeDataGridView.Rows.Remove( _
                DirectCast(pnlDuffLitt.Controls(0), PELTALIN.ClassLibrary.WinControls.MethodEntryControls.DataEntryControl).MethodAttributeDataGridView.CurrentRow)
            End If

        Catch ex As Exception
            ExceptionHandling.LogExceptionInFunction(ex, False)
        End Try
    End Function

    ''' <summary>
    ''' Blocks the save at any access level of Reader or above. It also blocks when HasErrors is
    ''' true. Otherwise it normalises Visited, warns about Num. Tran., pushes all three adapters
    ''' with one timestamp, and reapplies grid settings. Returns True only after all three updates
    ''' report success.
    ''' </summary>
    Public Overrides Function Save_Changes() As Boolean
        Try
            ' The comparison is on the enum's numeric order: Reader and any level numbered above
            ' it are refused before anything is changed.
            If My.Application.gbl_UserAccessLevel >= PELTALIN.Utilities.UserAccessLevel.Reader Then
                MessageBox.Show("Users assigned the Reader role cannot save changes to the database.", _
                    "User Assigned Reader Role", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Return False
            End If
            ' do all the error checking
            If HasErrors() Then
                MessageBox.Show("The form has errors." & Environment.NewLine & _
                                    "Save cannot be committed until all the errors on the form have been resolved.", _
                                    _ProtocolRow.Protocol_Name & " has Errors", MessageBoxButtons.OK, _
                                    MessageBoxIcon.Warning)
                Return False
            End If
            Dim CtlToBeRefreshed As Control
            ' Taken once in UTC and passed to all three updateDataTables calls, so the three
            ' methods' records carry the same timestamp.
            Dim MastheadTimestamp As DateTime = DateTime.UtcNow
            'update user generated timestamp

            'See if a visited record exists
            If _FineTableAdapter.SampleAttributeDataTable.Rows.Count > 0 _
                   AndAlso _FineTableAdapter.SampleAttributeDataTable.Rows(0).RowState <> DataRowState.Deleted _
                   AndAlso _FineTableAdapter.SampleAttributeDataTable.Rows.Count = 1 _
                   AndAlso (IsDBNull(_FineTableAdapter.SampleAttributeDataTable.Rows(0)("Visited")) OrElse Not CBool(_FineTableAdapter.SampleAttributeDataTable.Rows(0)("Visited"))) Then
                _FineTableAdapter.SampleAttributeDataTable.Rows(0)("Visited") = True
            End If
            'See if a visited record exists
            If _1000HrTableAdapter.SampleAttributeDataTable.Rows.Count > 0 _
                   AndAlso _1000HrTableAdapter.SampleAttributeDataTable.Rows(0).RowState <> DataRowState.Deleted _
                   AndAlso _1000HrTableAdapter.SampleAttributeDataTable.Rows.Count = 1 _
                   AndAlso (IsDBNull(_1000HrTableAdapter.SampleAttributeDataTable.Rows(0)("Visited")) OrElse Not CBool(_1000HrTableAdapter.SampleAttributeDataTable.Rows(0)("Visited"))) Then
                _1000HrTableAdapter.SampleAttributeDataTable.Rows(0)("Visited") = True
            End If
            'See if a visited record exists
            If _DuffLittTableAdapter.SampleAttributeDataTable.Rows.Count > 0 _
                   AndAlso _DuffLittTableAdapter.SampleAttributeDataTable.Rows(0).RowState <> DataRowState.Deleted _
                   AndAlso _DuffLittTableAdapter.SampleAttributeDataTable.Rows.Count = 1 _
                   AndAlso (IsDBNull(_DuffLittTableAdapter.SampleAttributeDataTable.Rows(0)("Visited")) OrElse Not CBool(_DuffLittTableAdapter.SampleAttributeDataTable.Rows(0)("Visited"))) Then
                _DuffLittTableAdapter.SampleAttributeDataTable.Rows(0)("Visited") = True
            End If

            ' This check only shows a message box. The save carries on even when Num. Tran. is 0
            ' and grid rows exist. A null Num. Tran. gives no message.
            If _FineTableAdapter.SampleAttributeDataTable.Rows.Count > 0 _
                    AndAlso _FineTableAdapter.SampleAttributeDataTable.Rows(0).RowState <> DataRowState.Deleted Then
                If Not IsDBNull(_FineTableAdapter.SampleAttributeDataTable.Rows(0)("NumTran")) _
                    AndAlso CInt(_FineTableAdapter.SampleAttributeDataTable.Rows(0)("NumTran")) = 0 _
                    AndAlso _FineTableAdapter.MethodAttributeDataTable.Rows.Count > 0 Then
                    MessageBox.Show("Method attributes have been entered but Surface Fuels - Fine Num. Tran. = 0")
                End If
            End If

            If _1000HrTableAdapter.SampleAttributeDataTable.Rows.Count > 0 _
                    AndAlso _1000HrTableAdapter.SampleAttributeDataTable.Rows(0).RowState <> DataRowState.Deleted Then
                If Not IsDBNull(_1000HrTableAdapter.SampleAttributeDataTable.Rows(0)("NumTran")) _
                    AndAlso CInt(_1000HrTableAdapter.SampleAttributeDataTable.Rows(0)("NumTran")) = 0 _
                    AndAlso _1000HrTableAdapter.MethodAttributeDataTable.Rows.Count > 0 Then
                    MessageBox.Show("Method attributes have been entered but Surface Fuels - CWD Num. Tran. = 0")
                End If
            End If

            If _DuffLittTableAdapter.SampleAttributeDataTable.Rows.Count > 0 _
                    AndAlso _DuffLittTableAdapter.SampleAttributeDataTable.Rows(0).RowState <> DataRowState.Deleted Then
                If Not IsDBNull(_DuffLittTableAdapter.SampleAttributeDataTable.Rows(0)("NumTran")) _
                    AndAlso CInt(_DuffLittTableAdapter.SampleAttributeDataTable.Rows(0)("NumTran")) = 0 _
                    AndAlso _DuffLittTableAdapter.MethodAttributeDataTable.Rows.Count > 0 Then
                    MessageBox.Show("Method attributes have been entered but Surface Fuels - Duff/Litt Num. Tran. = 0")
                End If
            End If

            ' When no table has a live sample row, meaning each is empty or has one Deleted row,
            ' the box is unchecked. Setting Checked fires CheckStateChanged, which ends the edits
            ' on all three sources.
            If (_FineTableAdapter.SampleAttributeDataTable.Rows.Count = 0 _
                OrElse (_FineTableAdapter.SampleAttributeDataTable.Rows.Count = 1 _
                    AndAlso _FineTableAdapter.SampleAttributeDataTable.Rows(0).RowState = DataRowState.Deleted)) _
                AndAlso (_1000HrTableAdapter.SampleAttributeDataTable.Rows.Count = 0 _
                    OrElse (_1000HrTableAdapter.SampleAttributeDataTable.Rows.Count = 1 _
                        AndAlso _1000HrTableAdapter.SampleAttributeDataTable.Rows(0).RowState = DataRowState.Deleted)) _
                AndAlso (_DuffLittTableAdapter.SampleAttributeDataTable.Rows.Count = 0 _
                    OrElse (_DuffLittTableAdapter.SampleAttributeDataTable.Rows.Count = 1 _
                        AndAlso _DuffLittTableAdapter.SampleAttributeDataTable.Rows(0).RowState = DataRowState.Deleted)) Then
                chkVisited.Checked = False
            End If


            ' Uses And, not AndAlso, so all three updateDataTables calls run even after one
            ' returns False. The branch is taken only if all three succeed.
            If _FineTableAdapter.updateDataTables(False, My.Application.gbl_AuditingEnabled, MastheadTimestamp) _
                And _1000HrTableAdapter.updateDataTables(False, My.Application.gbl_AuditingEnabled, MastheadTimestamp) _
                And _DuffLittTableAdapter.updateDataTables(False, My.Application.gbl_AuditingEnabled, MastheadTimestamp) Then

                ' For each method in turn (Fine, then DuffLitt, then 1000Hr), a fresh entry
                ' control is built around the same adapter. A DataGridViewExtender is then made on
                ' its grid with the user, connection string and stored grid settings, and
                ' applySettings and refreshes follow.
                CtlToBeRefreshed = ClassLibrary.WinControls.MethodEntryControls.MethodDataEntryLauncher.GetMethodAttributeDataEntryControl _
                    (_FineMethodRow.Method_GUID, My.Application.CurrentPELTALINDataInstance, _FineTableAdapter, My.Application.gbl_RegistrationUnitGUID, True, My.Application.gbl_UserAccessLevel)
                _dgve = New DataGridViewExtender(PELTALIN.DataCapture.Utils.DataGridView_Helpers.GetDataGridViewInControl(CtlToBeRefreshed), _
                                                     My.Application.gbl_SqlDatabaseInfoObject.UserID, _
                                                     My.Application.gbl_SqlDatabaseInfoObject.ConnectionString, _
                                                     My.Application.CurrentPELTALINDataInstance.DataSet. _
                                                     DataGridViewSettings, _
                                                     My.Application.gbl_UserAccessLevel, _
                                                     My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance, _
                                                     My.Application.CurrentPELTALINDataInstance)

                _dgve.applySettings()
                _dgve.DataGridView.Refresh()
                CtlToBeRefreshed.Refresh()

                CtlToBeRefreshed = ClassLibrary.WinControls.MethodEntryControls.MethodDataEntryLauncher.GetMethodAttributeDataEntryControl _
                    (_DuffLittMethodRow.Method_GUID, My.Application.CurrentPELTALINDataInstance, _DuffLittTableAdapter, My.Application.gbl_RegistrationUnitGUID, True, My.Application.gbl_UserAccessLevel)
                _dgve = New DataGridViewExtender(PELTALIN.DataCapture.Utils.DataGridView_Helpers.GetDataGridViewInControl(CtlToBeRefreshed), _
                                                     My.Application.gbl_SqlDatabaseInfoObject.UserID, _
                                                     My.Application.gbl_SqlDatabaseInfoObject.ConnectionString, _
                                                     My.Application.CurrentPELTALINDataInstance.DataSet. _
                                                     DataGridViewSettings, _
                                                     My.Application.gbl_UserAccessLevel, _
                                                     My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance, _
                                                     My.Application.CurrentPELTALINDataInstance)
                _dgve.applySettings()
                _dgve.DataGridView.Refresh()
                CtlToBeRefreshed.Refresh()

                CtlToBeRefreshed = ClassLibrary.WinControls.MethodEntryControls.MethodDataEntryLauncher.GetMethodAttributeDataEntryControl _
                    (_1000HrMethodRow.Method_GUID, My.Application.CurrentPELTALINDataInstance, _1000HrTableAdapter, My.Application.gbl_RegistrationUnitGUID, True, My.Application.gbl_UserAccessLevel)
                _dgve = New DataGridViewExtender(PELTALIN.DataCapture.Utils.DataGridView_Helpers.GetDataGridViewInControl(CtlToBeRefreshed), _
                                                     My.Application.gbl_SqlDatabaseInfoObject.UserID, _
                                                     My.Application.gbl_SqlDatabaseInfoObject.ConnectionString, _
                                                     My.Application.CurrentPELTALINDataInstance.DataSet. _
                                                     DataGridViewSettings, _
                                                     My.Application.gbl_UserAccessLevel, _
                                                     My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance, _
                                                     My.Application.CurrentPELTALINDataInstance)
                _dgve.applySettings()
                _dgve.DataGridView.Refresh()
                CtlToBeRefreshed.Refresh()

                Me.Refresh()
                Me.Parent.Refresh()

                ' The save point from the base control is reset only after every update succeeded.
                ' A failed save leaves the earlier point in place.
                SetNewSavePoint()
                Return True
            Else
                ' Reached when any updateDataTables returns False. The same message is used as for
                ' validation errors.
                MessageBox.Show("The form has errors." & Environment.NewLine & _
                                    "Save cannot be committed until all the errors on the form have been resolved.", _
                                    _ProtocolRow.Protocol_Name & " has Errors", MessageBoxButtons.OK, _
                                    MessageBoxIcon.Warning)
                Return False
            End If


        Catch ex As Exception
            'Log Exception
            ExceptionHandling.LogExceptionInFunction(ex, False)
        End Try

    End Function

    ''' <summary>
    ''' Wraps the inherited Start so a failure is logged and not thrown to the caller.
    ''' </summary>
    Public Sub StartTape()
        Try
            [Start]()
        Catch ex As Exception
            'Log Exception
            ExceptionHandling.LogExceptionInFunction(ex, False)
        End Try
    End Sub
    ''' <summary>
    ''' Wraps the inherited Pause in the same way.
    ''' </summary>
    Public Sub PauseTape()
        Try
            Pause()
        Catch ex As Exception
            'Log Exception
            ExceptionHandling.LogExceptionInFunction(ex, False)
        End Try
    End Sub

    ''' <summary>
    ''' Public entry point to EndEdit for callers outside the control, with any exception logged.
    ''' </summary>
    Public Sub EndMethodEdit()
        'Finish existing edits
        Try
            EndEdit()
        Catch ex As Exception
            'Log Exception
            ExceptionHandling.LogExceptionInFunction(ex, False)
        End Try
    End Sub

    ''' <summary>
    ''' Runs ShowErrors so the fuel-constant row errors are set, then reports True if any of the six
    ''' tables has a row error. If anything throws, the exception is logged and the function ends
    ''' with its default return of False.
    ''' </summary>
    Public Function HasErrors() As Boolean
        Try
            ShowErrors()
            If _FineTableAdapter.MethodAttributeDataTable.HasErrors OrElse _
                _FineTableAdapter.SampleAttributeDataTable.HasErrors OrElse _
                _1000HrTableAdapter.MethodAttributeDataTable.HasErrors OrElse _
                _1000HrTableAdapter.SampleAttributeDataTable.HasErrors OrElse _
                _DuffLittTableAdapter.MethodAttributeDataTable.HasErrors OrElse _
                _DuffLittTableAdapter.SampleAttributeDataTable.HasErrors Then
                Return True
            Else
                Return False
            End If
        Catch ex As Exception
            'Log Exception
            ExceptionHandling.LogExceptionInFunction(ex, False)
        End Try
    End Function

    ''' <summary>
    ''' Ends pending edits first, so a value still being typed counts as a change, then returns the
    ''' base control's answer over the six tables added in Load.
    ''' </summary>
    Public Overrides Function HasChanges() As Boolean
        Try
            EndEdit()
            If MyBase.HasChanges = False Then
                Return False
            End If
            Return True
        Catch ex As Exception
            'Log Exception
            ExceptionHandling.LogExceptionInFunction(ex, False)
        End Try
    End Function


    ''' <summary>
    ''' Undoes changes through the base's Cancel_Changes_Without_Dialog, which is the dialog-free
    ''' form of Cancel.
    ''' </summary>
    Public Sub UndoEdits()
        'Undo all changes
        Try
            Cancel_Changes_Without_Dialog()
        Catch ex As Exception
            'Log Exception
            ExceptionHandling.LogExceptionInFunction(ex, False)
        End Try
    End Sub

#End Region

#Region " Form Specific Code "

#Region " Delete All Data "

    ''' <summary>
    ''' Deletes every row, walking from the last index down. Delete removes a row still in the Added
    ''' state from the table outright, which would shift later indices. Counting down keeps each
    ''' index valid: with 3 rows it deletes 2, then 1, then 0.
    ''' </summary>
    Private Sub ClearTable(ByVal table As DataTable)
        Dim i As Integer
        Try
            i = table.Rows.Count
            Do While i > 0
                i = i - 1
                table.Rows(i).Delete()
            Loop

        Catch ex As Exception
            'Log Exception
            ExceptionHandling.LogExceptionInHandler(ex, False)
        End Try
    End Sub

    ''' <summary>
    ''' Reader-level users are turned away before any prompt. Otherwise all six tables are deleted
    ''' and saved after a Yes/No prompt that defaults to No.
    ''' </summary>
    Private Sub btnClearMethod_Activate(ByVal sender As Object, ByVal e As EventArgs) _
    Handles btnClearMethod.Activate
        If My.Application.gbl_UserAccessLevel >= PELTALIN.Utilities.UserAccessLevel.Reader Then
            MessageBox.Show("Users assigned the Reader role cannot save changes to the database.", _
                "User Assigned Reader Role", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If
        Try
            Dim OriginalMouse As Cursor = Cursor.Current
            Cursor.Current = Cursors.WaitCursor

            tbrDetail.Focus()

            If MsgBox("Are you sure you want to delete all method and sample attributes associated with this protocol on this sample event? " & _
                "Click Yes to permanently delete the method and sample attributes or No to make no change.", MsgBoxStyle.YesNo Or MsgBoxStyle.DefaultButton2, _
                        "Delete All Data?") = MsgBoxResult.Yes Then
                ' Rows are only marked Deleted here. Nothing reaches the database until
                ' Save_Changes below succeeds.
                ClearTable(_1000HrTableAdapter.MethodAttributeDataTable)
                ClearTable(_1000HrTableAdapter.SampleAttributeDataTable)
                ClearTable(_DuffLittTableAdapter.MethodAttributeDataTable)
                ClearTable(_DuffLittTableAdapter.SampleAttributeDataTable)
                ClearTable(_FineTableAdapter.MethodAttributeDataTable)
                ClearTable(_FineTableAdapter.SampleAttributeDataTable)


                ' If the save is refused or fails, the method stops with the rows still marked
                ' Deleted in memory. Collection and Visited are left as they were.
                If Not Save_Changes() Then Exit Sub


                'Uncheck the Begin Collection button
                btnBeginCollection.Checked = False
                ' Setting CheckState fires CheckStateChanged, which ends the edits on all three
                ' sources, before the save point is reset.
                chkVisited.CheckState = CheckState.Unchecked

                ' Called again after the button and checkbox changes that followed the successful
                ' save.
                SetNewSavePoint()
            End If
        Catch ex As Exception
            ExceptionHandling.LogExceptionInHandler(ex, False)
        End Try
    End Sub

#End Region

#Region " CSV Import Export "
    ''' <summary>
    ''' Saves first, then imports only into the adapter of the selected tab. After a successful
    ''' import, collection is marked begun and BeginCollection runs with no table to skip. Every
    ''' sample table still empty, the imported one included, then gets a blank row.
    ''' </summary>
    Private Sub mnbCsvImport_Activate(ByVal sender As Object, ByVal e As EventArgs) _
        Handles mnbCsvImport.Activate
        Try
            If Not Save_Changes() Then Exit Sub

            If tabCtrlSurfaceFuels.SelectedTab.Name = FWD.Name Then
                If ClassLibrary.Utils.CsvImportExport.ImportCsv(_FineMethodRow.Method_GUID, _
                My.Application.CurrentPELTALINDataInstance, _FineTableAdapter, Nothing, 0, 0) Then

                    If Not btnBeginCollection.Checked Then
                        btnBeginCollection.Checked = True
                    End If

                    ' Calls the button handler directly, passing Nothing for both sender and args.
                    ' This runs BeginCollection(Nothing) without a click.
                    btnBeginCollection_Activate(Nothing, Nothing)

                End If
            ElseIf tabCtrlSurfaceFuels.SelectedTab.Name = CWD.Name Then
                ' CWD tab: imports into the 1000Hr adapter, using its method GUID.
                If ClassLibrary.Utils.CsvImportExport.ImportCsv(_1000HrMethodRow.Method_GUID, _
                My.Application.CurrentPELTALINDataInstance, _1000HrTableAdapter, Nothing, 0, 0) Then

                    If Not btnBeginCollection.Checked Then
                        btnBeginCollection.Checked = True
                    End If

                    btnBeginCollection_Activate(Nothing, Nothing)

                End If
            ElseIf tabCtrlSurfaceFuels.SelectedTab.Name = DuffLitt.Name Then
                ' DuffLitt tab: imports into the DuffLitt adapter, using its method GUID.
                If ClassLibrary.Utils.CsvImportExport.ImportCsv(_DuffLittMethodRow.Method_GUID, _
                My.Application.CurrentPELTALINDataInstance, _DuffLittTableAdapter, Nothing, 0, 0) Then

                    If Not btnBeginCollection.Checked Then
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
    ''' Saves first, so the export reads stored data, then exports only the selected tab's method
    ''' through its adapter. If the save fails, nothing is exported.
    ''' </summary>
    Private Sub mnbCsvExport_Activate(ByVal sender As Object, ByVal e As EventArgs) _
        Handles mnbCsvExport.Activate
        Try
            If Not Save_Changes() Then Exit Sub

            If tabCtrlSurfaceFuels.SelectedTab.Name = FWD.Name Then
                CsvImportExport.ExportCsv(My.Application.gbl_RegistrationUnitGUID, _FineMethodRow.Method_GUID, _
               My.Application.CurrentPELTALINDataInstance, _FineTableAdapter, My.Application.gbl_UserAccessLevel, Nothing, Nothing, False, 0)
            ElseIf tabCtrlSurfaceFuels.SelectedTab.Name = CWD.Name Then
                ' CWD tab: exports through the 1000Hr adapter with its method GUID.
                CsvImportExport.ExportCsv(My.Application.gbl_RegistrationUnitGUID, _1000HrMethodRow.Method_GUID, _
               My.Application.CurrentPELTALINDataInstance, _1000HrTableAdapter, My.Application.gbl_UserAccessLevel, Nothing, Nothing, False, 0)
            ElseIf tabCtrlSurfaceFuels.SelectedTab.Name = DuffLitt.Name Then
                ' DuffLitt tab: exports through the DuffLitt adapter with its method GUID.
                CsvImportExport.ExportCsv(My.Application.gbl_RegistrationUnitGUID, _DuffLittMethodRow.Method_GUID, _
             My.Application.CurrentPELTALINDataInstance, _DuffLittTableAdapter, My.Application.gbl_UserAccessLevel, Nothing, Nothing, False, 0)
            End If
        Catch ex As Exception
            ExceptionHandling.LogExceptionInHandler(ex, False)
        End Try
    End Sub
#End Region

#End Region

End Class
End Namespace
