' Builds a data-entry screen for one sample event that combines three fixed protocol methods, each
' with its own DataTableTableAdapter, sample-attribute BindingSource, panels of sample-attribute
' boxes and a method-attribute grid. The constructor stores the sample event and styles the
' toolbar. The Load handler then looks up the protocol and method rows by fixed GUIDs, creates the
' adapters and binding sources, builds the controls and hands six tables to the base class. A
' single Visited check box is shared by all three binding sources: whichever source raises
' ListChanged or CurrentItemChanged last sets its state, and Save_Changes forces Visited to True
' on each single live sample row. The hidden btnBeginCollection's Checked state acts as a
' collection-started flag, set on load or by an adapter's BeginCollection event and cleared on
' cancel or by the clear-method button.
Option Strict On

Imports PELTALIN.DataAccessModule.PELTALINDataAccess.PELTALINDataSet
Imports PELTALIN.DataAccessModule.ProtocolManagerDataAccess.PMDataSet

Namespace WinControls.DataEntry

''' <summary>
''' The base class receives an empty DataSet in the constructor and the six adapter tables during
''' Load. HasChanges, SetNewSavePoint, Start, Pause, Cancel_Changes, Cancel_Changes_Without_Dialog
''' and the CancelChanges event used below all come from it.
''' </summary>
Public Class DataEntry_TreeDataProtocolMethodEntryControl
    Inherits PELTALIN.ClassLibrary.WinControls.AbstractBuilderControl

    ''' <summary>
    ''' Sample event given to the constructor. It is passed to each of the three factory calls in
    ''' Load, so all three adapters load data for the same sample event.
    ''' </summary>
    Private _SampleEventRow As SampleEventRow
    ''' <summary>
    ''' Found by a fixed GUID in Load. Its Protocol_Name titles the error message boxes in
    ''' Save_Changes, and CurrentEditRow returns this row.
    ''' </summary>
    Private _ProtocolRow As ProtocolRow
    ''' <summary>
    ''' Adapter for the first method. Its SampleAttributeDataTable backs
    ''' _IndividualSampleBindingSource and the boxes on pnlTreesSampAttr and pnlTreesSampAttr1, and
    ''' the whole adapter is handed to the grid control placed on pnlIndividuals.
    ''' </summary>
    Private _IndividualTableAdapter As PELTALIN.DataAccessModule.PELTALINDataAccess.DataTableTableAdapter
    ''' <summary>
    ''' Method row found by a fixed GUID in Load. Its Method_GUID selects the grid control for
    ''' pnlIndividuals.
    ''' </summary>
    Private _IndividualMethodRow As MethodRow
    ''' <summary>
    ''' Adapter for the second method. It feeds _DiameterSampleBindingSource, the two diameter
    ''' sample panels and the grid on pnlDiameter.
    ''' </summary>
    Private _DiameterTableAdapter As PELTALIN.DataAccessModule.PELTALINDataAccess.DataTableTableAdapter
    Private _DiameterMethodRow As MethodRow
    ''' <summary>
    ''' Adapter for the third method. It feeds _HeightSampleBindingSource, the two height sample
    ''' panels and the grid on pnlHeight.
    ''' </summary>
    Private _HeightTableAdapter As PELTALIN.DataAccessModule.PELTALINDataAccess.DataTableTableAdapter
    Private _HeightMethodRow As MethodRow
    Private _Connection As IDbConnection

    Public Sub New(ByVal SampleElementRow As PELTALIN.DataAccessModule.PELTALINDataAccess.PELTALINDataSet.SampleEventRow, ByVal connection As IDbConnection)
        ' The base is given a new, empty DataSet. The tables it tracks are added later through
        ' AddDataTable at the end of Load, so until Load finishes the base knows about no tables.
        MyBase.New(New DataSet)
        ' Designer controls must exist before the Try block below sets their fonts and hides
        ' btnBeginCollection.
        Me.InitializeComponent()

        Try
            _SampleEventRow = SampleElementRow
            _Connection = connection

            ' When the base raises CancelChanges, OnCancelChanges clears the collection flag if
            ' all three sample tables are empty.
            AddHandler MyBase.CancelChanges, AddressOf OnCancelChanges

            ' The button stays hidden. Its Checked state is still read and written by Load,
            ' BeginCollection, OnCancelChanges and btnClearMethod_Activate as the
            ' collection-started flag.
            With btnBeginCollection
                .Visible = False
            End With

            ' The four toolbar buttons share one bold 8.25-point sans-serif font. The last
            ' argument is the GDI character set, passed as byte 0.
            mnbSave.Font = New Font(FontFamily.GenericSansSerif, 8.25!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
            mnbCancel.Font = New Font(FontFamily.GenericSansSerif, 8.25!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
            mnbDelete.Font = New Font(FontFamily.GenericSansSerif, 8.25!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
            btnClearMethod.Font = New Font(FontFamily.GenericSansSerif, 8.25!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
            ' The four separator labels use an 11-point font.
            lblMainToolBarSeparator1.Font = New Font(FontFamily.GenericSansSerif, 11.0!)
            lblMainToolBarSeparator2.Font = New Font(FontFamily.GenericSansSerif, 11.0!)
            lblMainToolBarSeparator3.Font = New Font(FontFamily.GenericSansSerif, 11.0!)
            lblMainToolBarSeparator4.Font = New Font(FontFamily.GenericSansSerif, 11.0!)
        Catch ex As Exception
            ' A failure here is logged, not rethrown, so the control is still constructed. Load
            ' runs later whether or not this styling finished.
            ErrorModule.ExceptionHandling.LogExceptionInFormNew(ex)
        End Try
    End Sub

#Region "Form Load"
    ''' <summary>
    ''' Form가 Load될때 DataTable들이 Fill되고 일부 Properties들이 Set되고 SampleAttributeBox들이 만들어진다.
    ''' </summary>
    Private Sub DataEntry_SingleMethodEntryControl_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Try
            ' All lookups in this handler use fixed GUIDs against the protocol dataset held by the
            ' current application data instance. The typed FindBy methods return Nothing when a
            ' key is absent.
            _ProtocolRow = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.Protocol.FindByProtocol_GUID(New Guid("CABE8884-DDFA-40E2-B2BC-70C92540314A"))
            ' The three method rows chosen here decide which adapters are created and which grid
            ' controls are built for the three method panels.
            _IndividualMethodRow = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.Method.FindByMethod_GUID(New Guid("9E9EDF7B-C2CF-4A61-9B81-CAF8226A68EA"))
            _DiameterMethodRow = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.Method.FindByMethod_GUID(New Guid("FE1D28A4-DD87-47F3-9BEA-7107399F9FD0"))
            _HeightMethodRow = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.Method.FindByMethod_GUID(New Guid("AB15E440-9910-42F9-A337-9E3960812D9F"))

            ' One adapter is created per method, each for the same sample event. All three
            ' BeginCollection events go to one handler, so data entry that starts in any method
            ' can add sample rows to the other two.
            _IndividualTableAdapter = My.Application.CurrentPELTALINDataInstance.DataTableFactory.GetDataTableTableAdapter(My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance, _IndividualMethodRow, _SampleEventRow, My.Application.CurrentPELTALINDataInstance)
            AddHandler _IndividualTableAdapter.BeginCollection, AddressOf _DataTableTableAdapter_BeginCollection
            _DiameterTableAdapter = My.Application.CurrentPELTALINDataInstance.DataTableFactory.GetDataTableTableAdapter(My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance, _DiameterMethodRow, _SampleEventRow, My.Application.CurrentPELTALINDataInstance)
            AddHandler _DiameterTableAdapter.BeginCollection, AddressOf _DataTableTableAdapter_BeginCollection
            _HeightTableAdapter = My.Application.CurrentPELTALINDataInstance.DataTableFactory.GetDataTableTableAdapter(My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance, _HeightMethodRow, _SampleEventRow, My.Application.CurrentPELTALINDataInstance)
            AddHandler _HeightTableAdapter.BeginCollection, AddressOf _DataTableTableAdapter_BeginCollection

            ' Because the Handles clauses below require this field to be WithEvents, assigning a
            ' new BindingSource hooks ListChanged and CurrentItemChanged automatically.
            ' BindingComplete is attached before any attribute box is bound, so binding errors
            ' from the very first box reach the ErrorProvider.
            _IndividualSampleBindingSource = New BindingSource
            AddHandler _IndividualSampleBindingSource.BindingComplete, AddressOf BindingSource_BindingComplete
            ' Setting DataSource raises ListChanged, which sets chkVisited from the first row if
            ' one exists. An empty DataMember binds the source to the table itself.
            _IndividualSampleBindingSource.DataSource = Me._IndividualTableAdapter.SampleAttributeDataTable
            _IndividualSampleBindingSource.DataMember = ""
            ' Same setup for the diameter sample table. A ListChanged raised here overwrites
            ' chkVisited with this table's Visited value.
            _DiameterSampleBindingSource = New BindingSource
            AddHandler _DiameterSampleBindingSource.BindingComplete, AddressOf BindingSource_BindingComplete
            _DiameterSampleBindingSource.DataSource = Me._DiameterTableAdapter.SampleAttributeDataTable
            _DiameterSampleBindingSource.DataMember = ""
            ' Same setup for the height sample table. Being set last, this table's first row
            ' decides the initial state of chkVisited when all three have rows.
            _HeightSampleBindingSource = New BindingSource
            AddHandler _HeightSampleBindingSource.BindingComplete, AddressOf BindingSource_BindingComplete
            _HeightSampleBindingSource.DataSource = Me._HeightTableAdapter.SampleAttributeDataTable
            _HeightSampleBindingSource.DataMember = ""

            ' Loaded data means collection already began. The flag is set so that later
            ' BeginCollection events from the adapters add no rows. Example: counts 0, 1 and 0
            ' give Checked = True; counts 0, 0 and 0 leave the flag as it was.
            If (Me._IndividualTableAdapter.SampleAttributeDataTable.Rows.Count > 0 Or Me._DiameterTableAdapter.SampleAttributeDataTable.Rows.Count > 0 Or Me._HeightTableAdapter.SampleAttributeDataTable.Rows.Count > 0) Then btnBeginCollection.Checked = True


            ' Each block below follows one pattern. It looks up a SampleAttribute row by GUID,
            ' builds an attribute box over one binding source, docks it to the top of a panel and
            ' moves it to the front of the z-order.
            Dim sampleAttributeRow As PELTALIN.DataAccessModule.ProtocolManagerDataAccess.PMDataSet.SampleAttributeRow
            Dim control As Windows.Forms.Control

            sampleAttributeRow = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.SampleAttribute.FindBySampleAtt_GUID(New Guid("A886662C-44C3-4E9B-8075-64A04B95642F"))
            ' The box receives _IndividualSampleBindingSource, so it edits the current row of the
            ' first adapter's sample table. The registration unit GUID and the SampleAttribute
            ' type are passed through to the library.
            control = ClassLibrary.WinControls.MethodEntryControls.DataEntryControl.GetAttributeBox(sampleAttributeRow, My.Application.CurrentPELTALINDataInstance, ClassLibrary.WinControls.MethodEntryControls.MethodDataEntryLauncher.AttributeType.SampleAttribute, _IndividualSampleBindingSource, My.Application.gbl_RegistrationUnitGUID)
            ' Docked controls are laid out from the back of the z-order to the front. Calling
            ' BringToFront after Add stacks the boxes top to bottom in creation order. Example:
            ' add A, add B and bring B forward gives [B, A], so A docks first at the top and B
            ' sits below it.
            control.Dock = System.Windows.Forms.DockStyle.Top
            pnlTreesSampAttr.Controls.Add(control)
            control.BringToFront()

            sampleAttributeRow = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.SampleAttribute.FindBySampleAtt_GUID(New Guid("50BCECFA-7545-41D6-B304-8A35B82B99B0"))
            control = ClassLibrary.WinControls.MethodEntryControls.DataEntryControl.GetAttributeBox(sampleAttributeRow, My.Application.CurrentPELTALINDataInstance, ClassLibrary.WinControls.MethodEntryControls.MethodDataEntryLauncher.AttributeType.SampleAttribute, _IndividualSampleBindingSource, My.Application.gbl_RegistrationUnitGUID)
            control.Dock = System.Windows.Forms.DockStyle.Top
            pnlTreesSampAttr.Controls.Add(control)
            control.BringToFront()

            sampleAttributeRow = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.SampleAttribute.FindBySampleAtt_GUID(New Guid("D62086EA-B06E-4607-AFDA-DDCA8908FFAB"))
            control = ClassLibrary.WinControls.MethodEntryControls.DataEntryControl.GetAttributeBox(sampleAttributeRow, My.Application.CurrentPELTALINDataInstance, ClassLibrary.WinControls.MethodEntryControls.MethodDataEntryLauncher.AttributeType.SampleAttribute, _IndividualSampleBindingSource, My.Application.gbl_RegistrationUnitGUID)
            control.Dock = System.Windows.Forms.DockStyle.Top
            pnlTreesSampAttr.Controls.Add(control)
            control.BringToFront()

            sampleAttributeRow = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.SampleAttribute.FindBySampleAtt_GUID(New Guid("c418cb86-1c3b-423d-b9ed-659e45cb655f"))
            control = ClassLibrary.WinControls.MethodEntryControls.DataEntryControl.GetAttributeBox(sampleAttributeRow, My.Application.CurrentPELTALINDataInstance, ClassLibrary.WinControls.MethodEntryControls.MethodDataEntryLauncher.AttributeType.SampleAttribute, _IndividualSampleBindingSource, My.Application.gbl_RegistrationUnitGUID)
            control.Dock = System.Windows.Forms.DockStyle.Top
            pnlTreesSampAttr.Controls.Add(control)
            control.BringToFront()


            ' The next four boxes use the same binding source but go into a second panel,
            ' pnlTreesSampAttr1.
            sampleAttributeRow = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.SampleAttribute.FindBySampleAtt_GUID(New Guid("3a46ed4a-0805-4a24-80d4-ea78d75808b6"))
            control = ClassLibrary.WinControls.MethodEntryControls.DataEntryControl.GetAttributeBox(sampleAttributeRow, My.Application.CurrentPELTALINDataInstance, ClassLibrary.WinControls.MethodEntryControls.MethodDataEntryLauncher.AttributeType.SampleAttribute, _IndividualSampleBindingSource, My.Application.gbl_RegistrationUnitGUID)
            control.Dock = System.Windows.Forms.DockStyle.Top
            pnlTreesSampAttr1.Controls.Add(control)
            control.BringToFront()

            sampleAttributeRow = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.SampleAttribute.FindBySampleAtt_GUID(New Guid("fffa6fe7-4f14-4245-b518-40ed446987c5"))
            control = ClassLibrary.WinControls.MethodEntryControls.DataEntryControl.GetAttributeBox(sampleAttributeRow, My.Application.CurrentPELTALINDataInstance, ClassLibrary.WinControls.MethodEntryControls.MethodDataEntryLauncher.AttributeType.SampleAttribute, _IndividualSampleBindingSource, My.Application.gbl_RegistrationUnitGUID)
            control.Dock = System.Windows.Forms.DockStyle.Top
            pnlTreesSampAttr1.Controls.Add(control)
            control.BringToFront()

            sampleAttributeRow = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.SampleAttribute.FindBySampleAtt_GUID(New Guid("204768b2-2455-4976-bab2-77555387d391"))
            control = ClassLibrary.WinControls.MethodEntryControls.DataEntryControl.GetAttributeBox(sampleAttributeRow, My.Application.CurrentPELTALINDataInstance, ClassLibrary.WinControls.MethodEntryControls.MethodDataEntryLauncher.AttributeType.SampleAttribute, _IndividualSampleBindingSource, My.Application.gbl_RegistrationUnitGUID)
            control.Dock = System.Windows.Forms.DockStyle.Top
            pnlTreesSampAttr1.Controls.Add(control)
            control.BringToFront()

            sampleAttributeRow = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.SampleAttribute.FindBySampleAtt_GUID(New Guid("1a43696d-7164-435e-85d7-86b7873e11e6"))
            control = ClassLibrary.WinControls.MethodEntryControls.DataEntryControl.GetAttributeBox(sampleAttributeRow, My.Application.CurrentPELTALINDataInstance, ClassLibrary.WinControls.MethodEntryControls.MethodDataEntryLauncher.AttributeType.SampleAttribute, _IndividualSampleBindingSource, My.Application.gbl_RegistrationUnitGUID)
            control.Dock = System.Windows.Forms.DockStyle.Top
            pnlTreesSampAttr1.Controls.Add(control)
            control.BringToFront()

            sampleAttributeRow = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.SampleAttribute.FindBySampleAtt_GUID(New Guid("56a0d197-3547-42e5-8ccd-e5ca9ba2f8c4"))
            control = ClassLibrary.WinControls.MethodEntryControls.DataEntryControl.GetAttributeBox(sampleAttributeRow, My.Application.CurrentPELTALINDataInstance, ClassLibrary.WinControls.MethodEntryControls.MethodDataEntryLauncher.AttributeType.SampleAttribute, _IndividualSampleBindingSource, My.Application.gbl_RegistrationUnitGUID)
            control.Dock = System.Windows.Forms.DockStyle.Top
            pnlTreesSampAttr1.Controls.Add(control)
            control.BringToFront()


            ' From here the boxes bind to _DiameterSampleBindingSource. The first three fill
            ' pnlDiaSampAttr and the next three fill pnlDiaSampAttr1.
            sampleAttributeRow = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.SampleAttribute.FindBySampleAtt_GUID(New Guid("ed40eac9-4714-4838-b3e3-449c4f0477b2"))
            control = ClassLibrary.WinControls.MethodEntryControls.DataEntryControl.GetAttributeBox(sampleAttributeRow, My.Application.CurrentPELTALINDataInstance, ClassLibrary.WinControls.MethodEntryControls.MethodDataEntryLauncher.AttributeType.SampleAttribute, _DiameterSampleBindingSource, My.Application.gbl_RegistrationUnitGUID)
            control.Dock = System.Windows.Forms.DockStyle.Top
            pnlDiaSampAttr.Controls.Add(control)
            control.BringToFront()

            sampleAttributeRow = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.SampleAttribute.FindBySampleAtt_GUID(New Guid("8b51ae12-bd1c-4b72-ab62-89e32b84f2bf"))
            control = ClassLibrary.WinControls.MethodEntryControls.DataEntryControl.GetAttributeBox(sampleAttributeRow, My.Application.CurrentPELTALINDataInstance, ClassLibrary.WinControls.MethodEntryControls.MethodDataEntryLauncher.AttributeType.SampleAttribute, _DiameterSampleBindingSource, My.Application.gbl_RegistrationUnitGUID)
            control.Dock = System.Windows.Forms.DockStyle.Top
            pnlDiaSampAttr.Controls.Add(control)
            control.BringToFront()

            sampleAttributeRow = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.SampleAttribute.FindBySampleAtt_GUID(New Guid("c012a5eb-1548-45a7-a197-12cf6c10519f"))
            control = ClassLibrary.WinControls.MethodEntryControls.DataEntryControl.GetAttributeBox(sampleAttributeRow, My.Application.CurrentPELTALINDataInstance, ClassLibrary.WinControls.MethodEntryControls.MethodDataEntryLauncher.AttributeType.SampleAttribute, _DiameterSampleBindingSource, My.Application.gbl_RegistrationUnitGUID)
            control.Dock = System.Windows.Forms.DockStyle.Top
            pnlDiaSampAttr.Controls.Add(control)
            control.BringToFront()

            ' Second diameter panel. The binding source is unchanged, so these boxes still edit
            ' the diameter sample row.
            sampleAttributeRow = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.SampleAttribute.FindBySampleAtt_GUID(New Guid("f52870cc-64f0-4694-98f3-b97cb0cd8000"))
            control = ClassLibrary.WinControls.MethodEntryControls.DataEntryControl.GetAttributeBox(sampleAttributeRow, My.Application.CurrentPELTALINDataInstance, ClassLibrary.WinControls.MethodEntryControls.MethodDataEntryLauncher.AttributeType.SampleAttribute, _DiameterSampleBindingSource, My.Application.gbl_RegistrationUnitGUID)
            control.Dock = System.Windows.Forms.DockStyle.Top
            pnlDiaSampAttr1.Controls.Add(control)
            control.BringToFront()

            sampleAttributeRow = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.SampleAttribute.FindBySampleAtt_GUID(New Guid("d91a6f5a-4d84-49ed-aa6c-a0071caa93e6"))
            control = ClassLibrary.WinControls.MethodEntryControls.DataEntryControl.GetAttributeBox(sampleAttributeRow, My.Application.CurrentPELTALINDataInstance, ClassLibrary.WinControls.MethodEntryControls.MethodDataEntryLauncher.AttributeType.SampleAttribute, _DiameterSampleBindingSource, My.Application.gbl_RegistrationUnitGUID)
            control.Dock = System.Windows.Forms.DockStyle.Top
            pnlDiaSampAttr1.Controls.Add(control)
            control.BringToFront()

            sampleAttributeRow = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.SampleAttribute.FindBySampleAtt_GUID(New Guid("7fba5119-648f-4d6c-80e7-7ef780076670"))
            control = ClassLibrary.WinControls.MethodEntryControls.DataEntryControl.GetAttributeBox(sampleAttributeRow, My.Application.CurrentPELTALINDataInstance, ClassLibrary.WinControls.MethodEntryControls.MethodDataEntryLauncher.AttributeType.SampleAttribute, _DiameterSampleBindingSource, My.Application.gbl_RegistrationUnitGUID)
            control.Dock = System.Windows.Forms.DockStyle.Top
            pnlDiaSampAttr1.Controls.Add(control)
            control.BringToFront()

            sampleAttributeRow = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.SampleAttribute.FindBySampleAtt_GUID(New Guid("586fb615-082e-4d48-89cd-9691ccf4a0f5"))
            control = ClassLibrary.WinControls.MethodEntryControls.DataEntryControl.GetAttributeBox(sampleAttributeRow, My.Application.CurrentPELTALINDataInstance, ClassLibrary.WinControls.MethodEntryControls.MethodDataEntryLauncher.AttributeType.SampleAttribute, _DiameterSampleBindingSource, My.Application.gbl_RegistrationUnitGUID)
            control.Dock = System.Windows.Forms.DockStyle.Top
            pnlDiaSampAttr1.Controls.Add(control)
            control.BringToFront()


            ' Height boxes follow: three into pnlHeightSampAttr over _HeightSampleBindingSource,
            ' then four into pnlHeightSampAttr1.
            sampleAttributeRow = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.SampleAttribute.FindBySampleAtt_GUID(New Guid("5C40AE24-599F-4AF9-B12E-7363FA0A808C"))
            control = ClassLibrary.WinControls.MethodEntryControls.DataEntryControl.GetAttributeBox(sampleAttributeRow, My.Application.CurrentPELTALINDataInstance, ClassLibrary.WinControls.MethodEntryControls.MethodDataEntryLauncher.AttributeType.SampleAttribute, _HeightSampleBindingSource, My.Application.gbl_RegistrationUnitGUID)
            control.Dock = System.Windows.Forms.DockStyle.Top
            pnlHeightSampAttr.Controls.Add(control)
            control.BringToFront()

            sampleAttributeRow = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.SampleAttribute.FindBySampleAtt_GUID(New Guid("54afe095-af22-4997-a2bd-0a15c6f74b0a"))
            control = ClassLibrary.WinControls.MethodEntryControls.DataEntryControl.GetAttributeBox(sampleAttributeRow, My.Application.CurrentPELTALINDataInstance, ClassLibrary.WinControls.MethodEntryControls.MethodDataEntryLauncher.AttributeType.SampleAttribute, _HeightSampleBindingSource, My.Application.gbl_RegistrationUnitGUID)
            control.Dock = System.Windows.Forms.DockStyle.Top
            pnlHeightSampAttr.Controls.Add(control)
            control.BringToFront()

            sampleAttributeRow = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.SampleAttribute.FindBySampleAtt_GUID(New Guid("735628cd-c73f-476d-9198-6dc0652fa6e1"))
            control = ClassLibrary.WinControls.MethodEntryControls.DataEntryControl.GetAttributeBox(sampleAttributeRow, My.Application.CurrentPELTALINDataInstance, ClassLibrary.WinControls.MethodEntryControls.MethodDataEntryLauncher.AttributeType.SampleAttribute, _HeightSampleBindingSource, My.Application.gbl_RegistrationUnitGUID)
            control.Dock = System.Windows.Forms.DockStyle.Top
            pnlHeightSampAttr.Controls.Add(control)
            control.BringToFront()

            ' Second height panel, same binding source as the three boxes above.
            sampleAttributeRow = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.SampleAttribute.FindBySampleAtt_GUID(New Guid("4a0ba30b-c429-44e3-b8c9-eb7d009f1b5d"))
            control = ClassLibrary.WinControls.MethodEntryControls.DataEntryControl.GetAttributeBox(sampleAttributeRow, My.Application.CurrentPELTALINDataInstance, ClassLibrary.WinControls.MethodEntryControls.MethodDataEntryLauncher.AttributeType.SampleAttribute, _HeightSampleBindingSource, My.Application.gbl_RegistrationUnitGUID)
            control.Dock = System.Windows.Forms.DockStyle.Top
            pnlHeightSampAttr1.Controls.Add(control)
            control.BringToFront()

            sampleAttributeRow = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.SampleAttribute.FindBySampleAtt_GUID(New Guid("43d624e7-6566-4086-8510-e128dedfa83c"))
            control = ClassLibrary.WinControls.MethodEntryControls.DataEntryControl.GetAttributeBox(sampleAttributeRow, My.Application.CurrentPELTALINDataInstance, ClassLibrary.WinControls.MethodEntryControls.MethodDataEntryLauncher.AttributeType.SampleAttribute, _HeightSampleBindingSource, My.Application.gbl_RegistrationUnitGUID)
            control.Dock = System.Windows.Forms.DockStyle.Top
            pnlHeightSampAttr1.Controls.Add(control)
            control.BringToFront()

            sampleAttributeRow = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.SampleAttribute.FindBySampleAtt_GUID(New Guid("26d5af0f-d672-437d-a24c-593a3c64b742"))
            control = ClassLibrary.WinControls.MethodEntryControls.DataEntryControl.GetAttributeBox(sampleAttributeRow, My.Application.CurrentPELTALINDataInstance, ClassLibrary.WinControls.MethodEntryControls.MethodDataEntryLauncher.AttributeType.SampleAttribute, _HeightSampleBindingSource, My.Application.gbl_RegistrationUnitGUID)
            control.Dock = System.Windows.Forms.DockStyle.Top
            pnlHeightSampAttr1.Controls.Add(control)
            control.BringToFront()

            sampleAttributeRow = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.SampleAttribute.FindBySampleAtt_GUID(New Guid("e8ade3de-2b9f-4dc9-a679-f8411783b0f4"))
            control = ClassLibrary.WinControls.MethodEntryControls.DataEntryControl.GetAttributeBox(sampleAttributeRow, My.Application.CurrentPELTALINDataInstance, ClassLibrary.WinControls.MethodEntryControls.MethodDataEntryLauncher.AttributeType.SampleAttribute, _HeightSampleBindingSource, My.Application.gbl_RegistrationUnitGUID)
            control.Dock = System.Windows.Forms.DockStyle.Top
            pnlHeightSampAttr1.Controls.Add(control)
            control.BringToFront()

            ' The grid control is given the whole adapter rather than a binding source, plus the
            ' user's access level. Being added to an empty panel makes it Controls(0) there, which
            ' Delete_Records and btnVerifyAll_Click read directly.
            control = PELTALIN.ClassLibrary.WinControls.MethodEntryControls.MethodDataEntryLauncher.GetMethodAttributeDataEntryControl(_IndividualMethodRow.Method_GUID, My.Application.CurrentPELTALINDataInstance, _IndividualTableAdapter, My.Application.gbl_RegistrationUnitGUID, True, My.Application.gbl_UserAccessLevel)
            control.Dock = System.Windows.Forms.DockStyle.Fill
            pnlIndividuals.Controls.Add(control)

            control = PELTALIN.ClassLibrary.WinControls.MethodEntryControls.MethodDataEntryLauncher.GetMethodAttributeDataEntryControl(_DiameterMethodRow.Method_GUID, My.Application.CurrentPELTALINDataInstance, _DiameterTableAdapter, My.Application.gbl_RegistrationUnitGUID, True, My.Application.gbl_UserAccessLevel)
            control.Dock = System.Windows.Forms.DockStyle.Fill
            pnlDiameter.Controls.Add(control)

            control = PELTALIN.ClassLibrary.WinControls.MethodEntryControls.MethodDataEntryLauncher.GetMethodAttributeDataEntryControl(_HeightMethodRow.Method_GUID, My.Application.CurrentPELTALINDataInstance, _HeightTableAdapter, My.Application.gbl_RegistrationUnitGUID, True, My.Application.gbl_UserAccessLevel)
            control.Dock = System.Windows.Forms.DockStyle.Fill
            pnlHeight.Controls.Add(control)

            ' The six tables are handed to the base. HasChanges below returns the base's answer
            ' after ending edits, so the base's view covers only the tables registered here.
            MyBase.AddDataTable(_DiameterTableAdapter.MethodAttributeDataTable)
            MyBase.AddDataTable(_DiameterTableAdapter.SampleAttributeDataTable)
            MyBase.AddDataTable(_HeightTableAdapter.MethodAttributeDataTable)
            MyBase.AddDataTable(_HeightTableAdapter.SampleAttributeDataTable)
            MyBase.AddDataTable(_IndividualTableAdapter.MethodAttributeDataTable)
            MyBase.AddDataTable(_IndividualTableAdapter.SampleAttributeDataTable)

            ' Run once after binding so that column errors already on the loaded Visited values
            ' show on chkVisited immediately.
            ShowErrors()

        Catch ex As Exception
            ' A failure in any step is logged, and the remaining steps of Load are skipped.
            ErrorModule.ExceptionHandling.LogExceptionInFormLoad(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Every binding made through the three sample binding sources reports here. The error text
    ''' goes onto the bound control, and an empty ErrorText clears that control's icon.
    ''' </summary>
    Private Sub BindingSource_BindingComplete(ByVal sender As Object, ByVal e As System.Windows.Forms.BindingCompleteEventArgs)
        Try
            ErrorProvider.SetError(e.Binding.Control, e.ErrorText)
        Catch ex As Exception
            ErrorModule.ExceptionHandling.LogExceptionInHandler(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Sets chkVisited from the current row's Visited value. DBNull gives Indeterminate, which
    ''' CheckStateChanged captions "Null"; otherwise CBool decides Checked. All six handlers write
    ''' the same check box, so the last source to raise an event wins.
    ''' </summary>
    Private Sub _IndividualSampleBindingSource_ListChanged(ByVal sender As Object, ByVal e As System.ComponentModel.ListChangedEventArgs) Handles _IndividualSampleBindingSource.ListChanged
        ' Mono raises ListChanged before the position is set, when Current throws.
        If _IndividualSampleBindingSource.Position >= 0 AndAlso TypeOf (_IndividualSampleBindingSource.Current) Is DataRowView Then
            If IsDBNull(CType(_IndividualSampleBindingSource.Current(), DataRowView)("Visited")) Then
                chkVisited.CheckState = CheckState.Indeterminate
            Else
                chkVisited.Checked = CBool(CType(_IndividualSampleBindingSource.Current(), DataRowView)("Visited"))
            End If
        End If
    End Sub

    ''' <summary>
    ''' CurrentItemChanged fires on a position move and on edits to the current row. The check
    ''' matches the ListChanged handler, minus the Position test.
    ''' </summary>
    Private Sub _IndividualSampleBindingSource_CurrentChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles _IndividualSampleBindingSource.CurrentItemChanged
        If TypeOf (_IndividualSampleBindingSource.Current) Is DataRowView Then
            If IsDBNull(CType(_IndividualSampleBindingSource.Current(), DataRowView)("Visited")) Then
                chkVisited.CheckState = CheckState.Indeterminate
            Else
                chkVisited.Checked = CBool(CType(_IndividualSampleBindingSource.Current(), DataRowView)("Visited"))
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same mapping for the diameter source. Its value replaces whatever the individual source set
    ''' last.
    ''' </summary>
    Private Sub _DiameterSampleBindingSource_ListChanged(ByVal sender As Object, ByVal e As System.ComponentModel.ListChangedEventArgs) Handles _DiameterSampleBindingSource.ListChanged
        ' Mono raises ListChanged before the position is set, when Current throws.
        If _DiameterSampleBindingSource.Position >= 0 AndAlso TypeOf (_DiameterSampleBindingSource.Current) Is DataRowView Then
            If IsDBNull(CType(_DiameterSampleBindingSource.Current(), DataRowView)("Visited")) Then
                chkVisited.CheckState = CheckState.Indeterminate
            Else
                chkVisited.Checked = CBool(CType(_DiameterSampleBindingSource.Current(), DataRowView)("Visited"))
            End If
        End If
    End Sub

    ''' <summary>
    ''' Diameter counterpart of the CurrentItemChanged handler, writing the same shared check box.
    ''' </summary>
    Private Sub _DiameterSampleBindingSource_CurrentChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles _DiameterSampleBindingSource.CurrentItemChanged
        If TypeOf (_DiameterSampleBindingSource.Current) Is DataRowView Then
            If IsDBNull(CType(_DiameterSampleBindingSource.Current(), DataRowView)("Visited")) Then
                chkVisited.CheckState = CheckState.Indeterminate
            Else
                chkVisited.Checked = CBool(CType(_DiameterSampleBindingSource.Current(), DataRowView)("Visited"))
            End If
        End If
    End Sub

    ''' <summary>
    ''' Height counterpart of the ListChanged handler.
    ''' </summary>
    Private Sub _HeightSampleBindingSource_ListChanged(ByVal sender As Object, ByVal e As System.ComponentModel.ListChangedEventArgs) Handles _HeightSampleBindingSource.ListChanged
        ' Mono raises ListChanged before the position is set, when Current throws.
        If _HeightSampleBindingSource.Position >= 0 AndAlso TypeOf (_HeightSampleBindingSource.Current) Is DataRowView Then
            If IsDBNull(CType(_HeightSampleBindingSource.Current(), DataRowView)("Visited")) Then
                chkVisited.CheckState = CheckState.Indeterminate
            Else
                chkVisited.Checked = CBool(CType(_HeightSampleBindingSource.Current(), DataRowView)("Visited"))
            End If
        End If
    End Sub

    ''' <summary>
    ''' Height counterpart of the CurrentItemChanged handler.
    ''' </summary>
    Private Sub _HeightSampleBindingSource_CurrentChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles _HeightSampleBindingSource.CurrentItemChanged
        If TypeOf (_HeightSampleBindingSource.Current) Is DataRowView Then
            If IsDBNull(CType(_HeightSampleBindingSource.Current(), DataRowView)("Visited")) Then
                chkVisited.CheckState = CheckState.Indeterminate
            Else
                chkVisited.Checked = CBool(CType(_HeightSampleBindingSource.Current(), DataRowView)("Visited"))
            End If
        End If
    End Sub

#End Region

#Region "Button code"
    ''' <summary>
    ''' Toolbar save. The cursor is restored in Finally even when Save_Changes throws, and the
    ''' Boolean result is not used here.
    ''' </summary>
    Private Sub mnbSave_Activate(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnbSave.Activate
        Dim ccur As System.Windows.Forms.Cursor

        Try
            ccur = System.Windows.Forms.Cursor.Current
            System.Windows.Forms.Cursor.Current = Cursors.WaitCursor

            ' Moving focus to the toolbar makes the control being edited lose focus, so its
            ' Validating and Validated run and pending input is pushed to the data before saving.
            tbrDetail.Focus()

            Save_Changes()
        Catch ex As Exception
            ErrorModule.ExceptionHandling.LogExceptionInHandler(ex)
        Finally
            System.Windows.Forms.Cursor.Current = ccur
        End Try
    End Sub

    ''' <summary>
    ''' Object ClassLibrary에 있는 Cancel_Changes Function을 call한다.
    ''' </summary>
    Private Sub mnbCancel_Activate(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnbCancel.Activate
        ' Same cursor and focus steps as save, so in-progress edits are committed before the base
        ' discards changes.
        Dim ccur As System.Windows.Forms.Cursor

        Try
            ccur = System.Windows.Forms.Cursor.Current
            System.Windows.Forms.Cursor.Current = Cursors.WaitCursor

            tbrDetail.Focus()

            ' If the base raises CancelChanges during this call, OnCancelChanges checks whether
            ' the collection flag should be cleared.
            Cancel_Changes()
        Catch ex As Exception
            ErrorModule.ExceptionHandling.LogExceptionInHandler(ex)
        Finally
            System.Windows.Forms.Cursor.Current = ccur
        End Try
    End Sub


    ''' <summary>
    ''' Same cursor and focus pattern, then Delete_Records removes the selected row in each of the
    ''' three grids.
    ''' </summary>
    Private Sub mnbDelete_Activate(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnbDelete.Activate
        Dim ccur As System.Windows.Forms.Cursor

        Try
            ccur = System.Windows.Forms.Cursor.Current
            System.Windows.Forms.Cursor.Current = Cursors.WaitCursor

            tbrDetail.Focus()

            Delete_Records()
        Catch ex As Exception
            ErrorModule.ExceptionHandling.LogExceptionInHandler(ex)
        Finally
            System.Windows.Forms.Cursor.Current = ccur
        End Try
    End Sub
#End Region

#Region "Edits"
    ''' <summary>
    ''' Depth-first walk of the control tree. Children are visited before the type test, so a
    ''' DataEntryControl nested inside another one is ended before its parent.
    ''' </summary>
    Private Sub EndEdits(ByVal iControl As Control)
        For Each ctrl As Control In iControl.Controls
            EndEdits(ctrl)
            If TypeOf (ctrl) Is ClassLibrary.WinControls.MethodEntryControls.DataEntryControl Then
                EndDataEntryEdits(CType(ctrl, ClassLibrary.WinControls.MethodEntryControls.DataEntryControl))
            End If
        Next
    End Sub

    ''' <summary>
    ''' Order matters. The controls push their edits first, then the three binding sources commit
    ''' their current rows to the tables. HasErrors and HasChanges depend on this to see the latest
    ''' input.
    ''' </summary>
    Protected Overrides Sub EndEdit()
        Try
            'End any edits on objects on this Form.
            EndEdits(Me)
            _IndividualSampleBindingSource.EndEdit()
            _DiameterSampleBindingSource.EndEdit()
            _HeightSampleBindingSource.EndEdit()


        Catch ex As Exception
            ErrorModule.ExceptionHandling.LogExceptionInFunction(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Each control's EndEdit gets its own Try, so one failing control is logged and the walk in
    ''' EndEdits moves on to the rest.
    ''' </summary>
    Private Sub EndDataEntryEdits(ByVal DataEntryControl As ClassLibrary.WinControls.MethodEntryControls.DataEntryControl)
        Try
            DataEntryControl.EndEdit()
        Catch ex As Exception
            ErrorModule.ExceptionHandling.LogExceptionInFunction(ex)
        End Try
    End Sub

#End Region

#Region "Start Data Collection"

    ''' <summary>
    ''' The hidden button's activation asks BeginCollection to consider all three tables, passing no
    ''' table to skip.
    ''' </summary>
    Private Sub btnBeginCollection_Activate(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnBeginCollection.Activate
        Try
            BeginCollection(Nothing)
        Catch ex As Exception
            ErrorModule.ExceptionHandling.LogExceptionInHandler(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Acts only while the flag is set. Each sample table that has no rows gets one new row, except
    ''' the table passed in. Example: the diameter adapter raises the event with its own table while
    ''' the other two are empty, so the individual and height tables each gain one row and the
    ''' diameter table is left alone.
    ''' </summary>
    Private Sub BeginCollection(ByVal table As DataTable)
        If btnBeginCollection.Checked Then
            If Me._IndividualTableAdapter.SampleAttributeDataTable.Rows.Count = 0 AndAlso Not table.Equals(_IndividualTableAdapter.SampleAttributeDataTable) Then
                ' NewRow fills column defaults. Rows.Add raises ListChanged on the bound source,
                ' which refreshes chkVisited from the new row.
                Me._IndividualTableAdapter.SampleAttributeDataTable.Rows.Add(_IndividualTableAdapter.SampleAttributeDataTable.NewRow())
            End If
            If Me._DiameterTableAdapter.SampleAttributeDataTable.Rows.Count = 0 AndAlso Not table.Equals(_DiameterTableAdapter.SampleAttributeDataTable) Then
                Me._DiameterTableAdapter.SampleAttributeDataTable.Rows.Add(_DiameterTableAdapter.SampleAttributeDataTable.NewRow())
            End If
            If Me._HeightTableAdapter.SampleAttributeDataTable.Rows.Count = 0 AndAlso Not table.Equals(_HeightTableAdapter.SampleAttributeDataTable) Then
                Me._HeightTableAdapter.SampleAttributeDataTable.Rows.Add(_HeightTableAdapter.SampleAttributeDataTable.NewRow())
            End If
        End If
    End Sub

    ''' <summary>
    ''' Acts only on the first event after the flag is cleared; later events from any adapter are
    ''' ignored until OnCancelChanges or btnClearMethod_Activate reset it. The flag must be set
    ''' first, because BeginCollection does nothing while it is clear.
    ''' </summary>
    Private Sub _DataTableTableAdapter_BeginCollection(ByVal sender As Object, ByVal table As System.Data.DataTable)
        Try
            If Not btnBeginCollection.Checked Then
                btnBeginCollection.Checked = True
                BeginCollection(table)
            End If
        Catch ex As Exception
            ErrorModule.ExceptionHandling.LogExceptionInFunction(ex)
        End Try
    End Sub

    ''' <summary>
    ''' After a cancel, the flag is cleared only when all three sample tables are empty. Then the
    ''' next BeginCollection event will add rows again; if any table still holds a row, the flag
    ''' stays set.
    ''' </summary>
    Private Sub OnCancelChanges(ByVal sender As Object)
        Try
            If btnBeginCollection.Checked And
               _IndividualTableAdapter.SampleAttributeDataTable.Rows.Count = 0 And
               _DiameterTableAdapter.SampleAttributeDataTable.Rows.Count = 0 And
               _HeightTableAdapter.SampleAttributeDataTable.Rows.Count = 0 Then
                btnBeginCollection.Checked = False
            End If
        Catch ex As Exception
            ErrorModule.ExceptionHandling.LogExceptionInFunction(ex)
        End Try
    End Sub
#End Region

    ''' <summary>
    ''' row가 Modify되었을때 row에 Errors가 있는지 반영한다.
    ''' </summary>
    Private Sub ShowErrors()
        ' The mark on chkVisited is cleared first, and each loop sets it only for a row that has a
        ' Visited error, so a row without one never hides an error found in another table.
        Try
            Dim table As Data.DataTable

            Me.ErrorProvider.SetError(chkVisited, "")

            table = _HeightTableAdapter.SampleAttributeDataTable
            ' The three loops run in the order height, individual, diameter, and SetError replaces
            ' any earlier text. So when more than one table has a Visited error, the diameter
            ' error shows. Example: height error A and diameter error B leave B on chkVisited.
            For Each rowView As System.Data.DataRowView In _HeightSampleBindingSource
                ' Matching column names in a loop means a table without a Visited column sets
                ' nothing. GetColumnError returns an empty string for a column with no error.
                For Each column As Data.DataColumn In rowView.Row.Table.Columns
                    Select Case column.ColumnName
                        Case "Visited"
                            If rowView.Row.GetColumnError(column) <> "" Then Me.ErrorProvider.SetError(chkVisited, rowView.Row.GetColumnError(column))
                    End Select
                Next
            Next
            table = Nothing

            table = _IndividualTableAdapter.SampleAttributeDataTable
            ' Individual table pass. Each rowView comes from the binding source, so only rows the
            ' source lists are checked.
            For Each rowView As System.Data.DataRowView In _IndividualSampleBindingSource
                For Each column As Data.DataColumn In rowView.Row.Table.Columns
                    Select Case column.ColumnName
                        Case "Visited"
                            If rowView.Row.GetColumnError(column) <> "" Then Me.ErrorProvider.SetError(chkVisited, rowView.Row.GetColumnError(column))
                    End Select
                Next
            Next
            table = Nothing

            table = _DiameterTableAdapter.SampleAttributeDataTable
            ' Diameter table pass. Being last, its error text takes precedence.
            For Each rowView As System.Data.DataRowView In _DiameterSampleBindingSource
                For Each column As Data.DataColumn In rowView.Row.Table.Columns
                    Select Case column.ColumnName
                        Case "Visited"
                            If rowView.Row.GetColumnError(column) <> "" Then Me.ErrorProvider.SetError(chkVisited, rowView.Row.GetColumnError(column))
                    End Select
                Next
            Next
            table = Nothing


        Catch ex As Exception
            ' A failure is logged. chkVisited keeps whatever error text had been set up to that
            ' point.
            ErrorModule.ExceptionHandling.LogExceptionInFunction(ex)
        End Try
    End Sub

#Region "Visited CheckBox"
    ''' <summary>
    ''' This handler is wired to CheckStateChanged, which fires on every change of CheckState,
    ''' including a move between Checked and Indeterminate, so the caption always follows the
    ''' state.
    ''' </summary>
    Private Sub chkVisited_CheckStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkVisited.CheckStateChanged
        Try
            ' The caption follows the three states: Checked gives "Yes", Indeterminate gives
            ' "Null" and Unchecked gives "No".
            Select Case chkVisited.CheckState
                Case Windows.Forms.CheckState.Checked
                    chkVisited.Text = "Yes"
                Case Windows.Forms.CheckState.Indeterminate
                    chkVisited.Text = "Null"
                Case Windows.Forms.CheckState.Unchecked
                    chkVisited.Text = "No"
            End Select
            ' Each state change, including those made by the ListChanged and CurrentItemChanged
            ' handlers, commits any pending edit on the current row of all three sources.
            _IndividualSampleBindingSource.EndEdit()
            _DiameterSampleBindingSource.EndEdit()
            _HeightSampleBindingSource.EndEdit()
        Catch ex As Exception
            ErrorModule.ExceptionHandling.LogExceptionInHandler(ex)
        End Try
    End Sub

    Private Sub chkVisited_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkVisited.Enter
        Try
            ' Entering the check box gives each empty source a row through AddNew, so that a
            ' Visited value has a row to go into. A source that already has a row, or has a
            ' current item, is left alone.
            If _IndividualSampleBindingSource IsNot Nothing AndAlso
               _IndividualSampleBindingSource.Current Is Nothing AndAlso
               _IndividualSampleBindingSource.Count = 0 Then _IndividualSampleBindingSource.AddNew()

            If _DiameterSampleBindingSource IsNot Nothing AndAlso
               _DiameterSampleBindingSource.Current Is Nothing AndAlso
               _DiameterSampleBindingSource.Count = 0 Then _DiameterSampleBindingSource.AddNew()

            If _HeightSampleBindingSource IsNot Nothing AndAlso
               _HeightSampleBindingSource.Current Is Nothing AndAlso
               _HeightSampleBindingSource.Count = 0 Then _HeightSampleBindingSource.AddNew()

        Catch ex As Exception
            ErrorModule.ExceptionHandling.LogExceptionInHandler(ex)
        End Try
    End Sub

    Private Sub txtMacroPlotSize_Enter(ByVal sender As Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub chkVisited_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs)
        ' The CheckState enum value is written into Visited on each current row: Unchecked is 0,
        ' Checked 1 and Indeterminate 2. The column type decides how that value is stored. Sources
        ' with no current row are skipped.
        If _IndividualSampleBindingSource.Current IsNot Nothing Then CType(_IndividualSampleBindingSource.Current(), DataRowView)("Visited") = chkVisited.CheckState
        If _DiameterSampleBindingSource.Current IsNot Nothing Then CType(_DiameterSampleBindingSource.Current(), DataRowView)("Visited") = chkVisited.CheckState
        If _HeightSampleBindingSource.Current IsNot Nothing Then CType(_HeightSampleBindingSource.Current(), DataRowView)("Visited") = chkVisited.CheckState
        ' The error mark on chkVisited is refreshed right after the values are written.
        ShowErrors()
    End Sub

    Private Sub chkVisited_Validated(ByVal sender As Object, ByVal e As System.EventArgs)
        ' The values written during Validating are committed to the three tables.
        _IndividualSampleBindingSource.EndEdit()
        _DiameterSampleBindingSource.EndEdit()
        _HeightSampleBindingSource.EndEdit()
    End Sub

    Private Sub txtMacroPlotSize_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs)
    End Sub

    Private Sub txtMacroPlotSize_Validated(ByVal sender As Object, ByVal e As System.EventArgs)
    End Sub
#End Region

#Region "Property Overrides"
    ''' <summary>
    ''' Returns the protocol row, not a sample or method row, so the base sees the protocol as the
    ''' row under edit.
    ''' </summary>
    Public Overrides ReadOnly Property CurrentEditRow() As System.Data.DataRow
        Get
            Try
                Return _ProtocolRow
            Catch ex As Exception
                ErrorModule.ExceptionHandling.LogExceptionInFunction(ex)
            End Try
        End Get
    End Property
#End Region

#Region "Overrides"

    Public Overrides Function Delete_Records() As Boolean
        Try
            ' Removes the current row in each of the three method grids, not only in the focused
            ' one. An empty panel makes Controls(0) throw; the exception is logged and the later
            ' grids are skipped. True is returned when all three grids were handled.
            If TypeOf (pnlIndividuals.Controls(0)) Is ClassLibrary.WinControls.MethodEntryControls.DataEntryControl Then
                ' A grid with no current row is skipped. Only the current row is removed, and no
                ' save is performed by this method.
                If CType(pnlIndividuals.Controls(0), ClassLibrary.WinControls.MethodEntryControls.DataEntryControl).MethodAttributeDataGridView IsNot Nothing AndAlso _
                   CType(pnlIndividuals.Controls(0), ClassLibrary.WinControls.MethodEntryControls.DataEntryControl).MethodAttributeDataGridView.CurrentRow IsNot Nothing Then
                    CType(pnlIndividuals.Controls(0), ClassLibrary.WinControls.MethodEntryControls.DataEntryControl).MethodAttributeDataGridView.Rows.Remove(CType(pnlIndividuals.Controls(0), ClassLibrary.WinControls.MethodEntryControls.DataEntryControl).MethodAttributeDataGridView.CurrentRow)
                End If
            End If

            If TypeOf (pnlDiameter.Controls(0)) Is ClassLibrary.WinControls.MethodEntryControls.DataEntryControl Then
                If CType(pnlDiameter.Controls(0), ClassLibrary.WinControls.MethodEntryControls.DataEntryControl).MethodAttributeDataGridView IsNot Nothing AndAlso _
                   CType(pnlDiameter.Controls(0), ClassLibrary.WinControls.MethodEntryControls.DataEntryControl).MethodAttributeDataGridView.CurrentRow IsNot Nothing Then
                    CType(pnlDiameter.Controls(0), ClassLibrary.WinControls.MethodEntryControls.DataEntryControl).MethodAttributeDataGridView.Rows.Remove(CType(pnlDiameter.Controls(0), ClassLibrary.WinControls.MethodEntryControls.DataEntryControl).MethodAttributeDataGridView.CurrentRow)
                End If
            End If

            If TypeOf (pnlHeight.Controls(0)) Is ClassLibrary.WinControls.MethodEntryControls.DataEntryControl Then
                If CType(pnlHeight.Controls(0), ClassLibrary.WinControls.MethodEntryControls.DataEntryControl).MethodAttributeDataGridView IsNot Nothing AndAlso _
                   CType(pnlHeight.Controls(0), ClassLibrary.WinControls.MethodEntryControls.DataEntryControl).MethodAttributeDataGridView.CurrentRow IsNot Nothing Then
                    CType(pnlHeight.Controls(0), ClassLibrary.WinControls.MethodEntryControls.DataEntryControl).MethodAttributeDataGridView.Rows.Remove(CType(pnlHeight.Controls(0), ClassLibrary.WinControls.MethodEntryControls.DataEntryControl).MethodAttributeDataGridView.CurrentRow)
                End If
            End If
            Return True

        Catch ex As Exception
            ' On an exception the function falls through and returns the Boolean default, False.
            ErrorModule.ExceptionHandling.LogExceptionInFunction(ex)
        End Try
    End Function

    ''' <summary>
    ''' Save를 시도한다.  데이터에서 error가 없을 때에만 save를 시도한다.  Save가 성공하면
    ''' True를 return하고 error가 있으면 False를 return한다.
    ''' </summary>
    Public Overrides Function Save_Changes() As Boolean
        Dim SaveTime As DateTime

        Try

            ' HasErrors ends all edits first, so the check covers the latest input. On errors
            ' nothing in the tables is changed and False is returned.
            If HasErrors() Then
                MessageBox.Show(String.Concat("The form has errors.", Environment.NewLine, "Save cannot be committed until all the errors on the form have been resolved."), String.Concat(_ProtocolRow.Protocol_Name, " has Errors"), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Return False
            End If

            ' One UTC timestamp is shared by all three updateDataTables calls below, so the three
            ' methods are saved with the same time.
            SaveTime = Date.UtcNow

            ' Applies only to a table with exactly one row that is not deleted and whose Visited
            ' is DBNull or False. Such a row becomes True. The RowState test comes first because
            ' reading a field of a deleted row throws. Example: one row with Visited DBNull
            ' becomes True, while a table with two rows is untouched.
            If _IndividualTableAdapter.SampleAttributeDataTable.Rows.Count = 1 AndAlso
               _IndividualTableAdapter.SampleAttributeDataTable.Rows(0).RowState <> DataRowState.Deleted AndAlso
               (IsDBNull(_IndividualTableAdapter.SampleAttributeDataTable.Rows(0)("Visited")) OrElse Not CBool(_IndividualTableAdapter.SampleAttributeDataTable.Rows(0)("Visited"))) Then
                _IndividualTableAdapter.SampleAttributeDataTable.Rows(0).Item("Visited") = True
                ' Only a warning: the save continues. It appears only when Visited was just forced
                ' True, MacroplotSize is non-null and equal to 0, and the individual method table
                ' has rows. AndAlso stops CType from seeing DBNull.
                If Not IsDBNull(_IndividualTableAdapter.SampleAttributeDataTable.Rows(0)("MacroplotSize")) AndAlso CType(_IndividualTableAdapter.SampleAttributeDataTable.Rows(0)("MacroplotSize"), Single) = 0 And
                   _IndividualTableAdapter.MethodAttributeDataTable.Rows.Count > 0 Then
                    MessageBox.Show("Method attributes have been entered but MacroplotSize = 0")
                End If
            End If

            ' Same Visited rule for the diameter table, without the MacroplotSize warning.
            If _DiameterTableAdapter.SampleAttributeDataTable.Rows.Count = 1 AndAlso
               _DiameterTableAdapter.SampleAttributeDataTable.Rows(0).RowState <> DataRowState.Deleted AndAlso
               (IsDBNull(_DiameterTableAdapter.SampleAttributeDataTable.Rows(0)("Visited")) OrElse Not CBool(_DiameterTableAdapter.SampleAttributeDataTable.Rows(0)("Visited"))) Then _
               _DiameterTableAdapter.SampleAttributeDataTable.Rows(0).Item("Visited") = True

            ' Same Visited rule for the height table.
            If _HeightTableAdapter.SampleAttributeDataTable.Rows.Count = 1 AndAlso
               _HeightTableAdapter.SampleAttributeDataTable.Rows(0).RowState <> DataRowState.Deleted AndAlso
               (IsDBNull(_HeightTableAdapter.SampleAttributeDataTable.Rows(0)("Visited")) OrElse Not CBool(_HeightTableAdapter.SampleAttributeDataTable.Rows(0)("Visited"))) Then _
               _HeightTableAdapter.SampleAttributeDataTable.Rows(0).Item("Visited") = True

            ' Rows.Count still counts deleted rows until changes are accepted. So a table cleared
            ' by btnClearMethod_Activate, with its one row marked Deleted, counts as empty here.
            ' When all three are empty in that sense, chkVisited goes Unchecked and shows "No".
            If (_IndividualTableAdapter.SampleAttributeDataTable.Rows.Count = 0 Or (_IndividualTableAdapter.SampleAttributeDataTable.Rows.Count = 1 AndAlso _IndividualTableAdapter.SampleAttributeDataTable.Rows(0).RowState = DataRowState.Deleted)) And
               (_DiameterTableAdapter.SampleAttributeDataTable.Rows.Count = 0 Or (_DiameterTableAdapter.SampleAttributeDataTable.Rows.Count = 1 AndAlso _DiameterTableAdapter.SampleAttributeDataTable.Rows(0).RowState = DataRowState.Deleted)) And
               (_HeightTableAdapter.SampleAttributeDataTable.Rows.Count = 0 Or (_HeightTableAdapter.SampleAttributeDataTable.Rows.Count = 1 AndAlso _HeightTableAdapter.SampleAttributeDataTable.Rows(0).RowState = DataRowState.Deleted)) Then chkVisited.Checked = False

            ' And, not AndAlso, so all three updates run even if an earlier one returns False.
            ' Success needs all three to return True.
            If _IndividualTableAdapter.updateDataTables(False, My.Application.gbl_AuditingEnabled, SaveTime) And
               _DiameterTableAdapter.updateDataTables(False, My.Application.gbl_AuditingEnabled, SaveTime) And
               _HeightTableAdapter.updateDataTables(False, My.Application.gbl_AuditingEnabled, SaveTime) Then

                ' The save point moves only when every update succeeded.
                MyBase.SetNewSavePoint()
                Return True
            End If

            ' The same message as the validation failure is shown when any update returned False.
            MessageBox.Show(String.Concat("The form has errors.", Environment.NewLine, "Save cannot be committed until all the errors on the form have been resolved."), String.Concat(_ProtocolRow.Protocol_Name, " has Errors"), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return False
        Catch ex As Exception
            ' An exception is logged and the function returns its default, False.
            ErrorModule.ExceptionHandling.LogExceptionInFunction(ex)
        End Try
    End Function

    Public Sub StartTape()
        Try
            ' Forwards to the base Start. Any failure is logged rather than thrown to the caller.
            MyBase.Start()
        Catch ex As Exception
            ErrorModule.ExceptionHandling.LogExceptionInFunction(ex)
        End Try
    End Sub

    Public Sub PauseTape()
        Try
            ' Forwards to the base Pause, logging any failure.
            MyBase.Pause()
        Catch ex As Exception
            ErrorModule.ExceptionHandling.LogExceptionInFunction(ex)
        End Try
    End Sub

    Public Sub EndMethodEdit()
        Try
            ' Public entry to the EndEdit override, so callers outside the control can commit
            ' pending input.
            EndEdit()
        Catch ex As Exception
            ErrorModule.ExceptionHandling.LogExceptionInFunction(ex)
        End Try
    End Sub

    Public Function HasErrors() As Boolean
        Try
            ' Steps run in order. Pending edits are committed, each adapter runs its own
            ' ShowErrors, and then the six tables are checked. DataTable.HasErrors is True when
            ' any row carries a row or column error. If any step throws, False is returned.
            EndEdit()
            _IndividualTableAdapter.ShowErrors()
            _DiameterTableAdapter.ShowErrors()
            _HeightTableAdapter.ShowErrors()

            If _IndividualTableAdapter.SampleAttributeDataTable.HasErrors Or
               _IndividualTableAdapter.MethodAttributeDataTable.HasErrors Or
               _DiameterTableAdapter.SampleAttributeDataTable.HasErrors Or
               _DiameterTableAdapter.MethodAttributeDataTable.HasErrors Or
               _HeightTableAdapter.SampleAttributeDataTable.HasErrors Or
               _HeightTableAdapter.MethodAttributeDataTable.HasErrors Then Return True
            Return False
        Catch ex As Exception
            ErrorModule.ExceptionHandling.LogExceptionInFunction(ex)
        End Try
    End Function

    Public Overrides Function HasChanges() As Boolean
        Try
            ' Edits are committed first so that uncommitted typing counts as a change. The answer
            ' then comes from the base.
            EndEdit()
            If Not MyBase.HasChanges Then Return False
            Return True
        Catch ex As Exception
            ErrorModule.ExceptionHandling.LogExceptionInFunction(ex)
        End Try
    End Function

    Public Sub UndoEdits()
        Try
            ' Discards changes through the base without a confirmation dialog. Failures are
            ' logged.
            Cancel_Changes_Without_Dialog()
        Catch ex As Exception
            ErrorModule.ExceptionHandling.LogExceptionInFunction(ex)
        End Try
    End Sub
#End Region

#Region "Vertify All Sample by clicking btnVerifyAll button"
    Private Sub ClearTable(ByVal table As System.Data.DataTable)
        Try
            With table
                ' Counts down because deleting a row in the Added state removes it from the
                ' collection at once, shifting later indexes. Example: rows 0 and 1 unchanged, row
                ' 2 added. Index 2 is removed, leaving two rows, then rows 1 and 0 are marked
                ' Deleted.
                Dim i As Integer = .Rows.Count
                While i > 0
                    i -= 1
                    .Rows(i).Delete()
                End While
            End With
        Catch ex As Exception
            ErrorModule.ExceptionHandling.LogExceptionInHandler(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Deletes every row of all six tables after confirmation, then saves. DefaultButton2 makes No
    ''' the default answer.
    ''' </summary>
    Private Sub btnClearMethod_Activate(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnClearMethod.Activate
        'Purpose: Clear all method attribute associated with this protocol on this sample

        Try

            Dim ccur As System.Windows.Forms.Cursor

            ccur = System.Windows.Forms.Cursor.Current
            System.Windows.Forms.Cursor.Current = Cursors.WaitCursor

            tbrDetail.Focus()

            ' Nothing changes unless the user answers Yes.
            If MsgBox("Are you sure you want to delete all method and sample attributes associated with this protocol on this sample event? Click Yes to permanently delete the method and sample attributes or No to make no change.", (MsgBoxStyle.YesNo Or MsgBoxStyle.DefaultButton2), "Delete All Data?") = MsgBoxResult.Yes Then

                ' Each adapter's method table is cleared before its sample table.
                ClearTable(_IndividualTableAdapter.MethodAttributeDataTable)
                ClearTable(_IndividualTableAdapter.SampleAttributeDataTable)

                ClearTable(_HeightTableAdapter.MethodAttributeDataTable)
                ClearTable(_HeightTableAdapter.SampleAttributeDataTable)

                ClearTable(_DiameterTableAdapter.MethodAttributeDataTable)
                ClearTable(_DiameterTableAdapter.SampleAttributeDataTable)

                ' Save_Changes checks errors first. If it finds any, the deletions stay pending in
                ' the tables and nothing reaches the adapters' update.
                Dim saved As Boolean = Save_Changes()

                ' The flag is cleared whether or not the save succeeded, so the next
                ' BeginCollection event adds fresh sample rows.
                Me.btnBeginCollection.Checked = False
                chkVisited.CheckState = CheckState.Unchecked

                ' The save point is reset after the flag and the Visited box change. This happens
                ' only when Save_Changes returned True.
                If saved Then MyBase.SetNewSavePoint()

            End If
        Catch ex As Exception
            ErrorModule.ExceptionHandling.LogExceptionInHandler(ex)
        End Try
    End Sub

    Private Sub btnVerifyAll_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnVerifyAll.Click
        ' Assumes the grid is the first child of the first control in pnlIndividuals. DirectCast
        ' throws if that layout or type differs.
        Dim dgv As ClassLibrary.WinControls.MethodEntryControls.DataEntryControl.DataGridViewWithModifiedControlStructures = DirectCast(pnlIndividuals.Controls(0).Controls(0), ClassLibrary.WinControls.MethodEntryControls.DataEntryControl.DataGridViewWithModifiedControlStructures)

        ' The "Is Verified" column is found by header text and made visible. Only the first match
        ' is used.
        For Each dgvc As DataGridViewColumn In dgv.Columns
            If dgvc.HeaderText = "Is Verified" Then
                dgvc.Visible = True
                Exit For
            End If
        Next

        ' The loop stops when i reaches Rows.Count, so the last grid row is skipped, which is the
        ' new-row placeholder when the grid allows adding rows. Example: 3 data rows plus that row
        ' give Count 4, so rows 0 to 2 are set.
        Dim i As Integer = 1
        For Each dgr As DataGridViewRow In dgv.Rows
            If i = dgv.Rows.Count Then Exit For

            For Each dgc As DataGridViewCell In dgr.Cells
                If dgc.OwningColumn.HeaderText = "Is Verified" Then
                    ' The cell is treated as a combo-box cell. It is set to True and selected, and
                    ' only the grid is changed here, with no save.
                    CType(dgc, DataGridViewComboBoxCell).Value = True
                    CType(dgc, DataGridViewComboBoxCell).Selected = True
                    Exit For
                End If
            Next

            i += 1
        Next

        ' Focus goes back to the grid so the user sees the selected verified cells.
        dgv.Focus()

    End Sub

#End Region

End Class

End Namespace
