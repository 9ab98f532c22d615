' Shows one data-entry panel for a sample event that edits three protocol methods side by side: an
' individual-tree method, a diameter-class method and a height-class method. Each method has its
' own DataTableTableAdapter from the current data instance's factory, with a sample attribute
' table and a method attribute table. Load looks up the protocol, the three method rows and a
' fixed list of sample attributes by GUID. It binds each adapter's sample attribute table to a
' BindingSource, builds attribute boxes and method grids into panels, and hands all six tables to
' the base class. The three adapters share a hidden begin-collection toggle, which seeds empty
' sample rows once any adapter raises BeginCollection, and one Visited checkbox that mirrors
' whichever binding source changed last. Save_Changes checks all six tables for errors, defaults
' Visited, then commits the three adapters with one shared timestamp.
Imports System.ComponentModel
Imports PELTALIN.DataAccessModule.ProtocolManagerDataAccess
Imports PELTALIN.DataAccessModule.PELTALINDataAccess
Imports PELTALIN.ClassLibrary.WinControls.MethodEntryControls
Imports System.Windows.Forms
Imports PELTALIN.ClassLibrary.WinControls
Imports PELTALIN.ErrorModule


Namespace WinControls.DataEntry
''' <summary>
''' The base class is given a new, empty DataSet. The six adapter tables reach it later, through
''' AddDataTable in Load. HasChanges, the cancel commands, SetNewSavePoint and Start/Pause all call
''' into base members.
''' </summary>
Public Class DataEntry_TreeDataMetricProtocolEntryControl
    Inherits AbstractBuilderControl



#Region " Declarations"
    ''' <summary>
    ''' Set by the constructor and passed to every GetDataTableTableAdapter call in Load, so all
    ''' three adapters are tied to the same sample event.
    ''' </summary>
    Private _SampleEventRow As PELTALINDataSet.SampleEventRow
    ''' <summary>
    ''' Found by a fixed GUID in Load. It is returned by CurrentEditRow and gives the protocol name
    ''' used as the title of the error boxes in Save_Changes.
    ''' </summary>
    Private _ProtocolRow As PMDataSet.ProtocolRow
    ''' <summary>
    ''' Each adapter field is paired with the method row that follows it. Individual, Diameter and
    ''' Height are handled the same way in every member, though not always in the same order.
    ''' </summary>
    Private _IndividualTableAdapter As DataTableTableAdapter
    ''' <summary>
    ''' Found by a fixed GUID in Load. Its Method_GUID selects the method grid that
    ''' MethodDataEntryLauncher builds for the matching panel.
    ''' </summary>
    Private _IndividualMethodRow As PMDataSet.MethodRow
    Private _DiameterTableAdapter As DataTableTableAdapter
    Private _DiameterMethodRow As PMDataSet.MethodRow
    Private _HeightTableAdapter As DataTableTableAdapter
    Private _HeightMethodRow As PMDataSet.MethodRow
    Private _Connection As IDbConnection
#End Region

    ''' <summary>
    ''' Stores only the event row and the connection. The adapters, method rows and binding sources
    ''' stay Nothing until the Load handler runs, so members that use them depend on Load having
    ''' completed.
    ''' </summary>
    Public Sub New(ByVal SampleElementRow As PELTALINDataSet.SampleEventRow, ByVal connection As IDbConnection)
        ' The base starts with an empty DataSet. The tables it tracks are added one by one at the
        ' end of Load.
        MyBase.New(New DataSet())

        ' This call is required by the Windows Form Designer.
        Me.InitializeComponent()

        Try

            _SampleEventRow = SampleElementRow
            _Connection = connection

            ' The inherited CancelChanges event is routed to OnCancelChanges. That handler resets
            ' the begin-collection toggle when a cancel leaves all three sample tables empty.
            AddHandler Me.CancelChanges, AddressOf Me.OnCancelChanges

            ' The toggle is hidden from the user, but its Checked state still gates
            ' BeginCollection and is set from code in Load, in the adapter event handler, on
            ' cancel and on clear.
            Me.btnBeginCollection.Visible = False

            ' The three command buttons and the clear button get a bold 8.25 point generic
            ' sans-serif font. The separator labels below get 11 points. Both override the
            ' designer fonts.
            mnbSave.Font = New System.Drawing.Font(System.Drawing.FontFamily.GenericSansSerif, 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
            mnbCancel.Font = New System.Drawing.Font(System.Drawing.FontFamily.GenericSansSerif, 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
            mnbDelete.Font = New System.Drawing.Font(System.Drawing.FontFamily.GenericSansSerif, 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
            btnClearMethod.Font = New System.Drawing.Font(System.Drawing.FontFamily.GenericSansSerif, 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
            lblMainToolBarSeparator1.Font = New System.Drawing.Font(System.Drawing.FontFamily.GenericSansSerif, 11.0!)
            lblMainToolBarSeparator2.Font = New System.Drawing.Font(System.Drawing.FontFamily.GenericSansSerif, 11.0!)
            lblMainToolBarSeparator3.Font = New System.Drawing.Font(System.Drawing.FontFamily.GenericSansSerif, 11.0!)
            lblMainToolBarSeparator4.Font = New System.Drawing.Font(System.Drawing.FontFamily.GenericSansSerif, 11.0!)

        Catch ex As Exception
            ' Constructor failures are logged with False as the second argument. The Load
            ' handler's catch passes True instead.
            ExceptionHandling.LogExceptionInFormNew(ex, False)
        End Try
    End Sub

    ''' <summary>
    ''' Order matters in this handler. The adapters must exist before the binding sources can point
    ''' at their SampleAttributeDataTable, and the binding sources must exist before GetAttributeBox
    ''' and the method grids bind to them. Any failure jumps to the catch and leaves the rest of the
    ''' panel unbuilt.
    ''' </summary>
    Private Sub DataEntry_SingleMethodEntryControl_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Try

            '--Get the Protocol and Method RowS
            _ProtocolRow = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.Protocol.FindByProtocol_GUID(New Guid("387705C2-A62A-44BD-AEB7-FC1EB634A718"))

            ' The three method rows are passed to the adapter factory and later read through
            ' Method_GUID when the grids are built. A missing row surfaces as an exception caught
            ' at the end of Load.
            _IndividualMethodRow = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.Method.FindByMethod_GUID(New Guid("393A5918-21AB-4380-8150-3259F777409C"))
            _DiameterMethodRow = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.Method.FindByMethod_GUID(New Guid("39FB4864-8786-4BA1-845B-4954FBECC966"))
            _HeightMethodRow = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.Method.FindByMethod_GUID(New Guid("FABF4D68-9CC8-4255-86C9-3B44151874FB"))
            '================================================================================
            '--Setup the Table Adapter for the Method and Attribute Data Tables.
            '================================================================================
            _IndividualTableAdapter = My.Application.CurrentPELTALINDataInstance.DataTableFactory.GetDataTableTableAdapter(My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance, _IndividualMethodRow, _SampleEventRow, My.Application.CurrentPELTALINDataInstance)
            ' All three adapters' BeginCollection events go to one handler. The handler receives
            ' the table that raised the event, so BeginCollection can skip seeding that table.
            AddHandler _IndividualTableAdapter.BeginCollection, AddressOf Me._DataTableTableAdapter_BeginCollection

            _DiameterTableAdapter = My.Application.CurrentPELTALINDataInstance.DataTableFactory.GetDataTableTableAdapter(My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance, _DiameterMethodRow, _SampleEventRow, My.Application.CurrentPELTALINDataInstance)
            AddHandler _DiameterTableAdapter.BeginCollection, AddressOf Me._DataTableTableAdapter_BeginCollection

            ' The height adapter is built the same way as the other two, from the same protocol
            ' instance and sample event.
            _HeightTableAdapter = My.Application.CurrentPELTALINDataInstance.DataTableFactory.GetDataTableTableAdapter(My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance, _HeightMethodRow, _SampleEventRow, My.Application.CurrentPELTALINDataInstance)

            AddHandler _HeightTableAdapter.BeginCollection, AddressOf Me._DataTableTableAdapter_BeginCollection

            '--Setup the Sample Based Attributes
            'Individual
            _IndividualSampleBindingSource = New BindingSource
            ' Every binding on this source reports its outcome through
            ' BindingSource_BindingComplete, which puts any error text next to the bound control.
            AddHandler Me._IndividualSampleBindingSource.BindingComplete, AddressOf Me.BindingSource_BindingComplete
            ' Assigning a new BindingSource to the field attaches its Handles-clause handlers for
            ' ListChanged and CurrentItemChanged. Setting DataSource here therefore already syncs
            ' chkVisited from the table's first row if one exists.
            _IndividualSampleBindingSource.DataSource = _IndividualTableAdapter.SampleAttributeDataTable
            ' An empty DataMember binds the table itself, through its default view. Current is
            ' then a DataRowView, which the Visited sync handlers test for.
            _IndividualSampleBindingSource.DataMember = ""
            'Diameter

            _DiameterSampleBindingSource = New BindingSource
            AddHandler Me._DiameterSampleBindingSource.BindingComplete, AddressOf Me.BindingSource_BindingComplete
            _DiameterSampleBindingSource.DataSource = _DiameterTableAdapter.SampleAttributeDataTable
            _DiameterSampleBindingSource.DataMember = ""
            'Height

            _HeightSampleBindingSource = New BindingSource
            AddHandler Me._HeightSampleBindingSource.BindingComplete, AddressOf Me.BindingSource_BindingComplete
            _HeightSampleBindingSource.DataSource = _HeightTableAdapter.SampleAttributeDataTable
            _HeightSampleBindingSource.DataMember = ""

            '--Check the Begin Collection button if the table adapters loaded any sample attribute rows.
            If Me._IndividualTableAdapter.SampleAttributeDataTable.Rows.Count > 0 _
            Or Me._DiameterTableAdapter.SampleAttributeDataTable.Rows.Count > 0 _
            Or Me._HeightTableAdapter.SampleAttributeDataTable.Rows.Count > 0 Then
                ' Existing sample rows in any adapter mean collection was already started for this
                ' event. Checking the toggle also keeps _DataTableTableAdapter_BeginCollection
                ' from seeding rows again, because it acts only while the toggle is unchecked.
                Me.btnBeginCollection.Checked = True
            End If

            ' Reused for every sample attribute looked up below, whatever its name suggests.
            Dim VisitedSampleAttributeRow As PMDataSet.SampleAttributeRow
            ' Holds each attribute box in turn and, further down, each method grid.
            Dim SampleAttributeDataEntryControl As Control


            '==================================================SINGLE TREES
            VisitedSampleAttributeRow = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.SampleAttribute.FindBySampleAtt_GUID(New Guid("67DFFC13-BCFD-4EB3-9253-60A0AFA254BC"))
            ' GetAttributeBox returns a Control for this sample attribute, bound to the given
            ' binding source. The last argument is Nothing for every box in this file.
            SampleAttributeDataEntryControl = DataEntryControl.GetAttributeBox(VisitedSampleAttributeRow, My.Application.CurrentPELTALINDataInstance, MethodDataEntryLauncher.AttributeType.Sample, Me._IndividualSampleBindingSource, My.Application.gbl_RegistrationUnitGUID, Nothing)
            ' Top docking is laid out from the back of the z-order forward, and BringToFront moves
            ' each new box to the front. Boxes therefore stack in code order. After adding A, B
            ' and C, the z-order is C, B, A, so A is docked first at the top and C ends up lowest.
            SampleAttributeDataEntryControl.Dock = DockStyle.Top
            ' Attribute boxes are placed only by the panel they are added to. Moving a box to a
            ' different panel changes its column, and moving its block changes its order.
            Me.pnlTreesSampAttr.Controls.Add(SampleAttributeDataEntryControl)
            SampleAttributeDataEntryControl.BringToFront()

            VisitedSampleAttributeRow = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.SampleAttribute.FindBySampleAtt_GUID(New Guid("0CBF3D9E-5AD1-4472-8B39-4A89A15D6AC3"))
            SampleAttributeDataEntryControl = DataEntryControl.GetAttributeBox(VisitedSampleAttributeRow, My.Application.CurrentPELTALINDataInstance, MethodDataEntryLauncher.AttributeType.Sample, Me._IndividualSampleBindingSource, My.Application.gbl_RegistrationUnitGUID, Nothing)
            SampleAttributeDataEntryControl.Dock = DockStyle.Top
            Me.pnlTreesSampAttr.Controls.Add(SampleAttributeDataEntryControl)
            SampleAttributeDataEntryControl.BringToFront()

            VisitedSampleAttributeRow = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.SampleAttribute.FindBySampleAtt_GUID(New Guid("6680E457-9104-4883-B3B4-A5406B144742"))
            SampleAttributeDataEntryControl = DataEntryControl.GetAttributeBox(VisitedSampleAttributeRow, My.Application.CurrentPELTALINDataInstance, MethodDataEntryLauncher.AttributeType.Sample, Me._IndividualSampleBindingSource, My.Application.gbl_RegistrationUnitGUID, Nothing)
            SampleAttributeDataEntryControl.Dock = DockStyle.Top
            Me.pnlTreesSampAttr.Controls.Add(SampleAttributeDataEntryControl)
            SampleAttributeDataEntryControl.BringToFront()

            VisitedSampleAttributeRow = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.SampleAttribute.FindBySampleAtt_GUID(New Guid("8c263b13-9e61-4ee5-841e-b0abbd21b67b"))
            SampleAttributeDataEntryControl = DataEntryControl.GetAttributeBox(VisitedSampleAttributeRow, My.Application.CurrentPELTALINDataInstance, MethodDataEntryLauncher.AttributeType.Sample, Me._IndividualSampleBindingSource, My.Application.gbl_RegistrationUnitGUID, Nothing)
            SampleAttributeDataEntryControl.Dock = DockStyle.Top
            Me.pnlTreesSampAttr.Controls.Add(SampleAttributeDataEntryControl)
            SampleAttributeDataEntryControl.BringToFront()

            VisitedSampleAttributeRow = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.SampleAttribute.FindBySampleAtt_GUID(New Guid("dd50a590-ace7-40f5-bc94-2b4d3a1ad6b2"))
            SampleAttributeDataEntryControl = DataEntryControl.GetAttributeBox(VisitedSampleAttributeRow, My.Application.CurrentPELTALINDataInstance, MethodDataEntryLauncher.AttributeType.Sample, Me._IndividualSampleBindingSource, My.Application.gbl_RegistrationUnitGUID, Nothing)
            SampleAttributeDataEntryControl.Dock = DockStyle.Top
            ' From this attribute on, the individual boxes fill the second panel,
            ' pnlTreesSampAttr1.
            Me.pnlTreesSampAttr1.Controls.Add(SampleAttributeDataEntryControl)
            SampleAttributeDataEntryControl.BringToFront()

            VisitedSampleAttributeRow = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.SampleAttribute.FindBySampleAtt_GUID(New Guid("cdaaf78c-ffed-4ec4-950d-a4ecf334a091"))
            SampleAttributeDataEntryControl = DataEntryControl.GetAttributeBox(VisitedSampleAttributeRow, My.Application.CurrentPELTALINDataInstance, MethodDataEntryLauncher.AttributeType.Sample, Me._IndividualSampleBindingSource, My.Application.gbl_RegistrationUnitGUID, Nothing)
            SampleAttributeDataEntryControl.Dock = DockStyle.Top
            Me.pnlTreesSampAttr1.Controls.Add(SampleAttributeDataEntryControl)
            SampleAttributeDataEntryControl.BringToFront()

            VisitedSampleAttributeRow = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.SampleAttribute.FindBySampleAtt_GUID(New Guid("38fea9c1-b22b-4100-bf7f-aa026dea6b55"))
            SampleAttributeDataEntryControl = DataEntryControl.GetAttributeBox(VisitedSampleAttributeRow, My.Application.CurrentPELTALINDataInstance, MethodDataEntryLauncher.AttributeType.Sample, Me._IndividualSampleBindingSource, My.Application.gbl_RegistrationUnitGUID, Nothing)
            SampleAttributeDataEntryControl.Dock = DockStyle.Top
            Me.pnlTreesSampAttr1.Controls.Add(SampleAttributeDataEntryControl)
            SampleAttributeDataEntryControl.BringToFront()

            VisitedSampleAttributeRow = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.SampleAttribute.FindBySampleAtt_GUID(New Guid("495cf086-4719-4da5-8ce4-602d9eb271e6"))
            SampleAttributeDataEntryControl = DataEntryControl.GetAttributeBox(VisitedSampleAttributeRow, My.Application.CurrentPELTALINDataInstance, MethodDataEntryLauncher.AttributeType.Sample, Me._IndividualSampleBindingSource, My.Application.gbl_RegistrationUnitGUID, Nothing)
            SampleAttributeDataEntryControl.Dock = DockStyle.Top
            Me.pnlTreesSampAttr1.Controls.Add(SampleAttributeDataEntryControl)
            SampleAttributeDataEntryControl.BringToFront()

            VisitedSampleAttributeRow = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.SampleAttribute.FindBySampleAtt_GUID(New Guid("ed529fc2-b10f-4121-9521-c75f5c779fa4"))
            SampleAttributeDataEntryControl = DataEntryControl.GetAttributeBox(VisitedSampleAttributeRow, My.Application.CurrentPELTALINDataInstance, MethodDataEntryLauncher.AttributeType.Sample, Me._IndividualSampleBindingSource, My.Application.gbl_RegistrationUnitGUID, Nothing)
            SampleAttributeDataEntryControl.Dock = DockStyle.Top
            Me.pnlTreesSampAttr1.Controls.Add(SampleAttributeDataEntryControl)
            SampleAttributeDataEntryControl.BringToFront()



            '==================================================TREES BY DIAMETER CLASS
            VisitedSampleAttributeRow = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.SampleAttribute.FindBySampleAtt_GUID(New Guid("B8A9DAD5-0431-4720-99E7-7D8828204364"))
            SampleAttributeDataEntryControl = DataEntryControl.GetAttributeBox(VisitedSampleAttributeRow, My.Application.CurrentPELTALINDataInstance, MethodDataEntryLauncher.AttributeType.Sample, Me._DiameterSampleBindingSource, My.Application.gbl_RegistrationUnitGUID, Nothing)
            SampleAttributeDataEntryControl.Dock = DockStyle.Top
            Me.pnlDiaSampAttr.Controls.Add(SampleAttributeDataEntryControl)
            SampleAttributeDataEntryControl.BringToFront()

            VisitedSampleAttributeRow = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.SampleAttribute.FindBySampleAtt_GUID(New Guid("5b9295a5-3c92-4503-9475-94696f81baa8"))
            SampleAttributeDataEntryControl = DataEntryControl.GetAttributeBox(VisitedSampleAttributeRow, My.Application.CurrentPELTALINDataInstance, MethodDataEntryLauncher.AttributeType.Sample, Me._DiameterSampleBindingSource, My.Application.gbl_RegistrationUnitGUID, Nothing)
            SampleAttributeDataEntryControl.Dock = DockStyle.Top
            Me.pnlDiaSampAttr.Controls.Add(SampleAttributeDataEntryControl)
            SampleAttributeDataEntryControl.BringToFront()

            VisitedSampleAttributeRow = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.SampleAttribute.FindBySampleAtt_GUID(New Guid("c1e8b5b1-9bfb-4496-ad6c-64dbbe4645b9"))
            SampleAttributeDataEntryControl = DataEntryControl.GetAttributeBox(VisitedSampleAttributeRow, My.Application.CurrentPELTALINDataInstance, MethodDataEntryLauncher.AttributeType.Sample, Me._DiameterSampleBindingSource, My.Application.gbl_RegistrationUnitGUID, Nothing)
            SampleAttributeDataEntryControl.Dock = DockStyle.Top
            Me.pnlDiaSampAttr.Controls.Add(SampleAttributeDataEntryControl)
            SampleAttributeDataEntryControl.BringToFront()

            VisitedSampleAttributeRow = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.SampleAttribute.FindBySampleAtt_GUID(New Guid("7b3b956c-eab9-45d2-b967-7ef0082b9279"))
            SampleAttributeDataEntryControl = DataEntryControl.GetAttributeBox(VisitedSampleAttributeRow, My.Application.CurrentPELTALINDataInstance, MethodDataEntryLauncher.AttributeType.Sample, Me._DiameterSampleBindingSource, My.Application.gbl_RegistrationUnitGUID, Nothing)
            SampleAttributeDataEntryControl.Dock = DockStyle.Top
            ' From this attribute on, the diameter boxes fill the second panel, pnlDiaSampAttr1.
            Me.pnlDiaSampAttr1.Controls.Add(SampleAttributeDataEntryControl)
            SampleAttributeDataEntryControl.BringToFront()

            VisitedSampleAttributeRow = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.SampleAttribute.FindBySampleAtt_GUID(New Guid("f48b17ff-8568-49c3-8041-a319606644fa"))
            SampleAttributeDataEntryControl = DataEntryControl.GetAttributeBox(VisitedSampleAttributeRow, My.Application.CurrentPELTALINDataInstance, MethodDataEntryLauncher.AttributeType.Sample, Me._DiameterSampleBindingSource, My.Application.gbl_RegistrationUnitGUID, Nothing)
            SampleAttributeDataEntryControl.Dock = DockStyle.Top
            Me.pnlDiaSampAttr1.Controls.Add(SampleAttributeDataEntryControl)
            SampleAttributeDataEntryControl.BringToFront()

            VisitedSampleAttributeRow = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.SampleAttribute.FindBySampleAtt_GUID(New Guid("d0d40c8e-1318-47d8-b167-ec8829d2c961"))
            SampleAttributeDataEntryControl = DataEntryControl.GetAttributeBox(VisitedSampleAttributeRow, My.Application.CurrentPELTALINDataInstance, MethodDataEntryLauncher.AttributeType.Sample, Me._DiameterSampleBindingSource, My.Application.gbl_RegistrationUnitGUID, Nothing)
            SampleAttributeDataEntryControl.Dock = DockStyle.Top
            Me.pnlDiaSampAttr1.Controls.Add(SampleAttributeDataEntryControl)
            SampleAttributeDataEntryControl.BringToFront()

            VisitedSampleAttributeRow = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.SampleAttribute.FindBySampleAtt_GUID(New Guid("a2b99d78-b3b6-4ce3-8c74-89d3c8bf2f78"))
            SampleAttributeDataEntryControl = DataEntryControl.GetAttributeBox(VisitedSampleAttributeRow, My.Application.CurrentPELTALINDataInstance, MethodDataEntryLauncher.AttributeType.Sample, Me._DiameterSampleBindingSource, My.Application.gbl_RegistrationUnitGUID, Nothing)
            SampleAttributeDataEntryControl.Dock = DockStyle.Top
            Me.pnlDiaSampAttr1.Controls.Add(SampleAttributeDataEntryControl)
            SampleAttributeDataEntryControl.BringToFront()




            '==================================================TREES BY HEIGHT CLASS
            VisitedSampleAttributeRow = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.SampleAttribute.FindBySampleAtt_GUID(New Guid("A61A9D93-A990-496B-AFBA-9EF47C5D86E7"))
            SampleAttributeDataEntryControl = DataEntryControl.GetAttributeBox(VisitedSampleAttributeRow, My.Application.CurrentPELTALINDataInstance, MethodDataEntryLauncher.AttributeType.Sample, Me._HeightSampleBindingSource, My.Application.gbl_RegistrationUnitGUID, Nothing)
            SampleAttributeDataEntryControl.Dock = DockStyle.Top
            Me.pnlHeightSampAttr.Controls.Add(SampleAttributeDataEntryControl)
            SampleAttributeDataEntryControl.BringToFront()

            VisitedSampleAttributeRow = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.SampleAttribute.FindBySampleAtt_GUID(New Guid("b72b0aa9-be1e-458e-a3b8-49b468df1b17"))
            SampleAttributeDataEntryControl = DataEntryControl.GetAttributeBox(VisitedSampleAttributeRow, My.Application.CurrentPELTALINDataInstance, MethodDataEntryLauncher.AttributeType.Sample, Me._HeightSampleBindingSource, My.Application.gbl_RegistrationUnitGUID, Nothing)
            SampleAttributeDataEntryControl.Dock = DockStyle.Top
            Me.pnlHeightSampAttr.Controls.Add(SampleAttributeDataEntryControl)
            SampleAttributeDataEntryControl.BringToFront()

            VisitedSampleAttributeRow = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.SampleAttribute.FindBySampleAtt_GUID(New Guid("63b1d477-5859-4e33-88de-059f08a1b0cc"))
            SampleAttributeDataEntryControl = DataEntryControl.GetAttributeBox(VisitedSampleAttributeRow, My.Application.CurrentPELTALINDataInstance, MethodDataEntryLauncher.AttributeType.Sample, Me._HeightSampleBindingSource, My.Application.gbl_RegistrationUnitGUID, Nothing)
            SampleAttributeDataEntryControl.Dock = DockStyle.Top
            Me.pnlHeightSampAttr.Controls.Add(SampleAttributeDataEntryControl)
            SampleAttributeDataEntryControl.BringToFront()

            VisitedSampleAttributeRow = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.SampleAttribute.FindBySampleAtt_GUID(New Guid("7493bc25-4f32-4f5e-acfa-e46de619a862"))
            SampleAttributeDataEntryControl = DataEntryControl.GetAttributeBox(VisitedSampleAttributeRow, My.Application.CurrentPELTALINDataInstance, MethodDataEntryLauncher.AttributeType.Sample, Me._HeightSampleBindingSource, My.Application.gbl_RegistrationUnitGUID, Nothing)
            SampleAttributeDataEntryControl.Dock = DockStyle.Top
            ' From this attribute on, the height boxes fill the second panel, pnlHeightSampAttr1.
            Me.pnlHeightSampAttr1.Controls.Add(SampleAttributeDataEntryControl)
            SampleAttributeDataEntryControl.BringToFront()

            VisitedSampleAttributeRow = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.SampleAttribute.FindBySampleAtt_GUID(New Guid("246cdf10-0a68-46eb-9bcd-f024cae3df24"))
            SampleAttributeDataEntryControl = DataEntryControl.GetAttributeBox(VisitedSampleAttributeRow, My.Application.CurrentPELTALINDataInstance, MethodDataEntryLauncher.AttributeType.Sample, Me._HeightSampleBindingSource, My.Application.gbl_RegistrationUnitGUID, Nothing)
            SampleAttributeDataEntryControl.Dock = DockStyle.Top
            Me.pnlHeightSampAttr1.Controls.Add(SampleAttributeDataEntryControl)
            SampleAttributeDataEntryControl.BringToFront()

            VisitedSampleAttributeRow = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.SampleAttribute.FindBySampleAtt_GUID(New Guid("94c388d3-9b85-4a3c-b99d-64fd55679b71"))
            SampleAttributeDataEntryControl = DataEntryControl.GetAttributeBox(VisitedSampleAttributeRow, My.Application.CurrentPELTALINDataInstance, MethodDataEntryLauncher.AttributeType.Sample, Me._HeightSampleBindingSource, My.Application.gbl_RegistrationUnitGUID, Nothing)
            SampleAttributeDataEntryControl.Dock = DockStyle.Top
            Me.pnlHeightSampAttr1.Controls.Add(SampleAttributeDataEntryControl)
            SampleAttributeDataEntryControl.BringToFront()

            VisitedSampleAttributeRow = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.SampleAttribute.FindBySampleAtt_GUID(New Guid("8e539f49-5a99-4768-9469-6c807003d323"))
            SampleAttributeDataEntryControl = DataEntryControl.GetAttributeBox(VisitedSampleAttributeRow, My.Application.CurrentPELTALINDataInstance, MethodDataEntryLauncher.AttributeType.Sample, Me._HeightSampleBindingSource, My.Application.gbl_RegistrationUnitGUID, Nothing)
            SampleAttributeDataEntryControl.Dock = DockStyle.Top
            Me.pnlHeightSampAttr1.Controls.Add(SampleAttributeDataEntryControl)
            SampleAttributeDataEntryControl.BringToFront()
            '=====================================================================================================================

            'Individual Sample Method Data Entry Detail
            SampleAttributeDataEntryControl = MethodDataEntryLauncher.GetMethodAttributeDataEntryControl(_IndividualMethodRow.Method_GUID, My.Application.CurrentPELTALINDataInstance, _IndividualTableAdapter, My.Application.gbl_RegistrationUnitGUID, True, My.Application.gbl_UserAccessLevel)
            ' Fill docking lets the method control take the whole panel. Delete_Records reads it,
            ' and the other two method controls, back as Controls(0) of its panel.
            SampleAttributeDataEntryControl.Dock = DockStyle.Fill
            Me.pnlIndividuals.Controls.Add(SampleAttributeDataEntryControl)

            'Populate the Diameter Method Data Entry Control
            SampleAttributeDataEntryControl = MethodDataEntryLauncher.GetMethodAttributeDataEntryControl(_DiameterMethodRow.Method_GUID, My.Application.CurrentPELTALINDataInstance, _DiameterTableAdapter, My.Application.gbl_RegistrationUnitGUID, True, My.Application.gbl_UserAccessLevel)
            ' The diameter grid gets the same treatment as the individual one, built from the
            ' diameter method GUID and adapter and read back as pnlDiameter.Controls(0).
            SampleAttributeDataEntryControl.Dock = DockStyle.Fill
            Me.pnlDiameter.Controls.Add(SampleAttributeDataEntryControl)

            'Populate the Height Method Data Entry Control
            SampleAttributeDataEntryControl = MethodDataEntryLauncher.GetMethodAttributeDataEntryControl(_HeightMethodRow.Method_GUID, My.Application.CurrentPELTALINDataInstance, _HeightTableAdapter, My.Application.gbl_RegistrationUnitGUID, True, My.Application.gbl_UserAccessLevel)
            ' The height grid is built the same way and is read back as pnlHeight.Controls(0) by
            ' Delete_Records.
            SampleAttributeDataEntryControl.Dock = DockStyle.Fill
            Me.pnlHeight.Controls.Add(SampleAttributeDataEntryControl)

            ' Registers both tables of each adapter with the base class, diameter first, then
            ' height, then individual. These six tables are the only ones this class gives the
            ' base.
            MyBase.AddDataTable(_DiameterTableAdapter.MethodAttributeDataTable)
            MyBase.AddDataTable(_DiameterTableAdapter.SampleAttributeDataTable)

            MyBase.AddDataTable(_HeightTableAdapter.MethodAttributeDataTable)
            MyBase.AddDataTable(_HeightTableAdapter.SampleAttributeDataTable)

            MyBase.AddDataTable(_IndividualTableAdapter.MethodAttributeDataTable)
            MyBase.AddDataTable(_IndividualTableAdapter.SampleAttributeDataTable)

            ' Runs once after loading so that Visited errors already on stored rows show next to
            ' chkVisited before the user edits anything.
            Me.ShowErrors()
        Catch ex As Exception
            ' Load failures are logged with True as the second argument, unlike the constructor
            ' and the handlers.
            Call ExceptionHandling.LogExceptionInFormLoad(ex, True)
        End Try

    End Sub


    ''' <summary>
    ''' On success e.ErrorText is empty, and SetError with an empty string clears the icon. A failed
    ''' binding shows its message next to the control that was bound.
    ''' </summary>
    Private Sub BindingSource_BindingComplete(ByVal sender As Object, ByVal e As System.Windows.Forms.BindingCompleteEventArgs)
        Try
            ErrorProvider.SetError(e.Binding.Control, e.ErrorText)
        Catch ex As Exception
            ExceptionHandling.LogExceptionInHandler(ex, False)
        End Try
    End Sub

    ''' <summary>
    ''' The six ListChanged and CurrentItemChanged handlers all write the one chkVisited, so the
    ''' source that fires last decides what it shows. A DBNull Visited gives Indeterminate, which
    ''' CheckStateChanged labels "Null". When Current is not a DataRowView, as on an empty source,
    ''' the box is left unchanged.
    ''' </summary>
    Private Sub _IndividualSampleBindingSource_ListChanged(ByVal sender As Object, ByVal e As System.ComponentModel.ListChangedEventArgs) Handles _IndividualSampleBindingSource.ListChanged
        If TypeOf Me._IndividualSampleBindingSource.Current Is DataRowView Then
            If IsDBNull(CType(Me._IndividualSampleBindingSource.Current, DataRowView)("Visited")) Then
                Me.chkVisited.CheckState = CheckState.Indeterminate
            Else
                ' The Object from the row is converted to Boolean by implicit late conversion. A
                ' non-Boolean value that cannot convert throws here, and this handler has no
                ' catch.
                Me.chkVisited.Checked = CType(Me._IndividualSampleBindingSource.Current, DataRowView)("Visited")
            End If
        End If
    End Sub
    ''' <summary>
    ''' CurrentItemChanged also fires when a value of the current item changes. An edit to Visited
    ''' made through the binding therefore refreshes the checkbox as well.
    ''' </summary>
    Private Sub _IndividualSampleBindingSource_CurrentChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles _IndividualSampleBindingSource.CurrentItemChanged
        If TypeOf Me._IndividualSampleBindingSource.Current Is DataRowView Then
            If IsDBNull(CType(Me._IndividualSampleBindingSource.Current, DataRowView)("Visited")) Then
                Me.chkVisited.CheckState = CheckState.Indeterminate
            Else
                Me.chkVisited.Checked = CType(Me._IndividualSampleBindingSource.Current, DataRowView)("Visited")
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same mapping as the individual handler, applied to the diameter source's current row.
    ''' </summary>
    Private Sub _DiameterSampleBindingSource_ListChanged(ByVal sender As Object, ByVal e As System.ComponentModel.ListChangedEventArgs) Handles _DiameterSampleBindingSource.ListChanged
        If TypeOf Me._DiameterSampleBindingSource.Current Is DataRowView Then
            If IsDBNull(CType(Me._DiameterSampleBindingSource.Current, DataRowView)("Visited")) Then
                Me.chkVisited.CheckState = CheckState.Indeterminate
            Else
                Me.chkVisited.Checked = CType(Me._DiameterSampleBindingSource.Current, DataRowView)("Visited")
            End If
        End If
    End Sub
    ''' <summary>
    ''' Same mapping as above, for changes to or of the diameter source's current item.
    ''' </summary>
    Private Sub _DiameterSampleBindingSource_CurrentChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles _DiameterSampleBindingSource.CurrentItemChanged
        If TypeOf Me._DiameterSampleBindingSource.Current Is DataRowView Then
            If IsDBNull(CType(Me._DiameterSampleBindingSource.Current, DataRowView)("Visited")) Then
                Me.chkVisited.CheckState = CheckState.Indeterminate
            Else
                Me.chkVisited.Checked = CType(Me._DiameterSampleBindingSource.Current, DataRowView)("Visited")
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same mapping as the individual handler, applied to the height source's current row.
    ''' </summary>
    Private Sub _HeightSampleBindingSource_ListChanged(ByVal sender As Object, ByVal e As System.ComponentModel.ListChangedEventArgs) Handles _HeightSampleBindingSource.ListChanged
        If TypeOf Me._HeightSampleBindingSource.Current Is DataRowView Then
            If IsDBNull(CType(Me._HeightSampleBindingSource.Current, DataRowView)("Visited")) Then
                Me.chkVisited.CheckState = CheckState.Indeterminate
            Else
                Me.chkVisited.Checked = CType(Me._HeightSampleBindingSource.Current, DataRowView)("Visited")
            End If
        End If
    End Sub
    ''' <summary>
    ''' Same mapping as above, for changes to or of the height source's current item.
    ''' </summary>
    Private Sub _HeightSampleBindingSource_CurrentChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles _HeightSampleBindingSource.CurrentItemChanged
        If TypeOf Me._HeightSampleBindingSource.Current Is DataRowView Then
            If IsDBNull(CType(Me._HeightSampleBindingSource.Current, DataRowView)("Visited")) Then
                Me.chkVisited.CheckState = CheckState.Indeterminate
            Else
                Me.chkVisited.Checked = CType(Me._HeightSampleBindingSource.Current, DataRowView)("Visited")
            End If
        End If
    End Sub

    ''' <summary>
    ''' Moving focus to the toolbar takes it off the active editor, so that editor validates and
    ''' pushes its value before Save_Changes reads the tables. The cursor saved at the start is
    ''' restored in Finally, whatever the outcome.
    ''' </summary>
    Private Sub mnbSave_Activate(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnbSave.Activate
        Dim mouseCursor As Cursor
        Try
            mouseCursor = Cursor.Current

            Windows.Forms.Cursor.Current = Cursors.WaitCursor

            ' Without this focus change, a value still being typed in a box or grid cell could be
            ' left out of the save.
            tbrDetail.Focus()

            'Commit Changes to the Data Tables
            Me.Save_Changes()
        Catch ex As Exception
            ExceptionHandling.LogExceptionInHandler(ex, False)
        Finally
            Cursor.Current = mouseCursor
        End Try

    End Sub

    ''' <summary>
    ''' Takes focus off the active editor, then calls the base Cancel_Changes. The inherited
    ''' CancelChanges event reaches OnCancelChanges, which is subscribed in the constructor.
    ''' </summary>
    Private Sub mnbCancel_Activate(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnbCancel.Activate
        Dim mouseCursor As Cursor
        Try
            mouseCursor = Cursor.Current

            Windows.Forms.Cursor.Current = Cursors.WaitCursor

            tbrDetail.Focus()

            'Cancel the Current Data Table Changes
            MyBase.Cancel_Changes()
        Catch ex As Exception
            ExceptionHandling.LogExceptionInHandler(ex, False)
        Finally
            Cursor.Current = mouseCursor
        End Try
    End Sub

    ''' <summary>
    ''' Takes focus to the toolbar first, so a grid cell in edit mode is ended before Delete_Records
    ''' removes the current rows.
    ''' </summary>
    Private Sub mnbDelete_Activate(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnbDelete.Activate
        Dim mouseCursor As Cursor
        Try
            mouseCursor = Cursor.Current

            Windows.Forms.Cursor.Current = Cursors.WaitCursor

            tbrDetail.Focus()

            'Delete the Data Table Rows Associated with the Selected Row on the Browse Grid
            Me.Delete_Records()
        Catch ex As Exception
            ExceptionHandling.LogExceptionInHandler(ex, False)
        Finally
            Cursor.Current = mouseCursor
        End Try
    End Sub

    ''' <summary>
    ''' Walks the whole control tree depth first. Children are visited before their parent is
    ''' tested, so a DataEntryControl nested inside another panel or inside another DataEntryControl
    ''' is still reached.
    ''' </summary>
    Private Sub EndEdits(ByVal iControl As Control)
        For Each c As Control In iControl.Controls
            EndEdits(c)
            ' Only DataEntryControl instances are asked to end their edits. Other controls are
            ' only searched for children.
            If TypeOf c Is DataEntryControl Then
                EndDataEntryEdits(CType(c, DataEntryControl))
            End If
        Next
    End Sub

    ''' <summary>
    ''' Ends edits in every nested DataEntryControl first, then commits the current-row edits of the
    ''' three binding sources. HasErrors and HasChanges both call this, so checking either one
    ''' commits pending edits as a side effect. Failures are logged rather than rethrown, so callers
    ''' continue.
    ''' </summary>
    Protected Overrides Sub EndEdit()

        Try
            Call EndEdits(Me)

            _IndividualSampleBindingSource.EndEdit()
            _DiameterSampleBindingSource.EndEdit()
            _HeightSampleBindingSource.EndEdit()

        Catch ex As Exception
            ExceptionHandling.LogExceptionInFunction(ex, False)
        End Try

    End Sub
    ''' <summary>
    ''' Each control gets its own Try, so one control that throws in EndEdit does not stop EndEdits
    ''' from reaching the rest of the tree.
    ''' </summary>
    Private Sub EndDataEntryEdits(ByVal DataEntryControl As DataEntryControl)
        Try
            DataEntryControl.EndEdit()
        Catch ex As Exception
            ExceptionHandling.LogExceptionInFunction(ex, False)
        End Try
    End Sub

    ''' <summary>
    ''' Routes the toggle's Activate event to BeginCollection, which does nothing unless
    ''' btnBeginCollection.Checked is True at that moment.
    ''' </summary>
    Private Sub btnBeginCollection_Activate(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnBeginCollection.Activate
        Try
            Me.BeginCollection(Nothing)

        Catch ex As Exception
            ExceptionHandling.LogExceptionInHandler(ex, False)
        End Try
    End Sub

    ''' <summary>
    ''' While the toggle is checked, this adds one blank row to each sample attribute table that is
    ''' empty and is not the table passed in. For example, if the diameter adapter raises
    ''' BeginCollection while all three tables are empty, the individual and height tables each get
    ''' a NewRow and the diameter table is left alone. AndAlso means Equals is only reached for
    ''' empty tables.
    ''' </summary>
    Private Sub BeginCollection(ByVal table As DataTable)
        If btnBeginCollection.Checked Then
            If Me._IndividualTableAdapter.SampleAttributeDataTable.Rows.Count = 0 AndAlso table.Equals(Me._IndividualTableAdapter.SampleAttributeDataTable) = False Then
                ' NewRow takes the table's column defaults, and Rows.Add gives the row the Added
                ' state. The row is saved with the next Save_Changes or removed by ClearTable.
                Me._IndividualTableAdapter.SampleAttributeDataTable.Rows.Add(Me._IndividualTableAdapter.SampleAttributeDataTable.NewRow)
            End If
            If Me._DiameterTableAdapter.SampleAttributeDataTable.Rows.Count = 0 AndAlso table.Equals(Me._DiameterTableAdapter.SampleAttributeDataTable) = False Then
                Me._DiameterTableAdapter.SampleAttributeDataTable.Rows.Add(Me._DiameterTableAdapter.SampleAttributeDataTable.NewRow)
            End If
            If Me._HeightTableAdapter.SampleAttributeDataTable.Rows.Count = 0 AndAlso table.Equals(Me._HeightTableAdapter.SampleAttributeDataTable) = False Then
                Me._HeightTableAdapter.SampleAttributeDataTable.Rows.Add(Me._HeightTableAdapter.SampleAttributeDataTable.NewRow)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Only acts while the toggle is unchecked. It checks the toggle before calling
    ''' BeginCollection, which requires Checked. Later events from any adapter are ignored until
    ''' OnCancelChanges or btnClearMethod_Activate unchecks it again.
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
    ''' VB And evaluates every operand, so all three adapters are read on each call. This requires
    ''' Load to have created them before any cancel runs.
    ''' </summary>
    Private Sub OnCancelChanges(ByVal sender As Object)
        Try
            'If the form's user interface is defaulted to unchecked and all the tables are empty after rejecting data entry changes
            '   then, uncheck the begin collection button.
            If (btnBeginCollection.Checked = True And _IndividualTableAdapter.SampleAttributeDataTable.Rows.Count = 0 And _DiameterTableAdapter.SampleAttributeDataTable.Rows.Count = 0 And _HeightTableAdapter.SampleAttributeDataTable.Rows.Count = 0) Then
                ' Unchecking re-arms _DataTableTableAdapter_BeginCollection, so the next
                ' BeginCollection event from an adapter seeds the empty tables again.
                btnBeginCollection.Checked = False
            End If
        Catch ex As Exception
            ExceptionHandling.LogExceptionInFunction(ex, False)
        End Try
    End Sub


    ''' <summary>
    ''' All three tables report their Visited error onto the same chkVisited, so each SetError
    ''' overwrites the last. Loops run Height, then Individual, then Diameter. The error is cleared
    ''' first and only non-empty errors are set, so the last row that has an error wins.
    ''' </summary>
    Private Sub ShowErrors()
        ' Clearing first means chkVisited shows no icon when no row in any of the three tables has
        ' a Visited error.
        Try
            Me.ErrorProvider.SetError(Me.chkVisited, "")
            With Me._HeightTableAdapter.SampleAttributeDataTable
                ' Enumerating the binding source yields the rows of the table's default view. Rows
                ' already marked Deleted are not in that view, so their errors are not shown.
                For Each rowView As DataRowView In Me._HeightSampleBindingSource
                    ' Scanning every column for the name "Visited" has the same effect as reading
                    ' that one column. A table without a Visited column leaves the checkbox error
                    ' untouched.
                    For Each column As DataColumn In rowView.Row.Table.Columns
                        Select Case (column.ColumnName)
                            Case "Visited"
                                If rowView.Row.GetColumnError(column) <> "" Then
                                    Me.ErrorProvider.SetError(Me.chkVisited, rowView.Row.GetColumnError(column))
                                End If
                        End Select
                    Next
                Next
            End With

            With Me._IndividualTableAdapter.SampleAttributeDataTable
                ' Same scan over the individual source. Any error found here replaces one found in
                ' the height table.
                For Each rowView As DataRowView In Me._IndividualSampleBindingSource
                    For Each column As DataColumn In rowView.Row.Table.Columns
                        Select Case (column.ColumnName)
                            Case "Visited"
                                If rowView.Row.GetColumnError(column) <> "" Then
                                    Me.ErrorProvider.SetError(Me.chkVisited, rowView.Row.GetColumnError(column))
                                End If
                        End Select
                    Next
                Next
            End With

            With Me._DiameterTableAdapter.SampleAttributeDataTable
                ' Same scan over the diameter source, which runs last, so its error takes
                ' precedence over the other two.
                For Each rowView As DataRowView In Me._DiameterSampleBindingSource
                    For Each column As DataColumn In rowView.Row.Table.Columns
                        Select Case (column.ColumnName)
                            Case "Visited"
                                If rowView.Row.GetColumnError(column) <> "" Then
                                    Me.ErrorProvider.SetError(Me.chkVisited, rowView.Row.GetColumnError(column))
                                End If
                        End Select
                    Next
                Next
            End With
        Catch ex As Exception
            ExceptionHandling.LogExceptionInFunction(ex, False)
        End Try
    End Sub

    ''' <summary>
    ''' Bound to CheckStateChanged, so a move between Checked and Indeterminate also runs this
    ''' handler. ThreeState is not set, so only code, not a user click, puts the box in
    ''' Indeterminate.
    ''' </summary>
    Private Sub chkVisited_CheckStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkVisited.CheckStateChanged
        Try
            ' Each of the three states gets a text label. Indeterminate, set only from code, shows
            ' as "Null".
            Select Case Me.chkVisited.CheckState
                Case CheckState.Checked
                    Me.chkVisited.Text = "Yes"
                Case CheckState.Indeterminate
                    Me.chkVisited.Text = "Null"
                Case CheckState.Unchecked
                    Me.chkVisited.Text = "No"
            End Select

            ' Commits any pending edit on each source's current row. That can raise ListChanged,
            ' whose handlers copy Visited back into chkVisited. Setting the same state again
            ' raises no further CheckStateChanged.
            Call _IndividualSampleBindingSource.EndEdit()
            Call _DiameterSampleBindingSource.EndEdit()
            Call _HeightSampleBindingSource.EndEdit()
        Catch ex As Exception
            ExceptionHandling.LogExceptionInHandler(ex, False)
        End Try
    End Sub

    ''' <summary>
    ''' When the user focuses the checkbox and a source has no rows at all, AddNew creates a pending
    ''' row so there is a current row to hold Visited. A source that already has rows is left alone.
    ''' The Nothing checks cover an Enter that happens before Load has created the sources.
    ''' </summary>
    Private Sub chkVisited_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkVisited.Enter
        Try
            If Not Me._IndividualSampleBindingSource Is Nothing Then
                If Me._IndividualSampleBindingSource.Current Is Nothing AndAlso Me._IndividualSampleBindingSource.Count = 0 Then
                    ' The pending row from AddNew stays in edit until an EndEdit commits it. The
                    ' EndEdit override and the CheckStateChanged handler both do that.
                    Me._IndividualSampleBindingSource.AddNew()
                End If
            End If

            If Not Me._DiameterSampleBindingSource Is Nothing Then
                If Me._DiameterSampleBindingSource.Current Is Nothing AndAlso Me._DiameterSampleBindingSource.Count = 0 Then
                    Me._DiameterSampleBindingSource.AddNew()
                End If
            End If

            If Not Me._HeightSampleBindingSource Is Nothing Then
                If Me._HeightSampleBindingSource.Current Is Nothing AndAlso Me._HeightSampleBindingSource.Count = 0 Then
                    Me._HeightSampleBindingSource.AddNew()
                End If
            End If
        Catch ex As Exception
            ExceptionHandling.LogExceptionInHandler(ex, False)
        End Try
    End Sub


    Private Sub txtMacroPlotSize_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub chkVisited_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs)
        If Not Me._IndividualSampleBindingSource.Current Is Nothing Then
            CType(Me._IndividualSampleBindingSource.Current, DataRowView)("Visited") = Me.chkVisited.CheckState
        End If
        If Not Me._DiameterSampleBindingSource.Current Is Nothing Then
            CType(Me._DiameterSampleBindingSource.Current, DataRowView)("Visited") = Me.chkVisited.CheckState
        End If
        If Not Me._HeightSampleBindingSource.Current Is Nothing Then
            CType(Me._HeightSampleBindingSource.Current, DataRowView)("Visited") = Me.chkVisited.CheckState
        End If
        Me.ShowErrors()
    End Sub

    Private Sub chkVisited_Validated(ByVal sender As Object, ByVal e As System.EventArgs)
        Me._IndividualSampleBindingSource.EndEdit()
        Me._DiameterSampleBindingSource.EndEdit()
        Me._HeightSampleBindingSource.EndEdit()
    End Sub


    Private Sub txtMacroPlotSize_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs)
    End Sub


    Private Sub txtMacroPlotSize_Validated(ByVal sender As Object, ByVal e As System.EventArgs)
    End Sub

    ''' <summary>
    ''' Returns the protocol row, not a row from any of the adapters' tables. A failure is logged,
    ''' and the property then returns Nothing.
    ''' </summary>
    Public Overrides ReadOnly Property CurrentEditRow() As DataRow
        Get
            Try
                CurrentEditRow = _ProtocolRow
            Catch ex As Exception
                ExceptionHandling.LogExceptionInFunction(ex, False)
            End Try
        End Get
    End Property


    ''' <summary>
    ''' Removes the current row from each of the three method grids that has one, not just from the
    ''' grid the user is in. An empty panel makes Controls(0) throw, and the catch logs it. It
    ''' returns True when all three grids were handled.
    ''' </summary>
    Public Overrides Function Delete_Records() As Boolean
        Try
            ' Each test short-circuits in turn: the panel's first control must be a
            ' DataEntryControl, its grid must exist, and the grid must have a current row. Only
            ' that single current row is removed, even if several rows are selected.
            If TypeOf Me.pnlIndividuals.Controls(0) Is DataEntryControl AndAlso CType(Me.pnlIndividuals.Controls(0), DataEntryControl).MethodAttributeDataGridView IsNot Nothing AndAlso CType(Me.pnlIndividuals.Controls(0), DataEntryControl).MethodAttributeDataGridView.CurrentRow IsNot Nothing Then
                CType(Me.pnlIndividuals.Controls(0), DataEntryControl).MethodAttributeDataGridView.Rows.Remove(CType(Me.pnlIndividuals.Controls(0), DataEntryControl).MethodAttributeDataGridView.CurrentRow)
            End If

            ' The diameter grid is checked on its own. A diameter grid without a current row is
            ' skipped, and the height check still runs.
            If TypeOf Me.pnlDiameter.Controls(0) Is DataEntryControl AndAlso CType(Me.pnlDiameter.Controls(0), DataEntryControl).MethodAttributeDataGridView IsNot Nothing AndAlso CType(Me.pnlDiameter.Controls(0), DataEntryControl).MethodAttributeDataGridView.CurrentRow IsNot Nothing Then
                CType(Me.pnlDiameter.Controls(0), DataEntryControl).MethodAttributeDataGridView.Rows.Remove(CType(Me.pnlDiameter.Controls(0), DataEntryControl).MethodAttributeDataGridView.CurrentRow)
            End If

            ' The height grid is last. A missing current row here is simply skipped, and the
            ' function still returns True.
            If TypeOf Me.pnlHeight.Controls(0) Is DataEntryControl AndAlso CType(Me.pnlHeight.Controls(0), DataEntryControl).MethodAttributeDataGridView IsNot Nothing AndAlso CType(Me.pnlHeight.Controls(0), DataEntryControl).MethodAttributeDataGridView.CurrentRow IsNot Nothing Then
                CType(Me.pnlHeight.Controls(0), DataEntryControl).MethodAttributeDataGridView.Rows.Remove(CType(Me.pnlHeight.Controls(0), DataEntryControl).MethodAttributeDataGridView.CurrentRow)
            End If
            ' When an exception is caught, this Return is skipped and the function ends with its
            ' default value, False.
            Return True
        Catch ex As Exception
            ExceptionHandling.LogExceptionInFunction(ex, False)
        End Try
    End Function

    ''' <summary>
    ''' Runs in this order: HasErrors, which ends edits and shows adapter errors; then the Visited
    ''' default; then the chkVisited reset; then one commit per adapter. It returns False on errors
    ''' or on a failed update, and True only after SetNewSavePoint.
    ''' </summary>
    Public Overrides Function Save_Changes() As Boolean

        Try

            'CUSTOM VALIDATION CODE
            If Me.HasErrors Then
                ' The box is titled with the protocol name from _ProtocolRow, and the save stops
                ' before anything in the tables is changed.
                MessageBox.Show("The form has errors." & Environment.NewLine & "Save cannot be committed until all the errors on the form have been resolved.", _ProtocolRow.Protocol_Name & " has Errors", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Return False
            Else

                '-----BEGIN AUDIT
                Dim modificationTime As DateTime = DateTime.UtcNow
                '------END AUDIT
                '--By Default Put a Visited Flag for Checked on Save.  If the Visited Flag is already set to true, don't change it.

                If Me._IndividualTableAdapter.SampleAttributeDataTable.Rows.Count = 1 AndAlso Me._IndividualTableAdapter.SampleAttributeDataTable.Rows(0).RowState <> DataRowState.Deleted Then
                    ' Visited is forced to True only when the table holds exactly one row that is
                    ' not deleted. Tables with several rows keep their values. A DBNull Visited
                    ' is also set to True.
                    If IsDBNull(Me._IndividualTableAdapter.SampleAttributeDataTable.Rows(0)("Visited")) OrElse Not CBool(Me._IndividualTableAdapter.SampleAttributeDataTable.Rows(0)("Visited")) Then
                        Me._IndividualTableAdapter.SampleAttributeDataTable.Rows(0)("Visited") = True
                    End If
                End If

                ' Same one-row default as the individual table, applied to the diameter table's
                ' only row.
                If Me._DiameterTableAdapter.SampleAttributeDataTable.Rows.Count = 1 AndAlso Me._DiameterTableAdapter.SampleAttributeDataTable.Rows(0).RowState <> DataRowState.Deleted Then
                    If IsDBNull(Me._DiameterTableAdapter.SampleAttributeDataTable.Rows(0)("Visited")) OrElse Not CBool(Me._DiameterTableAdapter.SampleAttributeDataTable.Rows(0)("Visited")) Then
                        Me._DiameterTableAdapter.SampleAttributeDataTable.Rows(0)("Visited") = True
                    End If
                End If

                ' Same one-row default, applied to the height table's only row.
                If Me._HeightTableAdapter.SampleAttributeDataTable.Rows.Count = 1 AndAlso Me._HeightTableAdapter.SampleAttributeDataTable.Rows(0).RowState <> DataRowState.Deleted Then
                    If IsDBNull(Me._HeightTableAdapter.SampleAttributeDataTable.Rows(0)("Visited")) OrElse Not CBool(Me._HeightTableAdapter.SampleAttributeDataTable.Rows(0)("Visited")) Then
                        Me._HeightTableAdapter.SampleAttributeDataTable.Rows(0)("Visited") = True
                    End If
                End If

                ' Unchecks Visited only when every sample table is empty or holds a single deleted
                ' row. Rows.Count still counts deleted rows until they are saved. After
                ' btnClearMethod_Activate each table's stored row is marked Deleted, Count is 1,
                ' and the box is cleared. A table with two deleted rows does not meet this test.
                ' The inner AndAlso guards Rows(0) on an empty table.
                If (Me._IndividualTableAdapter.SampleAttributeDataTable.Rows.Count = 0 Or (Me._IndividualTableAdapter.SampleAttributeDataTable.Rows.Count = 1 AndAlso Me._IndividualTableAdapter.SampleAttributeDataTable.Rows(0).RowState = DataRowState.Deleted)) And _
                (Me._DiameterTableAdapter.SampleAttributeDataTable.Rows.Count = 0 Or (Me._DiameterTableAdapter.SampleAttributeDataTable.Rows.Count = 1 AndAlso Me._DiameterTableAdapter.SampleAttributeDataTable.Rows(0).RowState = DataRowState.Deleted)) And _
                (Me._HeightTableAdapter.SampleAttributeDataTable.Rows.Count = 0 Or (Me._HeightTableAdapter.SampleAttributeDataTable.Rows.Count = 1 AndAlso Me._HeightTableAdapter.SampleAttributeDataTable.Rows(0).RowState = DataRowState.Deleted)) Then
                    ' Setting Checked to False raises CheckStateChanged, which relabels the box
                    ' "No" and ends edits on all three binding sources.
                    Me.chkVisited.Checked = False
                End If

                'Commit the Method Data Tables
                If Me._IndividualTableAdapter.updateDataTables(False, My.Application.gbl_AuditingEnabled, modificationTime) _
                And Me._DiameterTableAdapter.updateDataTables(False, My.Application.gbl_AuditingEnabled, modificationTime) _
                And Me._HeightTableAdapter.updateDataTables(False, My.Application.gbl_AuditingEnabled, modificationTime) Then

                    'Set a New Save Point in the data form
                    Call SetNewSavePoint()
                    ' Reached only when all three updateDataTables calls return True. They get the
                    ' same UTC modificationTime, taken once before the commits, together with
                    ' gbl_AuditingEnabled.
                    Return True

                Else

                    ' Reached when any update returned False. And does not short-circuit, so all
                    ' three updateDataTables calls still ran, and no new save point is set.
                    MessageBox.Show("The form has errors." & Environment.NewLine & "Save cannot be committed until all the errors on the form have been resolved.", _ProtocolRow.Protocol_Name & " has Errors", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Return False

                End If
            End If

        Catch ex As Exception
            ' After a logged exception the function returns its default value, False.
            ExceptionHandling.LogExceptionInFunction(ex, False)
        End Try
    End Function

    ''' <summary>
    ''' Public entry point to the base class's Start, with failures logged.
    ''' </summary>
    Public Sub StartTape()
        Try
            MyBase.Start()

        Catch ex As Exception
            Call ExceptionHandling.LogExceptionInFunction(ex, False)
        End Try
    End Sub

    ''' <summary>
    ''' Public entry point to the base class's Pause, with failures logged.
    ''' </summary>
    Public Sub PauseTape()
        Try
            MyBase.Pause()

        Catch ex As Exception
            Call ExceptionHandling.LogExceptionInFunction(ex, False)
        End Try
    End Sub

    ''' <summary>
    ''' Gives outside callers access to the protected EndEdit override, with the same control-tree
    ''' walk and binding source commits.
    ''' </summary>
    Public Sub EndMethodEdit()
        Try
            Call Me.EndEdit()

        Catch ex As Exception
            Call ExceptionHandling.LogExceptionInFunction(ex, False)
        End Try
    End Sub

    ''' <summary>
    ''' EndEdit runs first so pending values are in the tables before they are checked. ShowErrors
    ''' is called on all three adapters before the test, so every adapter displays its own errors,
    ''' not just the first one that has some. Any of the six tables having errors returns True.
    ''' </summary>
    Public Function HasErrors() As Boolean
        Try
            EndEdit()

            Me._IndividualTableAdapter.ShowErrors()
            Me._DiameterTableAdapter.ShowErrors()
            Me._HeightTableAdapter.ShowErrors()

            ' VB Or evaluates every operand, so HasErrors is read on all six tables on every call.
            If Me._IndividualTableAdapter.SampleAttributeDataTable.HasErrors _
            Or Me._IndividualTableAdapter.MethodAttributeDataTable.HasErrors _
            Or Me._DiameterTableAdapter.SampleAttributeDataTable.HasErrors _
            Or Me._DiameterTableAdapter.MethodAttributeDataTable.HasErrors _
            Or Me._HeightTableAdapter.SampleAttributeDataTable.HasErrors _
            Or Me._HeightTableAdapter.MethodAttributeDataTable.HasErrors Then
                Return True
            End If

            Return False

        Catch ex As Exception
            Call ExceptionHandling.LogExceptionInFunction(ex, False)
        End Try
    End Function

    ''' <summary>
    ''' EndEdit commits pending edits so the base class sees them. The result then equals
    ''' MyBase.HasChanges. A logged exception returns the default, False.
    ''' </summary>
    Public Overrides Function HasChanges() As Boolean
        Try
            EndEdit()

            If Not MyBase.HasChanges Then
                Return False
            End If

            Return True
        Catch ex As Exception
            Call ExceptionHandling.LogExceptionInFunction(ex, False)
        End Try
    End Function

    ''' <summary>
    ''' Calls the base cancel that skips its dialog. Unlike mnbCancel_Activate, it does not move
    ''' focus first.
    ''' </summary>
    Public Sub UndoEdits()

        Try
            MyBase.Cancel_Changes_Without_Dialog()
        Catch ex As Exception
            Call ExceptionHandling.LogExceptionInFunction(ex, False)
        End Try

    End Sub

    ''' <summary>
    ''' Deletes from the last row to the first. Deleting an Added row removes it from the collection
    ''' at once, which would shift later indexes in a forward loop. For rows [Unchanged, Added],
    ''' index 1 disappears, then index 0 is marked Deleted, leaving Count at 1. On an empty table
    ''' the loop from -1 down to 0 never runs.
    ''' </summary>
    Private Sub ClearTable(ByVal table As DataTable)
        Try
            For rowIndex As Integer = table.Rows.Count - 1 To 0 Step -1
                table.Rows(rowIndex).Delete()
            Next
        Catch ex As Exception
            Call ExceptionHandling.LogExceptionInHandler(ex, False)
        End Try
    End Sub

    ''' <summary>
    ''' Deletes every method and sample attribute row for this visit, then saves. With all sample
    ''' rows deleted, Save_Changes skips the Visited default and clears chkVisited. The toggle is
    ''' unchecked and a save point is set only when Save_Changes succeeds.
    ''' </summary>
    Private Sub btnClearMethod_Activate(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnClearMethod.Activate
        Try
            ' The cursor to restore is captured here and is put back after the dialog and the
            ' save.
            Dim mouseCursor As Cursor = Cursor.Current
            Windows.Forms.Cursor.Current = Cursors.WaitCursor

            tbrDetail.Focus()
            ' DefaultButton2 makes No the default button, so pressing Enter does not delete. Every
            ' branch that is not a Yes leaves the tables untouched.
            If MsgBox("Are you sure you want to delete all method and sample attributes associated with this protocol on this sample event? Click Yes to permanently delete the method and sample attributes or No to make no change.", MsgBoxStyle.YesNo Or MsgBoxStyle.DefaultButton2, "Delete All Data?") = MsgBoxResult.Yes Then



                '-----1 Diameter
                '--DataTableTableAdapter CLEAR Diameter
                Call ClearTable(_DiameterTableAdapter.MethodAttributeDataTable)
                ' Each adapter's method rows are cleared before its sample rows, diameter first,
                ' then height, then individual. The deleted rows are only committed by
                ' Save_Changes below.
                Call ClearTable(_DiameterTableAdapter.SampleAttributeDataTable)

                '-----2 Height
                '--DataTableTableAdapter CLEAR Height
                Call ClearTable(_HeightTableAdapter.MethodAttributeDataTable)
                Call ClearTable(_HeightTableAdapter.SampleAttributeDataTable)

                '------3 Individual
                '--DataTableTableAdapter CLEAR Individual
                Call ClearTable(_IndividualTableAdapter.MethodAttributeDataTable)
                Call ClearTable(_IndividualTableAdapter.SampleAttributeDataTable)

                'SAVE---------------------------------------------------------------------------
                If Save_Changes() Then

                    ' Unchecking the toggle lets the next BeginCollection event from an adapter
                    ' seed blank sample rows again.
                    Me.btnBeginCollection.Checked = False

                    '--Set Visited Check Box
                    chkVisited.CheckState = CheckState.Unchecked

                    'Set a New Save Point in the data form
                    Call SetNewSavePoint()
                End If
            End If
            Cursor.Current = mouseCursor
        Catch ex As Exception
            Call ExceptionHandling.LogExceptionInHandler(ex, False)
        End Try
    End Sub

    ''' <summary>
    ''' Works only on the individual grid, reached as the first child of the first control in
    ''' pnlIndividuals. Every row except the last has its "Is Verified" cell set to True and
    ''' selected. The cells in that column are cast to combo-box cells.
    ''' </summary>
    Private Sub btnVerifyAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnVerifyAll.Click
        Dim dgv As DataEntryControl.DataGridViewWithModifiedControlStructures = CType(pnlIndividuals.Controls(0).Controls(0), DataEntryControl.DataGridViewWithModifiedControlStructures)
        Dim i As Integer = 1
        For Each r As DataGridViewRow In dgv.Rows
            ' The counter stops the loop before the last grid row. With four rows, rows 1 to 3 are
            ' set and row 4 is skipped. In a grid that allows adding, that last row is the empty
            ' new-row line.
            If i = dgv.Rows.Count Then
                Exit For
            End If
            For Each c As DataGridViewCell In r.Cells
                ' The column is found by its header text, so renaming the header stops this button
                ' from changing anything.
                If c.OwningColumn.HeaderText = "Is Verified" Then
                    CType(c, DataGridViewComboBoxCell).Value = True
                    CType(c, DataGridViewComboBoxCell).Selected = True
                    ' Leaves the cell loop once the matching column is handled, since each row has
                    ' only one such cell.
                    Exit For
                End If
            Next
            i += 1
        Next
        ' Returns focus to the grid so the new values can be committed through the grid's normal
        ' editing and validation.
        dgv.Focus()
    End Sub

End Class
End Namespace
