Imports PELTALIN.DataCapture.WinControls.DataEntry
Imports PELTALIN.DataAccessModule
Imports PELTALIN.ClassLibrary.WinControls.MethodEntryControls.AttributeControls

Namespace WinControls.DataEntry
Partial Class DataEntry_PlotDescriptionProtocolEntryControl
    Inherits  PELTALIN.ClassLibrary.WinControls.AbstractBuilderControl

    ''' <summary>
    ''' This handles the control's own Load event. Every attribute box is created here, in a fixed
    ''' order, from fixed protocol GUIDs. Each box's panel and position follow from the order of the
    ''' blocks below.
    ''' </summary>
    Private Sub DataEntry_SingleMethodEntryControl_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Every step below runs inside this one Try. The first exception jumps straight to the
        ' catch. Boxes already added stay on their panels, but the later boxes, both AddDataTable
        ' calls and ShowErrors are all skipped. A missing attribute GUID or a renamed child
        ' control therefore shows up as a half-built panel.
        Try
            'Find the Protocol Row
            _ProtocolRow = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.Protocol.FindByProtocol_GUID(New Guid("0DB23ABA-D0DC-482D-B3BA-4A690D6004CB"))
            ' The method row is found by a fixed GUID in the protocol data set. If that GUID is
            ' missing, FindByMethod_GUID returns Nothing and Nothing is what the adapter factory
            ' receives.
            _PDInfoMethodRow = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.Method.FindByMethod_GUID(New Guid("EAFDB640-B0BE-46C4-8063-53226C629134"))

            ' The adapter depends on _PDInfoMethodRow, so it must come after the lookup above.
            ' _SampleEventRow must already be set when Load fires, because the adapter is created
            ' for that sample event. The same CurrentPELTALINDataInstance is passed twice, once for its
            ' protocol data and once as the owning instance.
            _PDInfoTableAdapter = My.Application.CurrentPELTALINDataInstance.DataTableFactory.GetDataTableTableAdapter(My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance, _PDInfoMethodRow, _SampleEventRow, My.Application.CurrentPELTALINDataInstance)
            ' The handler is hooked before any binding source or box exists, so a BeginCollection
            ' raised by the adapter from here on reaches this control.
            AddHandler _PDInfoTableAdapter.BeginCollection, AddressOf _DataTableTableAdapter_BeginCollection
            ' Both binding sources are created in code during Load, not in the designer. Before
            ' Load runs, the field holds whatever it held before, so any member that reads
            ' _PDInfoSampleBindingSource earlier finds no bound source. All nine sample attribute
            ' boxes built below share this one source, and so they share one current row. Moving
            ' its Position moves every sample box to the same record at once.
            _PDInfoSampleBindingSource = New BindingSource
            ' The BindingComplete handler is attached before DataSource is set and before any box
            ' is bound. This way, the bindings the sample attribute boxes create against this
            ' source report to BindingSource_BindingComplete from their first push.
            AddHandler _PDInfoSampleBindingSource.BindingComplete, AddressOf BindingSource_BindingComplete
            ' An empty DataMember binds the source to the table itself, not to a relation or
            ' column inside it.
            _PDInfoSampleBindingSource.DataSource = _PDInfoTableAdapter.SampleAttributeDataTable
            ' When a DataTable is the DataSource, the source's list is that table's default view.
            ' With at least one row, Position starts at 0 and Current is the first row. With zero
            ' rows, Position is -1 and Current is Nothing, so the sample boxes have no record to
            ' show until a row is added. For example, a table holding two rows starts on the first
            ' of them.
            _PDInfoSampleBindingSource.DataMember = ""
            ' A second, separate source keeps the method attribute boxes on their own current row.
            ' It does not follow the sample source. For example, moving the sample source to
            ' Position 1 leaves the method source wherever it already was, so the two tables can
            ' be positioned independently.
            _PDInfoMethodBindingSource = New BindingSource
            ' The method source gets the same BindingComplete handler, attached before its
            ' DataSource, for the same reason as the sample source.
            AddHandler _PDInfoMethodBindingSource.BindingComplete, AddressOf BindingSource_BindingComplete
            ' The method table is read from the same adapter as the sample table. The adapter
            ' therefore supplies both binding targets. The two AddDataTable calls at the end
            ' receive these same two table objects.
            _PDInfoMethodBindingSource.DataSource = _PDInfoTableAdapter.MethodAttributeDataTable
            ' The same reasoning as for the sample source applies. If the adapter returned an
            ' empty method table, Position is -1 and the method boxes show nothing until a row
            ' exists.
            _PDInfoMethodBindingSource.DataMember = ""

            ' The button is set only when the adapter came back with existing sample rows, so a
            ' panel opened on recorded data starts in the collecting state. With zero rows it is
            ' left untouched, whatever state it already had.
            If _PDInfoTableAdapter.SampleAttributeDataTable.Rows.Count > 0 Then
                ' This runs before any attribute box is built. Anything that reacts to the button
                ' changing state therefore finds every panel still empty. For example, an adapter
                ' that returned three sample rows sets Checked to True here. An adapter that
                ' returned none reaches the attribute blocks with the button as the designer or
                ' earlier code left it.
                btnBeginCollection.Checked = True
            End If

            'Sample Attributes
            Dim pdsciSampleAttribute As ProtocolManagerDataAccess.PMDataSet.SampleAttributeRow
            ' One variable of each kind is reused for every box. Each box is kept alive by its
            ' panel's Controls collection once it is added, so reassigning the variable loses
            ' nothing.
            Dim pdsciMethodAttribute As ProtocolManagerDataAccess.PMDataSet.MethodAttributeRow
            ' The variable is typed as Control, not as a concrete box type. It can therefore hold
            ' both what GetAttributeBox returns and the TextBoxLinkLabelAttributeControl and
            ' RichTextBoxAttributeControl instances built directly further down. Only Control
            ' members such as Dock, Height, Controls and BringToFront are used through it without
            ' a cast.
            Dim dataEntryControl As Control

            ' FindBySampleAtt_GUID is a primary-key lookup on the typed SampleAttribute table. A
            ' GUID with no matching row gives Nothing, and that Nothing is passed unchanged into
            ' GetAttributeBox. A badly formed GUID string makes the Guid constructor throw before
            ' the lookup, which sends control straight to the catch.
            pdsciSampleAttribute = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.SampleAttribute.FindBySampleAtt_GUID(New Guid("76EC7B1F-EA4E-46D9-9269-3C2C864E95C1"))
            ' Rule for every GetAttributeBox call: a sample attribute row goes with
            ' SampleAttributeType and _PDInfoSampleBindingSource. A method attribute row goes with
            ' ProtocolMethodAttributeType and _PDInfoMethodBindingSource. Mixing them binds the
            ' box to the other table. The registration unit GUID is read fresh for each call.
            dataEntryControl = ClassLibrary.WinControls.MethodEntryControls.DataEntryControl.GetAttributeBox(pdsciSampleAttribute, My.Application.CurrentPELTALINDataInstance, ClassLibrary.WinControls.MethodEntryControls.MethodDataEntryLauncher.AttributeType.SampleAttributeType, _PDInfoSampleBindingSource, My.Application.gbl_RegistrationUnitGUID(), Nothing)
            ' Dock Top stretches the box to the panel's width and keeps its own height, so the
            ' boxes stack with no gaps.
            dataEntryControl.Dock = DockStyle.Top
            ' This is the first child of pnlSA1 built in this method. Later boxes are each brought
            ' in front of it, so this one is docked first among them and stays at the top of the
            ' column.
            Me.pnlSA1.Controls.Add(dataEntryControl)
            ' Controls.Add puts the new box at the back of the panel's z-order, and WinForms docks
            ' from the back forward. Without BringToFront, each Top-docked box would land above
            ' the ones added before it. Bringing it to the front makes the on-screen order, top to
            ' bottom, match the order of the blocks in this method. Moving a block therefore moves
            ' its box, and the same holds in every panel below.
            dataEntryControl.BringToFront()

            ' pnlSA1 takes four sample attribute boxes, stacked in the order of these blocks.
            pdsciSampleAttribute = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.SampleAttribute.FindBySampleAtt_GUID(New Guid("197194B4-63BC-4CDB-B63B-C47954194D2D"))
            ' Here is a worked trace of the z-order rule for pnlSA1. After the first box the
            ' collection front to back is [A]. Adding B appends it at the back as [A, B], and
            ' BringToFront makes it [B, A]. Docking runs from the back, so A takes the top strip
            ' and B goes directly under it.
            dataEntryControl = ClassLibrary.WinControls.MethodEntryControls.DataEntryControl.GetAttributeBox(pdsciSampleAttribute, My.Application.CurrentPELTALINDataInstance, ClassLibrary.WinControls.MethodEntryControls.MethodDataEntryLauncher.AttributeType.SampleAttributeType, _PDInfoSampleBindingSource, My.Application.gbl_RegistrationUnitGUID(), Nothing)
            dataEntryControl.Dock = DockStyle.Top
            Me.pnlSA1.Controls.Add(dataEntryControl)
            ' Continuing the trace, the third box C becomes [B, A, C] on Add and [C, B, A] after
            ' BringToFront. Docking from the back places A, then B, then C, top to bottom, which
            ' is exactly the order of the blocks.
            dataEntryControl.BringToFront()

            ' Guid parsing ignores letter case. This lowercase string therefore matches the same
            ' key as its uppercase spelling would, and mixing cases between blocks makes no
            ' difference to the lookup.
            pdsciSampleAttribute = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.SampleAttribute.FindBySampleAtt_GUID(New Guid("aa090da8-76ac-49f1-99ca-3b3596fbe6cf"))
            dataEntryControl = ClassLibrary.WinControls.MethodEntryControls.DataEntryControl.GetAttributeBox(pdsciSampleAttribute, My.Application.CurrentPELTALINDataInstance, ClassLibrary.WinControls.MethodEntryControls.MethodDataEntryLauncher.AttributeType.SampleAttributeType, _PDInfoSampleBindingSource, My.Application.gbl_RegistrationUnitGUID(), Nothing)
            dataEntryControl.Dock = DockStyle.Top
            Me.pnlSA1.Controls.Add(dataEntryControl)
            ' After this call the third sample box sits directly under the second in pnlSA1.
            dataEntryControl.BringToFront()

            ' This is the fourth and last box for pnlSA1. The next sample block switches panels,
            ' so inserting another box here makes this column five tall, level with pnlSA2.
            pdsciSampleAttribute = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.SampleAttribute.FindBySampleAtt_GUID(New Guid("7a68eca1-a0c2-4acf-b822-623b2fbfd56c"))
            dataEntryControl = ClassLibrary.WinControls.MethodEntryControls.DataEntryControl.GetAttributeBox(pdsciSampleAttribute, My.Application.CurrentPELTALINDataInstance, ClassLibrary.WinControls.MethodEntryControls.MethodDataEntryLauncher.AttributeType.SampleAttributeType, _PDInfoSampleBindingSource, My.Application.gbl_RegistrationUnitGUID(), Nothing)
            dataEntryControl.Dock = DockStyle.Top
            Me.pnlSA1.Controls.Add(dataEntryControl)
            ' When this returns, pnlSA1's children front to back are the fourth, third, second and
            ' first boxes. Docking from the back therefore shows them first to fourth, top to
            ' bottom.
            dataEntryControl.BringToFront()

            ' The sample attributes switch to pnlSA2 here. The second column takes the remaining
            ' five boxes, so the two columns are uneven by one row.
            pdsciSampleAttribute = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.SampleAttribute.FindBySampleAtt_GUID(New Guid("c9dd8b46-d93e-44e1-b360-c089d04974d4"))
            ' Z-order is kept per panel, so pnlSA2 starts empty here. This box is docked first in
            ' the new column and ends at its top, whatever happened in pnlSA1.
            dataEntryControl = ClassLibrary.WinControls.MethodEntryControls.DataEntryControl.GetAttributeBox(pdsciSampleAttribute, My.Application.CurrentPELTALINDataInstance, ClassLibrary.WinControls.MethodEntryControls.MethodDataEntryLauncher.AttributeType.SampleAttributeType, _PDInfoSampleBindingSource, My.Application.gbl_RegistrationUnitGUID(), Nothing)
            dataEntryControl.Dock = DockStyle.Top
            ' Adding the box to pnlSA2 makes pnlSA2 its parent. The box takes part only in
            ' pnlSA2's docking and never in pnlSA1's.
            Me.pnlSA2.Controls.Add(dataEntryControl)
            dataEntryControl.BringToFront()

            ' This is the second box of pnlSA2. It stacks directly under the first once brought to
            ' front.
            pdsciSampleAttribute = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.SampleAttribute.FindBySampleAtt_GUID(New Guid("57cc6bd1-7120-4998-b46d-7e1cafdacd72"))
            dataEntryControl = ClassLibrary.WinControls.MethodEntryControls.DataEntryControl.GetAttributeBox(pdsciSampleAttribute, My.Application.CurrentPELTALINDataInstance, ClassLibrary.WinControls.MethodEntryControls.MethodDataEntryLauncher.AttributeType.SampleAttributeType, _PDInfoSampleBindingSource, My.Application.gbl_RegistrationUnitGUID(), Nothing)
            dataEntryControl.Dock = DockStyle.Top
            Me.pnlSA2.Controls.Add(dataEntryControl)
            dataEntryControl.BringToFront()

            ' This is the third box of pnlSA2.
            pdsciSampleAttribute = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.SampleAttribute.FindBySampleAtt_GUID(New Guid("d01bc8a9-b8b9-4005-b987-0f557ab35b3c"))
            dataEntryControl = ClassLibrary.WinControls.MethodEntryControls.DataEntryControl.GetAttributeBox(pdsciSampleAttribute, My.Application.CurrentPELTALINDataInstance, ClassLibrary.WinControls.MethodEntryControls.MethodDataEntryLauncher.AttributeType.SampleAttributeType, _PDInfoSampleBindingSource, My.Application.gbl_RegistrationUnitGUID(), Nothing)
            dataEntryControl.Dock = DockStyle.Top
            Me.pnlSA2.Controls.Add(dataEntryControl)
            dataEntryControl.BringToFront()

            ' This is the fourth box of pnlSA2. With it, the second column is as tall as pnlSA1.
            pdsciSampleAttribute = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.SampleAttribute.FindBySampleAtt_GUID(New Guid("a08b64e9-00b1-434a-a356-646f565dd4e8"))
            dataEntryControl = ClassLibrary.WinControls.MethodEntryControls.DataEntryControl.GetAttributeBox(pdsciSampleAttribute, My.Application.CurrentPELTALINDataInstance, ClassLibrary.WinControls.MethodEntryControls.MethodDataEntryLauncher.AttributeType.SampleAttributeType, _PDInfoSampleBindingSource, My.Application.gbl_RegistrationUnitGUID(), Nothing)
            dataEntryControl.Dock = DockStyle.Top
            Me.pnlSA2.Controls.Add(dataEntryControl)
            dataEntryControl.BringToFront()

            ' This is the fifth and last sample attribute box. It sits at the bottom of pnlSA2 and
            ' is the single row that has no partner in pnlSA1.
            pdsciSampleAttribute = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.SampleAttribute.FindBySampleAtt_GUID(New Guid("f93463f0-4a5a-4122-b3a6-a9e0bf5ab8c6"))
            dataEntryControl = ClassLibrary.WinControls.MethodEntryControls.DataEntryControl.GetAttributeBox(pdsciSampleAttribute, My.Application.CurrentPELTALINDataInstance, ClassLibrary.WinControls.MethodEntryControls.MethodDataEntryLauncher.AttributeType.SampleAttributeType, _PDInfoSampleBindingSource, My.Application.gbl_RegistrationUnitGUID(), Nothing)
            dataEntryControl.Dock = DockStyle.Top
            Me.pnlSA2.Controls.Add(dataEntryControl)
            ' This is the last use of _PDInfoSampleBindingSource in this method. Every box after
            ' this point binds to the method source instead.
            dataEntryControl.BringToFront()

            'This is a one time entry, this is unique to this building block, other building blocks could make this method repeatable
            'Method Information Attributes
            'Landform and Geologic Attributes


            pdsciMethodAttribute = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.MethodAttribute.FindByMethodAtt_GUID(New Guid("BFD0AC86-10D2-4F27-B69D-CFD11FEAE43B"))
            ' From here on, every box is a method attribute bound through
            ' _PDInfoMethodBindingSource. This data lives in the method table, not the sample
            ' table.
            dataEntryControl = ClassLibrary.WinControls.MethodEntryControls.DataEntryControl.GetAttributeBox(pdsciMethodAttribute, My.Application.CurrentPELTALINDataInstance, ClassLibrary.WinControls.MethodEntryControls.MethodDataEntryLauncher.AttributeType.ProtocolMethodAttributeType, _PDInfoMethodBindingSource, My.Application.gbl_RegistrationUnitGUID(), Nothing)
            ' Dock is set before the box is added, so pnlLFGeol1 lays it out as Top-docked from
            ' its first layout pass.
            dataEntryControl.Dock = DockStyle.Top
            ' pnlLFGeol1 takes four boxes. pnlLFGeol2 below also takes four, so the two landform
            ' and geology columns stay level.
            Me.pnlLFGeol1.Controls.Add(dataEntryControl)
            ' This is the first box of pnlLFGeol1, so it ends at the top of that column.
            dataEntryControl.BringToFront()

            ' The same pdsciMethodAttribute variable now holds this row. The row found in the
            ' previous block is no longer referenced from here, but the box built from it keeps
            ' its own bindings.
            pdsciMethodAttribute = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.MethodAttribute.FindByMethodAtt_GUID(New Guid("78346B4B-B680-4030-96EB-E94D117B77E1"))
            dataEntryControl = ClassLibrary.WinControls.MethodEntryControls.DataEntryControl.GetAttributeBox(pdsciMethodAttribute, My.Application.CurrentPELTALINDataInstance, ClassLibrary.WinControls.MethodEntryControls.MethodDataEntryLauncher.AttributeType.ProtocolMethodAttributeType, _PDInfoMethodBindingSource, My.Application.gbl_RegistrationUnitGUID(), Nothing)
            dataEntryControl.Dock = DockStyle.Top
            Me.pnlLFGeol1.Controls.Add(dataEntryControl)
            dataEntryControl.BringToFront()

            ' This is the third box of pnlLFGeol1.
            pdsciMethodAttribute = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.MethodAttribute.FindByMethodAtt_GUID(New Guid("4A5A9ED1-9A88-44B5-B0FD-A8B8E57EF11D"))
            dataEntryControl = ClassLibrary.WinControls.MethodEntryControls.DataEntryControl.GetAttributeBox(pdsciMethodAttribute, My.Application.CurrentPELTALINDataInstance, ClassLibrary.WinControls.MethodEntryControls.MethodDataEntryLauncher.AttributeType.ProtocolMethodAttributeType, _PDInfoMethodBindingSource, My.Application.gbl_RegistrationUnitGUID(), Nothing)
            dataEntryControl.Dock = DockStyle.Top
            Me.pnlLFGeol1.Controls.Add(dataEntryControl)
            dataEntryControl.BringToFront()

            ' This is the fourth and last box of pnlLFGeol1. Another box here would make this
            ' column taller than pnlLFGeol2.
            pdsciMethodAttribute = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.MethodAttribute.FindByMethodAtt_GUID(New Guid("A02127EB-91D5-462B-B818-AED116BACB19"))
            dataEntryControl = ClassLibrary.WinControls.MethodEntryControls.DataEntryControl.GetAttributeBox(pdsciMethodAttribute, My.Application.CurrentPELTALINDataInstance, ClassLibrary.WinControls.MethodEntryControls.MethodDataEntryLauncher.AttributeType.ProtocolMethodAttributeType, _PDInfoMethodBindingSource, My.Application.gbl_RegistrationUnitGUID(), Nothing)
            dataEntryControl.Dock = DockStyle.Top
            Me.pnlLFGeol1.Controls.Add(dataEntryControl)
            dataEntryControl.BringToFront()

            pdsciMethodAttribute = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.MethodAttribute.FindByMethodAtt_GUID(New Guid("8BB154B3-E1EE-4408-A0BA-02A0028EBE6E"))
            ' This is the first box of the second landform and geology column.
            dataEntryControl = ClassLibrary.WinControls.MethodEntryControls.DataEntryControl.GetAttributeBox(pdsciMethodAttribute, My.Application.CurrentPELTALINDataInstance, ClassLibrary.WinControls.MethodEntryControls.MethodDataEntryLauncher.AttributeType.ProtocolMethodAttributeType, _PDInfoMethodBindingSource, My.Application.gbl_RegistrationUnitGUID(), Nothing)
            dataEntryControl.Dock = DockStyle.Top
            ' Its parent is now pnlLFGeol2, so its z-order is counted only against the three boxes
            ' that follow in that panel.
            Me.pnlLFGeol2.Controls.Add(dataEntryControl)
            dataEntryControl.BringToFront()

            ' This is the second box of pnlLFGeol2.
            pdsciMethodAttribute = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.MethodAttribute.FindByMethodAtt_GUID(New Guid("61558ED3-CADE-4066-9279-30A2FBE7A973"))
            dataEntryControl = ClassLibrary.WinControls.MethodEntryControls.DataEntryControl.GetAttributeBox(pdsciMethodAttribute, My.Application.CurrentPELTALINDataInstance, ClassLibrary.WinControls.MethodEntryControls.MethodDataEntryLauncher.AttributeType.ProtocolMethodAttributeType, _PDInfoMethodBindingSource, My.Application.gbl_RegistrationUnitGUID(), Nothing)
            dataEntryControl.Dock = DockStyle.Top
            Me.pnlLFGeol2.Controls.Add(dataEntryControl)
            dataEntryControl.BringToFront()

            ' This is the third box of pnlLFGeol2.
            pdsciMethodAttribute = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.MethodAttribute.FindByMethodAtt_GUID(New Guid("48FD5273-EE49-4ED1-9968-902B0F272ADE"))
            dataEntryControl = ClassLibrary.WinControls.MethodEntryControls.DataEntryControl.GetAttributeBox(pdsciMethodAttribute, My.Application.CurrentPELTALINDataInstance, ClassLibrary.WinControls.MethodEntryControls.MethodDataEntryLauncher.AttributeType.ProtocolMethodAttributeType, _PDInfoMethodBindingSource, My.Application.gbl_RegistrationUnitGUID(), Nothing)
            dataEntryControl.Dock = DockStyle.Top
            Me.pnlLFGeol2.Controls.Add(dataEntryControl)
            dataEntryControl.BringToFront()

            ' This is the fourth and last box of pnlLFGeol2, which levels it with pnlLFGeol1.
            pdsciMethodAttribute = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.MethodAttribute.FindByMethodAtt_GUID(New Guid("8F17EF1C-6D19-44B2-9B1D-2E61F3242FF9"))
            dataEntryControl = ClassLibrary.WinControls.MethodEntryControls.DataEntryControl.GetAttributeBox(pdsciMethodAttribute, My.Application.CurrentPELTALINDataInstance, ClassLibrary.WinControls.MethodEntryControls.MethodDataEntryLauncher.AttributeType.ProtocolMethodAttributeType, _PDInfoMethodBindingSource, My.Application.gbl_RegistrationUnitGUID(), Nothing)
            dataEntryControl.Dock = DockStyle.Top
            Me.pnlLFGeol2.Controls.Add(dataEntryControl)
            dataEntryControl.BringToFront()

            ' This is the first tree cover attribute. Its box is the one whose height sizes
            ' gbxTreeCover, so swapping this block with another changes which box the group height
            ' is taken from.
            pdsciMethodAttribute = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.MethodAttribute.FindByMethodAtt_GUID(New Guid("FB429C93-A4F7-43C4-A745-D907D8EA1619"))
            dataEntryControl = ClassLibrary.WinControls.MethodEntryControls.DataEntryControl.GetAttributeBox(pdsciMethodAttribute, My.Application.CurrentPELTALINDataInstance, ClassLibrary.WinControls.MethodEntryControls.MethodDataEntryLauncher.AttributeType.ProtocolMethodAttributeType, _PDInfoMethodBindingSource, My.Application.gbl_RegistrationUnitGUID(), Nothing)
            dataEntryControl.Dock = DockStyle.Top
            ' The group box height is read from this first tree cover box before it is added. It
            ' allows four stacked boxes plus 20 pixels. For example, a 30 pixel box gives 30 * 4 +
            ' 20 = 140. Four matches pnlTreeCov1, the taller column: it gets four boxes and
            ' pnlTreeCov2 gets three. This assumes every tree cover box is as tall as this one. If
            ' a fifth box is added to either column, the factor must change too. Only gbxTreeCover
            ' is sized here; the other groups keep their own heights.
            Me.gbxTreeCover.Height = dataEntryControl.Height * 4 + 20
            ' The height was read before this Add, while the box had no parent. It is therefore
            ' the height GetAttributeBox gave it. Top docking keeps a control's own height in any
            ' case, so the value matches what the box shows once docked.
            Me.pnlTreeCov1.Controls.Add(dataEntryControl)
            ' This is the first box of pnlTreeCov1, placed at the top of that column.
            dataEntryControl.BringToFront()


            ' These three blocks complete the four boxes that the gbxTreeCover height was sized
            ' for.
            pdsciMethodAttribute = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.MethodAttribute.FindByMethodAtt_GUID(New Guid("3EE30FB2-2AB5-49F8-92ED-675B6C5887FC"))
            ' This is the second box of pnlTreeCov1.
            dataEntryControl = ClassLibrary.WinControls.MethodEntryControls.DataEntryControl.GetAttributeBox(pdsciMethodAttribute, My.Application.CurrentPELTALINDataInstance, ClassLibrary.WinControls.MethodEntryControls.MethodDataEntryLauncher.AttributeType.ProtocolMethodAttributeType, _PDInfoMethodBindingSource, My.Application.gbl_RegistrationUnitGUID(), Nothing)
            dataEntryControl.Dock = DockStyle.Top
            Me.pnlTreeCov1.Controls.Add(dataEntryControl)
            dataEntryControl.BringToFront()

            pdsciMethodAttribute = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.MethodAttribute.FindByMethodAtt_GUID(New Guid("D7502764-246F-4346-9126-036E2BC0625F"))
            dataEntryControl = ClassLibrary.WinControls.MethodEntryControls.DataEntryControl.GetAttributeBox(pdsciMethodAttribute, My.Application.CurrentPELTALINDataInstance, ClassLibrary.WinControls.MethodEntryControls.MethodDataEntryLauncher.AttributeType.ProtocolMethodAttributeType, _PDInfoMethodBindingSource, My.Application.gbl_RegistrationUnitGUID(), Nothing)
            dataEntryControl.Dock = DockStyle.Top
            ' This is the third box of pnlTreeCov1.
            Me.pnlTreeCov1.Controls.Add(dataEntryControl)
            dataEntryControl.BringToFront()

            pdsciMethodAttribute = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.MethodAttribute.FindByMethodAtt_GUID(New Guid("4B5D0D0B-1987-4A36-A2BC-55ED9A522517"))
            dataEntryControl = ClassLibrary.WinControls.MethodEntryControls.DataEntryControl.GetAttributeBox(pdsciMethodAttribute, My.Application.CurrentPELTALINDataInstance, ClassLibrary.WinControls.MethodEntryControls.MethodDataEntryLauncher.AttributeType.ProtocolMethodAttributeType, _PDInfoMethodBindingSource, My.Application.gbl_RegistrationUnitGUID(), Nothing)
            dataEntryControl.Dock = DockStyle.Top
            ' This is the fourth box of pnlTreeCov1. It is the last of the four rows that the
            ' gbxTreeCover height allows for.
            Me.pnlTreeCov1.Controls.Add(dataEntryControl)
            dataEntryControl.BringToFront()

            ' pnlTreeCov2 takes three boxes, one fewer than pnlTreeCov1, so it fits inside the
            ' height set from four rows.
            pdsciMethodAttribute = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.MethodAttribute.FindByMethodAtt_GUID(New Guid("D6C147CF-BED6-402B-A7CC-18D781C182F4"))
            ' This is the first box of pnlTreeCov2, placed at the top of the second tree cover
            ' column.
            dataEntryControl = ClassLibrary.WinControls.MethodEntryControls.DataEntryControl.GetAttributeBox(pdsciMethodAttribute, My.Application.CurrentPELTALINDataInstance, ClassLibrary.WinControls.MethodEntryControls.MethodDataEntryLauncher.AttributeType.ProtocolMethodAttributeType, _PDInfoMethodBindingSource, My.Application.gbl_RegistrationUnitGUID(), Nothing)
            dataEntryControl.Dock = DockStyle.Top
            Me.pnlTreeCov2.Controls.Add(dataEntryControl)
            dataEntryControl.BringToFront()

            pdsciMethodAttribute = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.MethodAttribute.FindByMethodAtt_GUID(New Guid("F89C9A3D-F377-43BD-B544-494587668447"))
            dataEntryControl = ClassLibrary.WinControls.MethodEntryControls.DataEntryControl.GetAttributeBox(pdsciMethodAttribute, My.Application.CurrentPELTALINDataInstance, ClassLibrary.WinControls.MethodEntryControls.MethodDataEntryLauncher.AttributeType.ProtocolMethodAttributeType, _PDInfoMethodBindingSource, My.Application.gbl_RegistrationUnitGUID(), Nothing)
            dataEntryControl.Dock = DockStyle.Top
            ' This is the second box of pnlTreeCov2.
            Me.pnlTreeCov2.Controls.Add(dataEntryControl)
            dataEntryControl.BringToFront()

            pdsciMethodAttribute = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.MethodAttribute.FindByMethodAtt_GUID(New Guid("C3027945-0E91-40EE-88DC-98E930639072"))
            dataEntryControl = ClassLibrary.WinControls.MethodEntryControls.DataEntryControl.GetAttributeBox(pdsciMethodAttribute, My.Application.CurrentPELTALINDataInstance, ClassLibrary.WinControls.MethodEntryControls.MethodDataEntryLauncher.AttributeType.ProtocolMethodAttributeType, _PDInfoMethodBindingSource, My.Application.gbl_RegistrationUnitGUID(), Nothing)
            dataEntryControl.Dock = DockStyle.Top
            ' This is the third and last box of pnlTreeCov2. With 30 pixel boxes, for example,
            ' this column needs 90 pixels, while the group was sized 140 for the four-row column.
            Me.pnlTreeCov2.Controls.Add(dataEntryControl)
            dataEntryControl.BringToFront()

            ' The shrub and herb cover boxes run four per column, in pnlShrubHerbCov1 and then
            ' pnlShrubHerbCov2.
            pdsciMethodAttribute = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.MethodAttribute.FindByMethodAtt_GUID(New Guid("115DC55C-D043-4D51-87BE-ABFBAF14CA00"))
            ' This is the first shrub and herb cover box, placed at the top of pnlShrubHerbCov1.
            dataEntryControl = ClassLibrary.WinControls.MethodEntryControls.DataEntryControl.GetAttributeBox(pdsciMethodAttribute, My.Application.CurrentPELTALINDataInstance, ClassLibrary.WinControls.MethodEntryControls.MethodDataEntryLauncher.AttributeType.ProtocolMethodAttributeType, _PDInfoMethodBindingSource, My.Application.gbl_RegistrationUnitGUID(), Nothing)
            dataEntryControl.Dock = DockStyle.Top
            Me.pnlShrubHerbCov1.Controls.Add(dataEntryControl)
            dataEntryControl.BringToFront()

            pdsciMethodAttribute = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.MethodAttribute.FindByMethodAtt_GUID(New Guid("6A62AAE2-C5D9-40E5-8B52-3C0AA6C0C7C5"))
            ' This is the second box of pnlShrubHerbCov1.
            dataEntryControl = ClassLibrary.WinControls.MethodEntryControls.DataEntryControl.GetAttributeBox(pdsciMethodAttribute, My.Application.CurrentPELTALINDataInstance, ClassLibrary.WinControls.MethodEntryControls.MethodDataEntryLauncher.AttributeType.ProtocolMethodAttributeType, _PDInfoMethodBindingSource, My.Application.gbl_RegistrationUnitGUID(), Nothing)
            dataEntryControl.Dock = DockStyle.Top
            Me.pnlShrubHerbCov1.Controls.Add(dataEntryControl)
            dataEntryControl.BringToFront()

            pdsciMethodAttribute = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.MethodAttribute.FindByMethodAtt_GUID(New Guid("BB4AFF75-EA69-44A9-9AD9-33BF472FD7E7"))
            ' This is the third box of pnlShrubHerbCov1.
            dataEntryControl = ClassLibrary.WinControls.MethodEntryControls.DataEntryControl.GetAttributeBox(pdsciMethodAttribute, My.Application.CurrentPELTALINDataInstance, ClassLibrary.WinControls.MethodEntryControls.MethodDataEntryLauncher.AttributeType.ProtocolMethodAttributeType, _PDInfoMethodBindingSource, My.Application.gbl_RegistrationUnitGUID(), Nothing)
            dataEntryControl.Dock = DockStyle.Top
            Me.pnlShrubHerbCov1.Controls.Add(dataEntryControl)
            dataEntryControl.BringToFront()

            pdsciMethodAttribute = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.MethodAttribute.FindByMethodAtt_GUID(New Guid("0495B86F-C353-408F-933F-827EB6F522E7"))
            ' This is the fourth and last box of pnlShrubHerbCov1. The next block moves to the
            ' second column.
            dataEntryControl = ClassLibrary.WinControls.MethodEntryControls.DataEntryControl.GetAttributeBox(pdsciMethodAttribute, My.Application.CurrentPELTALINDataInstance, ClassLibrary.WinControls.MethodEntryControls.MethodDataEntryLauncher.AttributeType.ProtocolMethodAttributeType, _PDInfoMethodBindingSource, My.Application.gbl_RegistrationUnitGUID(), Nothing)
            dataEntryControl.Dock = DockStyle.Top
            Me.pnlShrubHerbCov1.Controls.Add(dataEntryControl)
            dataEntryControl.BringToFront()

            pdsciMethodAttribute = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.MethodAttribute.FindByMethodAtt_GUID(New Guid("81046B70-4147-45C1-BE77-BB23B5CA61EF"))
            ' The box is built and docked like the others. Only the panel it is added to changes.
            dataEntryControl = ClassLibrary.WinControls.MethodEntryControls.DataEntryControl.GetAttributeBox(pdsciMethodAttribute, My.Application.CurrentPELTALINDataInstance, ClassLibrary.WinControls.MethodEntryControls.MethodDataEntryLauncher.AttributeType.ProtocolMethodAttributeType, _PDInfoMethodBindingSource, My.Application.gbl_RegistrationUnitGUID(), Nothing)
            dataEntryControl.Dock = DockStyle.Top
            ' This is the first box of the second shrub and herb cover column.
            Me.pnlShrubHerbCov2.Controls.Add(dataEntryControl)
            ' Being the first child of pnlShrubHerbCov2, this box takes the top of that column.
            dataEntryControl.BringToFront()

            pdsciMethodAttribute = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.MethodAttribute.FindByMethodAtt_GUID(New Guid("0B7A487A-C85B-454D-B3B5-EA5A858347E4"))
            ' This is the second box of pnlShrubHerbCov2.
            dataEntryControl = ClassLibrary.WinControls.MethodEntryControls.DataEntryControl.GetAttributeBox(pdsciMethodAttribute, My.Application.CurrentPELTALINDataInstance, ClassLibrary.WinControls.MethodEntryControls.MethodDataEntryLauncher.AttributeType.ProtocolMethodAttributeType, _PDInfoMethodBindingSource, My.Application.gbl_RegistrationUnitGUID(), Nothing)
            dataEntryControl.Dock = DockStyle.Top
            Me.pnlShrubHerbCov2.Controls.Add(dataEntryControl)
            dataEntryControl.BringToFront()

            pdsciMethodAttribute = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.MethodAttribute.FindByMethodAtt_GUID(New Guid("F0F5C9A1-1B16-42EC-B670-01C08C5FB84F"))
            ' This is the third box of pnlShrubHerbCov2.
            dataEntryControl = ClassLibrary.WinControls.MethodEntryControls.DataEntryControl.GetAttributeBox(pdsciMethodAttribute, My.Application.CurrentPELTALINDataInstance, ClassLibrary.WinControls.MethodEntryControls.MethodDataEntryLauncher.AttributeType.ProtocolMethodAttributeType, _PDInfoMethodBindingSource, My.Application.gbl_RegistrationUnitGUID(), Nothing)
            dataEntryControl.Dock = DockStyle.Top
            Me.pnlShrubHerbCov2.Controls.Add(dataEntryControl)
            dataEntryControl.BringToFront()

            pdsciMethodAttribute = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.MethodAttribute.FindByMethodAtt_GUID(New Guid("526E33CA-4D6C-481A-9D95-6B67003E5F30"))
            ' This is the fourth and last box of pnlShrubHerbCov2, which levels it with
            ' pnlShrubHerbCov1.
            dataEntryControl = ClassLibrary.WinControls.MethodEntryControls.DataEntryControl.GetAttributeBox(pdsciMethodAttribute, My.Application.CurrentPELTALINDataInstance, ClassLibrary.WinControls.MethodEntryControls.MethodDataEntryLauncher.AttributeType.ProtocolMethodAttributeType, _PDInfoMethodBindingSource, My.Application.gbl_RegistrationUnitGUID(), Nothing)
            dataEntryControl.Dock = DockStyle.Top
            Me.pnlShrubHerbCov2.Controls.Add(dataEntryControl)
            dataEntryControl.BringToFront()

            ' The vegetation boxes run four per column, in pnlVegComp1 and then pnlVegComp2.
            pdsciMethodAttribute = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.MethodAttribute.FindByMethodAtt_GUID(New Guid("5530CE27-56CA-4450-B390-7D34CBE61050"))
            ' This is the first vegetation box, placed at the top of pnlVegComp1.
            dataEntryControl = ClassLibrary.WinControls.MethodEntryControls.DataEntryControl.GetAttributeBox(pdsciMethodAttribute, My.Application.CurrentPELTALINDataInstance, ClassLibrary.WinControls.MethodEntryControls.MethodDataEntryLauncher.AttributeType.ProtocolMethodAttributeType, _PDInfoMethodBindingSource, My.Application.gbl_RegistrationUnitGUID(), Nothing)
            dataEntryControl.Dock = DockStyle.Top
            Me.pnlVegComp1.Controls.Add(dataEntryControl)
            dataEntryControl.BringToFront()

            pdsciMethodAttribute = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.MethodAttribute.FindByMethodAtt_GUID(New Guid("7D9FA8FF-AE0B-46CD-A7E3-96F7842A25EF"))
            ' This is the second box of pnlVegComp1.
            dataEntryControl = ClassLibrary.WinControls.MethodEntryControls.DataEntryControl.GetAttributeBox(pdsciMethodAttribute, My.Application.CurrentPELTALINDataInstance, ClassLibrary.WinControls.MethodEntryControls.MethodDataEntryLauncher.AttributeType.ProtocolMethodAttributeType, _PDInfoMethodBindingSource, My.Application.gbl_RegistrationUnitGUID(), Nothing)
            dataEntryControl.Dock = DockStyle.Top
            Me.pnlVegComp1.Controls.Add(dataEntryControl)
            dataEntryControl.BringToFront()

            pdsciMethodAttribute = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.MethodAttribute.FindByMethodAtt_GUID(New Guid("C3342B31-4DDC-448D-965D-059415FF0D7B"))
            ' This is the third box of pnlVegComp1.
            dataEntryControl = ClassLibrary.WinControls.MethodEntryControls.DataEntryControl.GetAttributeBox(pdsciMethodAttribute, My.Application.CurrentPELTALINDataInstance, ClassLibrary.WinControls.MethodEntryControls.MethodDataEntryLauncher.AttributeType.ProtocolMethodAttributeType, _PDInfoMethodBindingSource, My.Application.gbl_RegistrationUnitGUID(), Nothing)
            dataEntryControl.Dock = DockStyle.Top
            Me.pnlVegComp1.Controls.Add(dataEntryControl)
            dataEntryControl.BringToFront()

            pdsciMethodAttribute = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.MethodAttribute.FindByMethodAtt_GUID(New Guid("4E345243-DD66-4E83-A3D1-BB2EEC446BE5"))
            ' This is the fourth and last box of pnlVegComp1.
            dataEntryControl = ClassLibrary.WinControls.MethodEntryControls.DataEntryControl.GetAttributeBox(pdsciMethodAttribute, My.Application.CurrentPELTALINDataInstance, ClassLibrary.WinControls.MethodEntryControls.MethodDataEntryLauncher.AttributeType.ProtocolMethodAttributeType, _PDInfoMethodBindingSource, My.Application.gbl_RegistrationUnitGUID(), Nothing)
            dataEntryControl.Dock = DockStyle.Top
            Me.pnlVegComp1.Controls.Add(dataEntryControl)
            dataEntryControl.BringToFront()

            pdsciMethodAttribute = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.MethodAttribute.FindByMethodAtt_GUID(New Guid("3BDAA337-4480-431B-8B4E-29C72EFBC4FA"))
            ' This box is built for the second vegetation column.
            dataEntryControl = ClassLibrary.WinControls.MethodEntryControls.DataEntryControl.GetAttributeBox(pdsciMethodAttribute, My.Application.CurrentPELTALINDataInstance, ClassLibrary.WinControls.MethodEntryControls.MethodDataEntryLauncher.AttributeType.ProtocolMethodAttributeType, _PDInfoMethodBindingSource, My.Application.gbl_RegistrationUnitGUID(), Nothing)
            dataEntryControl.Dock = DockStyle.Top
            ' This is the first box of the second vegetation column.
            Me.pnlVegComp2.Controls.Add(dataEntryControl)
            ' This is the first child of pnlVegComp2, so it is docked first and stays at the top.
            dataEntryControl.BringToFront()

            pdsciMethodAttribute = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.MethodAttribute.FindByMethodAtt_GUID(New Guid("F6B6E534-CE87-4719-A262-31BA9A376D95"))
            dataEntryControl = ClassLibrary.WinControls.MethodEntryControls.DataEntryControl.GetAttributeBox(pdsciMethodAttribute, My.Application.CurrentPELTALINDataInstance, ClassLibrary.WinControls.MethodEntryControls.MethodDataEntryLauncher.AttributeType.ProtocolMethodAttributeType, _PDInfoMethodBindingSource, My.Application.gbl_RegistrationUnitGUID(), Nothing)
            dataEntryControl.Dock = DockStyle.Top
            ' This is the second box of pnlVegComp2.
            Me.pnlVegComp2.Controls.Add(dataEntryControl)
            dataEntryControl.BringToFront()

            pdsciMethodAttribute = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.MethodAttribute.FindByMethodAtt_GUID(New Guid("64D041DE-1B58-420C-AA8D-129164FF1057"))
            dataEntryControl = ClassLibrary.WinControls.MethodEntryControls.DataEntryControl.GetAttributeBox(pdsciMethodAttribute, My.Application.CurrentPELTALINDataInstance, ClassLibrary.WinControls.MethodEntryControls.MethodDataEntryLauncher.AttributeType.ProtocolMethodAttributeType, _PDInfoMethodBindingSource, My.Application.gbl_RegistrationUnitGUID(), Nothing)
            dataEntryControl.Dock = DockStyle.Top
            ' This is the third box of pnlVegComp2.
            Me.pnlVegComp2.Controls.Add(dataEntryControl)
            dataEntryControl.BringToFront()

            pdsciMethodAttribute = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.MethodAttribute.FindByMethodAtt_GUID(New Guid("4609CF39-B5F9-4C41-A822-F91368446E76"))
            dataEntryControl = ClassLibrary.WinControls.MethodEntryControls.DataEntryControl.GetAttributeBox(pdsciMethodAttribute, My.Application.CurrentPELTALINDataInstance, ClassLibrary.WinControls.MethodEntryControls.MethodDataEntryLauncher.AttributeType.ProtocolMethodAttributeType, _PDInfoMethodBindingSource, My.Application.gbl_RegistrationUnitGUID(), Nothing)
            dataEntryControl.Dock = DockStyle.Top
            ' This is the fourth and last box of pnlVegComp2, which levels it with pnlVegComp1.
            Me.pnlVegComp2.Controls.Add(dataEntryControl)
            dataEntryControl.BringToFront()

            ' The ground cover columns take five boxes each, one more than the columns above. This
            ' group's height is not set in this method.
            pdsciMethodAttribute = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.MethodAttribute.FindByMethodAtt_GUID(New Guid("CBFA7F8F-4F9D-4BD5-908F-27FE4D497698"))
            ' This is the first ground cover box, placed at the top of pnlGroundCov1. With five
            ' rows per column, 30 pixel boxes would need 150 pixels, for example. Nothing in this
            ' method sets the containing group's height to fit that.
            dataEntryControl = ClassLibrary.WinControls.MethodEntryControls.DataEntryControl.GetAttributeBox(pdsciMethodAttribute, My.Application.CurrentPELTALINDataInstance, ClassLibrary.WinControls.MethodEntryControls.MethodDataEntryLauncher.AttributeType.ProtocolMethodAttributeType, _PDInfoMethodBindingSource, My.Application.gbl_RegistrationUnitGUID(), Nothing)
            dataEntryControl.Dock = DockStyle.Top
            Me.pnlGroundCov1.Controls.Add(dataEntryControl)
            dataEntryControl.BringToFront()

            pdsciMethodAttribute = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.MethodAttribute.FindByMethodAtt_GUID(New Guid("6068FD03-FE87-4591-8222-D01EFB5494D6"))
            dataEntryControl = ClassLibrary.WinControls.MethodEntryControls.DataEntryControl.GetAttributeBox(pdsciMethodAttribute, My.Application.CurrentPELTALINDataInstance, ClassLibrary.WinControls.MethodEntryControls.MethodDataEntryLauncher.AttributeType.ProtocolMethodAttributeType, _PDInfoMethodBindingSource, My.Application.gbl_RegistrationUnitGUID(), Nothing)
            dataEntryControl.Dock = DockStyle.Top
            ' This is the second box of pnlGroundCov1.
            Me.pnlGroundCov1.Controls.Add(dataEntryControl)
            dataEntryControl.BringToFront()

            pdsciMethodAttribute = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.MethodAttribute.FindByMethodAtt_GUID(New Guid("398F0F23-4170-4922-B7FB-3376AA841770"))
            dataEntryControl = ClassLibrary.WinControls.MethodEntryControls.DataEntryControl.GetAttributeBox(pdsciMethodAttribute, My.Application.CurrentPELTALINDataInstance, ClassLibrary.WinControls.MethodEntryControls.MethodDataEntryLauncher.AttributeType.ProtocolMethodAttributeType, _PDInfoMethodBindingSource, My.Application.gbl_RegistrationUnitGUID(), Nothing)
            dataEntryControl.Dock = DockStyle.Top
            ' This is the third box of pnlGroundCov1.
            Me.pnlGroundCov1.Controls.Add(dataEntryControl)
            dataEntryControl.BringToFront()

            pdsciMethodAttribute = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.MethodAttribute.FindByMethodAtt_GUID(New Guid("901238D5-541D-4A5F-B9D2-8AB9E7795F4A"))
            dataEntryControl = ClassLibrary.WinControls.MethodEntryControls.DataEntryControl.GetAttributeBox(pdsciMethodAttribute, My.Application.CurrentPELTALINDataInstance, ClassLibrary.WinControls.MethodEntryControls.MethodDataEntryLauncher.AttributeType.ProtocolMethodAttributeType, _PDInfoMethodBindingSource, My.Application.gbl_RegistrationUnitGUID(), Nothing)
            dataEntryControl.Dock = DockStyle.Top
            ' This is the fourth box of pnlGroundCov1.
            Me.pnlGroundCov1.Controls.Add(dataEntryControl)
            dataEntryControl.BringToFront()

            pdsciMethodAttribute = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.MethodAttribute.FindByMethodAtt_GUID(New Guid("14476542-4EE4-4D75-9EA4-4DE677FB4260"))
            dataEntryControl = ClassLibrary.WinControls.MethodEntryControls.DataEntryControl.GetAttributeBox(pdsciMethodAttribute, My.Application.CurrentPELTALINDataInstance, ClassLibrary.WinControls.MethodEntryControls.MethodDataEntryLauncher.AttributeType.ProtocolMethodAttributeType, _PDInfoMethodBindingSource, My.Application.gbl_RegistrationUnitGUID(), Nothing)
            dataEntryControl.Dock = DockStyle.Top
            ' This is the fifth and last box of pnlGroundCov1.
            Me.pnlGroundCov1.Controls.Add(dataEntryControl)
            dataEntryControl.BringToFront()

            pdsciMethodAttribute = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.MethodAttribute.FindByMethodAtt_GUID(New Guid("08A1A0A8-556C-4A31-B021-8D847F2F364A"))
            dataEntryControl = ClassLibrary.WinControls.MethodEntryControls.DataEntryControl.GetAttributeBox(pdsciMethodAttribute, My.Application.CurrentPELTALINDataInstance, ClassLibrary.WinControls.MethodEntryControls.MethodDataEntryLauncher.AttributeType.ProtocolMethodAttributeType, _PDInfoMethodBindingSource, My.Application.gbl_RegistrationUnitGUID(), Nothing)
            dataEntryControl.Dock = DockStyle.Top
            ' This is the first box of the second ground cover column.
            Me.pnlGroundCov2.Controls.Add(dataEntryControl)
            ' Brought to front in pnlGroundCov2, this box is docked first there and takes the top
            ' row.
            dataEntryControl.BringToFront()

            pdsciMethodAttribute = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.MethodAttribute.FindByMethodAtt_GUID(New Guid("B0EE541A-BD36-4BB9-B0E3-EA653DB784A8"))
            dataEntryControl = ClassLibrary.WinControls.MethodEntryControls.DataEntryControl.GetAttributeBox(pdsciMethodAttribute, My.Application.CurrentPELTALINDataInstance, ClassLibrary.WinControls.MethodEntryControls.MethodDataEntryLauncher.AttributeType.ProtocolMethodAttributeType, _PDInfoMethodBindingSource, My.Application.gbl_RegistrationUnitGUID(), Nothing)
            dataEntryControl.Dock = DockStyle.Top
            ' This is the second box of pnlGroundCov2.
            Me.pnlGroundCov2.Controls.Add(dataEntryControl)
            dataEntryControl.BringToFront()

            pdsciMethodAttribute = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.MethodAttribute.FindByMethodAtt_GUID(New Guid("DD8C5D81-0F19-4867-A983-E76E0DD98DD9"))
            dataEntryControl = ClassLibrary.WinControls.MethodEntryControls.DataEntryControl.GetAttributeBox(pdsciMethodAttribute, My.Application.CurrentPELTALINDataInstance, ClassLibrary.WinControls.MethodEntryControls.MethodDataEntryLauncher.AttributeType.ProtocolMethodAttributeType, _PDInfoMethodBindingSource, My.Application.gbl_RegistrationUnitGUID(), Nothing)
            dataEntryControl.Dock = DockStyle.Top
            ' This is the third box of pnlGroundCov2.
            Me.pnlGroundCov2.Controls.Add(dataEntryControl)
            dataEntryControl.BringToFront()

            pdsciMethodAttribute = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.MethodAttribute.FindByMethodAtt_GUID(New Guid("A6C37A7C-D267-46C5-88A3-D5096CB1963C"))
            dataEntryControl = ClassLibrary.WinControls.MethodEntryControls.DataEntryControl.GetAttributeBox(pdsciMethodAttribute, My.Application.CurrentPELTALINDataInstance, ClassLibrary.WinControls.MethodEntryControls.MethodDataEntryLauncher.AttributeType.ProtocolMethodAttributeType, _PDInfoMethodBindingSource, My.Application.gbl_RegistrationUnitGUID(), Nothing)
            dataEntryControl.Dock = DockStyle.Top
            ' This is the fourth box of pnlGroundCov2.
            Me.pnlGroundCov2.Controls.Add(dataEntryControl)
            dataEntryControl.BringToFront()

            pdsciMethodAttribute = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.MethodAttribute.FindByMethodAtt_GUID(New Guid("78351C67-36D4-42F0-A486-9EF91E735859"))
            dataEntryControl = ClassLibrary.WinControls.MethodEntryControls.DataEntryControl.GetAttributeBox(pdsciMethodAttribute, My.Application.CurrentPELTALINDataInstance, ClassLibrary.WinControls.MethodEntryControls.MethodDataEntryLauncher.AttributeType.ProtocolMethodAttributeType, _PDInfoMethodBindingSource, My.Application.gbl_RegistrationUnitGUID(), Nothing)
            dataEntryControl.Dock = DockStyle.Top
            ' This is the fifth and last box of pnlGroundCov2, which levels it with pnlGroundCov1.
            Me.pnlGroundCov2.Controls.Add(dataEntryControl)
            dataEntryControl.BringToFront()

            ' pnlFire1 takes six fire behaviour boxes.
            pdsciMethodAttribute = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.MethodAttribute.FindByMethodAtt_GUID(New Guid("D5D9F4FC-224F-435C-A2FF-985537817D40"))
            ' This is the first of the six pnlFire1 boxes. With 30 pixel boxes, for example, the
            ' column is 180 pixels tall, and pnlFire2 below also ends with six children.
            dataEntryControl = ClassLibrary.WinControls.MethodEntryControls.DataEntryControl.GetAttributeBox(pdsciMethodAttribute, My.Application.CurrentPELTALINDataInstance, ClassLibrary.WinControls.MethodEntryControls.MethodDataEntryLauncher.AttributeType.ProtocolMethodAttributeType, _PDInfoMethodBindingSource, My.Application.gbl_RegistrationUnitGUID(), Nothing)
            dataEntryControl.Dock = DockStyle.Top
            Me.pnlFire1.Controls.Add(dataEntryControl)
            dataEntryControl.BringToFront()

            pdsciMethodAttribute = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.MethodAttribute.FindByMethodAtt_GUID(New Guid("717881DD-03F6-4F45-AFF2-C45C238EA2C3"))
            dataEntryControl = ClassLibrary.WinControls.MethodEntryControls.DataEntryControl.GetAttributeBox(pdsciMethodAttribute, My.Application.CurrentPELTALINDataInstance, ClassLibrary.WinControls.MethodEntryControls.MethodDataEntryLauncher.AttributeType.ProtocolMethodAttributeType, _PDInfoMethodBindingSource, My.Application.gbl_RegistrationUnitGUID(), Nothing)
            dataEntryControl.Dock = DockStyle.Top
            ' This is the second box of pnlFire1.
            Me.pnlFire1.Controls.Add(dataEntryControl)
            dataEntryControl.BringToFront()

            pdsciMethodAttribute = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.MethodAttribute.FindByMethodAtt_GUID(New Guid("5510BB1A-75A0-48A3-8E2F-E1F6465318BF"))
            dataEntryControl = ClassLibrary.WinControls.MethodEntryControls.DataEntryControl.GetAttributeBox(pdsciMethodAttribute, My.Application.CurrentPELTALINDataInstance, ClassLibrary.WinControls.MethodEntryControls.MethodDataEntryLauncher.AttributeType.ProtocolMethodAttributeType, _PDInfoMethodBindingSource, My.Application.gbl_RegistrationUnitGUID(), Nothing)
            dataEntryControl.Dock = DockStyle.Top
            ' This is the third box of pnlFire1.
            Me.pnlFire1.Controls.Add(dataEntryControl)
            dataEntryControl.BringToFront()

            pdsciMethodAttribute = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.MethodAttribute.FindByMethodAtt_GUID(New Guid("48F28AC7-3CCB-4294-87E8-F00FA1940428"))
            dataEntryControl = ClassLibrary.WinControls.MethodEntryControls.DataEntryControl.GetAttributeBox(pdsciMethodAttribute, My.Application.CurrentPELTALINDataInstance, ClassLibrary.WinControls.MethodEntryControls.MethodDataEntryLauncher.AttributeType.ProtocolMethodAttributeType, _PDInfoMethodBindingSource, My.Application.gbl_RegistrationUnitGUID(), Nothing)
            dataEntryControl.Dock = DockStyle.Top
            ' This is the fourth box of pnlFire1.
            Me.pnlFire1.Controls.Add(dataEntryControl)
            dataEntryControl.BringToFront()

            pdsciMethodAttribute = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.MethodAttribute.FindByMethodAtt_GUID(New Guid("BD9905D5-9EAD-4242-A207-E918D35CADC2"))
            dataEntryControl = ClassLibrary.WinControls.MethodEntryControls.DataEntryControl.GetAttributeBox(pdsciMethodAttribute, My.Application.CurrentPELTALINDataInstance, ClassLibrary.WinControls.MethodEntryControls.MethodDataEntryLauncher.AttributeType.ProtocolMethodAttributeType, _PDInfoMethodBindingSource, My.Application.gbl_RegistrationUnitGUID(), Nothing)
            dataEntryControl.Dock = DockStyle.Top
            ' This is the fifth box of pnlFire1.
            Me.pnlFire1.Controls.Add(dataEntryControl)
            dataEntryControl.BringToFront()

            pdsciMethodAttribute = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.MethodAttribute.FindByMethodAtt_GUID(New Guid("02096E40-D5FF-4C82-A4A1-428A8E4605C9"))
            dataEntryControl = ClassLibrary.WinControls.MethodEntryControls.DataEntryControl.GetAttributeBox(pdsciMethodAttribute, My.Application.CurrentPELTALINDataInstance, ClassLibrary.WinControls.MethodEntryControls.MethodDataEntryLauncher.AttributeType.ProtocolMethodAttributeType, _PDInfoMethodBindingSource, My.Application.gbl_RegistrationUnitGUID(), Nothing)
            dataEntryControl.Dock = DockStyle.Top
            ' This is the sixth and last box of pnlFire1.
            Me.pnlFire1.Controls.Add(dataEntryControl)
            dataEntryControl.BringToFront()

            pdsciMethodAttribute = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.MethodAttribute.FindByMethodAtt_GUID(New Guid("DB170C67-5E99-42C6-8D35-81369547F204"))
            ' pnlFire2 takes two boxes, then the fire behaviour photo link, then three more.
            ' Because of the BringToFront ordering, the link sits third from the top.
            dataEntryControl = ClassLibrary.WinControls.MethodEntryControls.DataEntryControl.GetAttributeBox(pdsciMethodAttribute, My.Application.CurrentPELTALINDataInstance, ClassLibrary.WinControls.MethodEntryControls.MethodDataEntryLauncher.AttributeType.ProtocolMethodAttributeType, _PDInfoMethodBindingSource, My.Application.gbl_RegistrationUnitGUID(), Nothing)
            dataEntryControl.Dock = DockStyle.Top
            Me.pnlFire2.Controls.Add(dataEntryControl)
            ' This is the first child of pnlFire2, so it takes the top row of that column.
            dataEntryControl.BringToFront()

            pdsciMethodAttribute = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.MethodAttribute.FindByMethodAtt_GUID(New Guid("D00C4EA6-F14A-4A3B-9BF5-5F16C6779BEF"))
            ' This is the second box of pnlFire2. The directly built photo link is added right
            ' after it, and so it lands in the third row.
            dataEntryControl = ClassLibrary.WinControls.MethodEntryControls.DataEntryControl.GetAttributeBox(pdsciMethodAttribute, My.Application.CurrentPELTALINDataInstance, ClassLibrary.WinControls.MethodEntryControls.MethodDataEntryLauncher.AttributeType.ProtocolMethodAttributeType, _PDInfoMethodBindingSource, My.Application.gbl_RegistrationUnitGUID(), Nothing)
            dataEntryControl.Dock = DockStyle.Top
            Me.pnlFire2.Controls.Add(dataEntryControl)
            dataEntryControl.BringToFront()

            ' This box is built directly rather than through GetAttributeBox. The field name and
            ' caption are read from the attribute row found by the same GUID. FindByMethodAtt_GUID
            ' returns Nothing for a GUID that is not in the protocol data set, and reading
            ' MethodAtt_FieldName from Nothing throws. So this attribute row must exist before the
            ' panel can load past this point. The value is bound through the method binding
            ' source, the same as the method attribute boxes around it.
            Dim dataEntryControl1_NOGUID_YET As TextBoxLinkLabelAttributeControl = New TextBoxLinkLabelAttributeControl(_PDInfoMethodBindingSource, My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.MethodAttribute.FindByMethodAtt_GUID(New Guid("804DF7AC-9F5C-462D-90D5-1C0D7B9AFAE5")).MethodAtt_FieldName, My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.MethodAttribute.FindByMethodAtt_GUID(New Guid("804DF7AC-9F5C-462D-90D5-1C0D7B9AFAE5")).MethodAtt_Caption, New Guid("804DF7AC-9F5C-462D-90D5-1C0D7B9AFAE5"), My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.MethodAttribute)
            ' The control is assigned to the shared variable so that the same Dock, Add and
            ' BringToFront steps apply as for the other boxes.
            dataEntryControl = dataEntryControl1_NOGUID_YET
            ' The link box must be docked before it is added so it stacks with its neighbours in
            ' pnlFire2.
            dataEntryControl.Dock = DockStyle.Top
            ' The link control is added before its label text is changed. The Controls string
            ' indexer used next searches only this control's direct children, not deeper levels.
            ' The named label must therefore sit directly inside TextBoxLinkLabelAttributeControl.
            Me.pnlFire2.Controls.Add(dataEntryControl)
            ' The string indexer on Controls finds the child by name and returns Nothing when no
            ' child is called "lnklblPhotoID". Setting Text on Nothing throws, and the catch ends
            ' the load with every later box unbuilt. TextBoxLinkLabelAttributeControl must keep a
            ' child with exactly this name.
            CType(dataEntryControl, TextBoxLinkLabelAttributeControl).Controls("lnklblPhotoID").Text = "Fire Behav. Pic."
            ' BringToFront runs after the text change. Text does not affect z-order, so the link
            ' still lands in the position set by the order of the blocks.
            dataEntryControl.BringToFront()

            pdsciMethodAttribute = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.MethodAttribute.FindByMethodAtt_GUID(New Guid("F2036E1F-31E8-419D-85C7-E879D9611343"))
            ' This is the fourth child of pnlFire2, placed just under the photo link.
            dataEntryControl = ClassLibrary.WinControls.MethodEntryControls.DataEntryControl.GetAttributeBox(pdsciMethodAttribute, My.Application.CurrentPELTALINDataInstance, ClassLibrary.WinControls.MethodEntryControls.MethodDataEntryLauncher.AttributeType.ProtocolMethodAttributeType, _PDInfoMethodBindingSource, My.Application.gbl_RegistrationUnitGUID(), Nothing)
            dataEntryControl.Dock = DockStyle.Top
            Me.pnlFire2.Controls.Add(dataEntryControl)
            dataEntryControl.BringToFront()

            pdsciMethodAttribute = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.MethodAttribute.FindByMethodAtt_GUID(New Guid("0EA99DB9-89F0-4905-BF89-0B50B817BED1"))
            ' This is the fifth child of pnlFire2.
            dataEntryControl = ClassLibrary.WinControls.MethodEntryControls.DataEntryControl.GetAttributeBox(pdsciMethodAttribute, My.Application.CurrentPELTALINDataInstance, ClassLibrary.WinControls.MethodEntryControls.MethodDataEntryLauncher.AttributeType.ProtocolMethodAttributeType, _PDInfoMethodBindingSource, My.Application.gbl_RegistrationUnitGUID(), Nothing)
            dataEntryControl.Dock = DockStyle.Top
            Me.pnlFire2.Controls.Add(dataEntryControl)
            dataEntryControl.BringToFront()

            pdsciMethodAttribute = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.MethodAttribute.FindByMethodAtt_GUID(New Guid("eeb6a9ef-8e37-40e9-b4f9-ee2e48a4fca4"))
            ' This is the sixth and last child of pnlFire2. This gives six rows, matching
            ' pnlFire1.
            dataEntryControl = ClassLibrary.WinControls.MethodEntryControls.DataEntryControl.GetAttributeBox(pdsciMethodAttribute, My.Application.CurrentPELTALINDataInstance, ClassLibrary.WinControls.MethodEntryControls.MethodDataEntryLauncher.AttributeType.ProtocolMethodAttributeType, _PDInfoMethodBindingSource, My.Application.gbl_RegistrationUnitGUID(), Nothing)
            dataEntryControl.Dock = DockStyle.Top
            Me.pnlFire2.Controls.Add(dataEntryControl)
            dataEntryControl.BringToFront()

            ' pnlPhoto1 repeats one pattern five times: a photo link box followed by two attribute
            ' boxes. Photos 1 to 5 go here and photos 6 to 10 go in pnlPhoto2. The label text is
            ' fixed in code here, not taken from the attribute caption.
            Dim dataEntryControl2_NOGUID_YET As TextBoxLinkLabelAttributeControl = New TextBoxLinkLabelAttributeControl(_PDInfoMethodBindingSource, My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.MethodAttribute.FindByMethodAtt_GUID(New Guid("7C0A551B-F2A2-487B-888E-F4584557AA5F")).MethodAtt_FieldName, My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.MethodAttribute.FindByMethodAtt_GUID(New Guid("7C0A551B-F2A2-487B-888E-F4584557AA5F")).MethodAtt_Caption, New Guid("7C0A551B-F2A2-487B-888E-F4584557AA5F"), My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.MethodAttribute)
            ' The typed variable and the shared Control variable now refer to the same control.
            ' The steps below act on it through the shared variable, as for the other boxes.
            dataEntryControl = dataEntryControl2_NOGUID_YET
            dataEntryControl.Dock = DockStyle.Top
            ' pnlPhoto1 ends with fifteen children: five links, each followed by two boxes. Photo
            ' k's link is row 3k − 2. For example, Photo 1 is row 1, and Photo 5 is row 13 with
            ' its two boxes in rows 14 and 15.
            Me.pnlPhoto1.Controls.Add(dataEntryControl)
            ' This label text is the only thing on screen that tells the photo links apart, so
            ' each number must follow the order of the blocks.
            CType(dataEntryControl, TextBoxLinkLabelAttributeControl).Controls("lnklblPhotoID").Text = "Photo 1"
            ' Once in front, this link is docked first in pnlPhoto1 and so sits at the top, above
            ' its two boxes.
            dataEntryControl.BringToFront()

            ' The two boxes after each photo link are placed directly under that link, because
            ' each BringToFront keeps code order as display order. Moving a pair away from its
            ' link separates it on screen.
            pdsciMethodAttribute = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.MethodAttribute.FindByMethodAtt_GUID(New Guid("2A6683B2-06BA-495B-9B41-8D79406F5E86"))
            ' This is the first of the two boxes that follow the Photo 1 link. It takes row 2 of
            ' pnlPhoto1.
            dataEntryControl = ClassLibrary.WinControls.MethodEntryControls.DataEntryControl.GetAttributeBox(pdsciMethodAttribute, My.Application.CurrentPELTALINDataInstance, ClassLibrary.WinControls.MethodEntryControls.MethodDataEntryLauncher.AttributeType.ProtocolMethodAttributeType, _PDInfoMethodBindingSource, My.Application.gbl_RegistrationUnitGUID(), Nothing)
            dataEntryControl.Dock = DockStyle.Top
            Me.pnlPhoto1.Controls.Add(dataEntryControl)
            dataEntryControl.BringToFront()

            pdsciMethodAttribute = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.MethodAttribute.FindByMethodAtt_GUID(New Guid("fbf261c7-4b07-4611-8b6d-0df13f74caca"))
            ' This is the second box after Photo 1, in row 3.
            dataEntryControl = ClassLibrary.WinControls.MethodEntryControls.DataEntryControl.GetAttributeBox(pdsciMethodAttribute, My.Application.CurrentPELTALINDataInstance, ClassLibrary.WinControls.MethodEntryControls.MethodDataEntryLauncher.AttributeType.ProtocolMethodAttributeType, _PDInfoMethodBindingSource, My.Application.gbl_RegistrationUnitGUID(), Nothing)
            dataEntryControl.Dock = DockStyle.Top
            Me.pnlPhoto1.Controls.Add(dataEntryControl)
            dataEntryControl.BringToFront()

            ' The same GUID appears three times in this constructor call: twice to look up the row
            ' for its field name and caption, and once as an argument of its own. Both lookups
            ' return the same row. Replacing the attribute therefore means changing all three
            ' occurrences together. The whole MethodAttribute table is also passed as the last
            ' argument.
            Dim dataEntryControl3_NOGUID_YET As TextBoxLinkLabelAttributeControl = New TextBoxLinkLabelAttributeControl(_PDInfoMethodBindingSource, My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.MethodAttribute.FindByMethodAtt_GUID(New Guid("E5553427-F5A1-457C-9308-82E7CC7B751B")).MethodAtt_FieldName, My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.MethodAttribute.FindByMethodAtt_GUID(New Guid("E5553427-F5A1-457C-9308-82E7CC7B751B")).MethodAtt_Caption, New Guid("E5553427-F5A1-457C-9308-82E7CC7B751B"), My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.MethodAttribute)
            dataEntryControl = dataEntryControl3_NOGUID_YET
            dataEntryControl.Dock = DockStyle.Top
            Me.pnlPhoto1.Controls.Add(dataEntryControl)
            ' By the 3k − 2 rule, the Photo 2 link sits in row 4 of pnlPhoto1.
            CType(dataEntryControl, TextBoxLinkLabelAttributeControl).Controls("lnklblPhotoID").Text = "Photo 2"
            dataEntryControl.BringToFront()

            pdsciMethodAttribute = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.MethodAttribute.FindByMethodAtt_GUID(New Guid("76D501D4-F689-4029-BCE2-E8EC7761CDE8"))
            ' This box is row 5, the first under Photo 2.
            dataEntryControl = ClassLibrary.WinControls.MethodEntryControls.DataEntryControl.GetAttributeBox(pdsciMethodAttribute, My.Application.CurrentPELTALINDataInstance, ClassLibrary.WinControls.MethodEntryControls.MethodDataEntryLauncher.AttributeType.ProtocolMethodAttributeType, _PDInfoMethodBindingSource, My.Application.gbl_RegistrationUnitGUID(), Nothing)
            dataEntryControl.Dock = DockStyle.Top
            Me.pnlPhoto1.Controls.Add(dataEntryControl)
            dataEntryControl.BringToFront()

            pdsciMethodAttribute = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.MethodAttribute.FindByMethodAtt_GUID(New Guid("bf1f8808-cbe9-49ad-8aa4-b88b07c6b276"))
            ' This box is row 6, the second under Photo 2.
            dataEntryControl = ClassLibrary.WinControls.MethodEntryControls.DataEntryControl.GetAttributeBox(pdsciMethodAttribute, My.Application.CurrentPELTALINDataInstance, ClassLibrary.WinControls.MethodEntryControls.MethodDataEntryLauncher.AttributeType.ProtocolMethodAttributeType, _PDInfoMethodBindingSource, My.Application.gbl_RegistrationUnitGUID(), Nothing)
            dataEntryControl.Dock = DockStyle.Top
            Me.pnlPhoto1.Controls.Add(dataEntryControl)
            dataEntryControl.BringToFront()

            Dim dataEntryControlPhoto3_NOGUID_YET As TextBoxLinkLabelAttributeControl = New TextBoxLinkLabelAttributeControl(_PDInfoMethodBindingSource, My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.MethodAttribute.FindByMethodAtt_GUID(New Guid("CEB6855F-1E97-4116-A6B3-7972D7611413")).MethodAtt_FieldName, My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.MethodAttribute.FindByMethodAtt_GUID(New Guid("CEB6855F-1E97-4116-A6B3-7972D7611413")).MethodAtt_Caption, New Guid("CEB6855F-1E97-4116-A6B3-7972D7611413"), My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.MethodAttribute)
            dataEntryControl = dataEntryControlPhoto3_NOGUID_YET
            dataEntryControl.Dock = DockStyle.Top
            Me.pnlPhoto1.Controls.Add(dataEntryControl)
            ' The Photo 3 link sits in row 7 of pnlPhoto1.
            CType(dataEntryControl, TextBoxLinkLabelAttributeControl).Controls("lnklblPhotoID").Text = "Photo 3"
            dataEntryControl.BringToFront()

            pdsciMethodAttribute = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.MethodAttribute.FindByMethodAtt_GUID(New Guid("C4F5F19F-1C34-459C-929A-962CEDE6BF35"))
            ' This box is row 8, under Photo 3.
            dataEntryControl = ClassLibrary.WinControls.MethodEntryControls.DataEntryControl.GetAttributeBox(pdsciMethodAttribute, My.Application.CurrentPELTALINDataInstance, ClassLibrary.WinControls.MethodEntryControls.MethodDataEntryLauncher.AttributeType.ProtocolMethodAttributeType, _PDInfoMethodBindingSource, My.Application.gbl_RegistrationUnitGUID(), Nothing)
            dataEntryControl.Dock = DockStyle.Top
            Me.pnlPhoto1.Controls.Add(dataEntryControl)
            dataEntryControl.BringToFront()

            pdsciMethodAttribute = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.MethodAttribute.FindByMethodAtt_GUID(New Guid("12f154dc-4099-454c-986e-cdcbf9372ef2"))
            ' This box is row 9, the second under Photo 3.
            dataEntryControl = ClassLibrary.WinControls.MethodEntryControls.DataEntryControl.GetAttributeBox(pdsciMethodAttribute, My.Application.CurrentPELTALINDataInstance, ClassLibrary.WinControls.MethodEntryControls.MethodDataEntryLauncher.AttributeType.ProtocolMethodAttributeType, _PDInfoMethodBindingSource, My.Application.gbl_RegistrationUnitGUID(), Nothing)
            dataEntryControl.Dock = DockStyle.Top
            Me.pnlPhoto1.Controls.Add(dataEntryControl)
            dataEntryControl.BringToFront()

            Dim dataEntryControl4_NOGUID_YET As TextBoxLinkLabelAttributeControl = New TextBoxLinkLabelAttributeControl(_PDInfoMethodBindingSource, My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.MethodAttribute.FindByMethodAtt_GUID(New Guid("BAF6541E-8F0F-4CAB-9FF2-A161BAC54663")).MethodAtt_FieldName, My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.MethodAttribute.FindByMethodAtt_GUID(New Guid("BAF6541E-8F0F-4CAB-9FF2-A161BAC54663")).MethodAtt_Caption, New Guid("BAF6541E-8F0F-4CAB-9FF2-A161BAC54663"), My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.MethodAttribute)
            dataEntryControl = dataEntryControl4_NOGUID_YET
            dataEntryControl.Dock = DockStyle.Top
            Me.pnlPhoto1.Controls.Add(dataEntryControl)
            ' The Photo 4 link sits in row 10 of pnlPhoto1.
            CType(dataEntryControl, TextBoxLinkLabelAttributeControl).Controls("lnklblPhotoID").Text = "Photo 4"
            dataEntryControl.BringToFront()

            pdsciMethodAttribute = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.MethodAttribute.FindByMethodAtt_GUID(New Guid("85E3F546-C487-48C2-83BB-C20C71C5B50B"))
            ' This box is row 11, under Photo 4.
            dataEntryControl = ClassLibrary.WinControls.MethodEntryControls.DataEntryControl.GetAttributeBox(pdsciMethodAttribute, My.Application.CurrentPELTALINDataInstance, ClassLibrary.WinControls.MethodEntryControls.MethodDataEntryLauncher.AttributeType.ProtocolMethodAttributeType, _PDInfoMethodBindingSource, My.Application.gbl_RegistrationUnitGUID(), Nothing)
            dataEntryControl.Dock = DockStyle.Top
            Me.pnlPhoto1.Controls.Add(dataEntryControl)
            dataEntryControl.BringToFront()

            pdsciMethodAttribute = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.MethodAttribute.FindByMethodAtt_GUID(New Guid("ae4997b4-cc19-48d3-ac50-58663129ed3e"))
            ' This box is row 12, the second under Photo 4.
            dataEntryControl = ClassLibrary.WinControls.MethodEntryControls.DataEntryControl.GetAttributeBox(pdsciMethodAttribute, My.Application.CurrentPELTALINDataInstance, ClassLibrary.WinControls.MethodEntryControls.MethodDataEntryLauncher.AttributeType.ProtocolMethodAttributeType, _PDInfoMethodBindingSource, My.Application.gbl_RegistrationUnitGUID(), Nothing)
            dataEntryControl.Dock = DockStyle.Top
            Me.pnlPhoto1.Controls.Add(dataEntryControl)
            dataEntryControl.BringToFront()

            Dim dataEntryControl5_NOGUID_YET As TextBoxLinkLabelAttributeControl = New TextBoxLinkLabelAttributeControl(_PDInfoMethodBindingSource, My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.MethodAttribute.FindByMethodAtt_GUID(New Guid("6F73666B-0E8B-43E9-B68B-A84E4C97EF11")).MethodAtt_FieldName, My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.MethodAttribute.FindByMethodAtt_GUID(New Guid("6F73666B-0E8B-43E9-B68B-A84E4C97EF11")).MethodAtt_Caption, New Guid("6F73666B-0E8B-43E9-B68B-A84E4C97EF11"), My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.MethodAttribute)
            dataEntryControl = dataEntryControl5_NOGUID_YET
            dataEntryControl.Dock = DockStyle.Top
            Me.pnlPhoto1.Controls.Add(dataEntryControl)
            ' The Photo 5 link sits in row 13, the last link in pnlPhoto1.
            CType(dataEntryControl, TextBoxLinkLabelAttributeControl).Controls("lnklblPhotoID").Text = "Photo 5"
            dataEntryControl.BringToFront()

            pdsciMethodAttribute = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.MethodAttribute.FindByMethodAtt_GUID(New Guid("948563BF-7F5D-44C4-AA74-728EA87ACE6E"))
            ' This box is row 14, under Photo 5.
            dataEntryControl = ClassLibrary.WinControls.MethodEntryControls.DataEntryControl.GetAttributeBox(pdsciMethodAttribute, My.Application.CurrentPELTALINDataInstance, ClassLibrary.WinControls.MethodEntryControls.MethodDataEntryLauncher.AttributeType.ProtocolMethodAttributeType, _PDInfoMethodBindingSource, My.Application.gbl_RegistrationUnitGUID(), Nothing)
            dataEntryControl.Dock = DockStyle.Top
            Me.pnlPhoto1.Controls.Add(dataEntryControl)
            dataEntryControl.BringToFront()

            pdsciMethodAttribute = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.MethodAttribute.FindByMethodAtt_GUID(New Guid("0018823d-f363-4e4b-8a6f-23ca266397c0"))
            ' This box is row 15, the last child of pnlPhoto1.
            dataEntryControl = ClassLibrary.WinControls.MethodEntryControls.DataEntryControl.GetAttributeBox(pdsciMethodAttribute, My.Application.CurrentPELTALINDataInstance, ClassLibrary.WinControls.MethodEntryControls.MethodDataEntryLauncher.AttributeType.ProtocolMethodAttributeType, _PDInfoMethodBindingSource, My.Application.gbl_RegistrationUnitGUID(), Nothing)
            dataEntryControl.Dock = DockStyle.Top
            Me.pnlPhoto1.Controls.Add(dataEntryControl)
            dataEntryControl.BringToFront()

            ' pnlPhoto2 starts here with photo 6 and repeats the same link-then-two-boxes pattern
            ' through photo 10.
            Dim dataEntryControl6_NOGUID_YET As TextBoxLinkLabelAttributeControl = New TextBoxLinkLabelAttributeControl(_PDInfoMethodBindingSource, My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.MethodAttribute.FindByMethodAtt_GUID(New Guid("F3B548C8-00A3-4A30-9C20-E69876C27421")).MethodAtt_FieldName, My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.MethodAttribute.FindByMethodAtt_GUID(New Guid("F3B548C8-00A3-4A30-9C20-E69876C27421")).MethodAtt_Caption, New Guid("F3B548C8-00A3-4A30-9C20-E69876C27421"), My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.MethodAttribute)
            ' The same three-GUID pattern applies here as for the other photo links.
            dataEntryControl = dataEntryControl6_NOGUID_YET
            dataEntryControl.Dock = DockStyle.Top
            ' In pnlPhoto2 the row formula uses k − 5 in place of k. Photo 6 is row 1 and Photo 10
            ' is row 13.
            Me.pnlPhoto2.Controls.Add(dataEntryControl)
            ' The label shows "Photo 6", which continues the numbering from pnlPhoto1 rather than
            ' restarting at 1.
            CType(dataEntryControl, TextBoxLinkLabelAttributeControl).Controls("lnklblPhotoID").Text = "Photo 6"
            dataEntryControl.BringToFront()

            pdsciMethodAttribute = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.MethodAttribute.FindByMethodAtt_GUID(New Guid("12FD2021-A302-4067-B99E-2C2B2BB641E3"))
            ' This box is row 2 of pnlPhoto2, under Photo 6.
            dataEntryControl = ClassLibrary.WinControls.MethodEntryControls.DataEntryControl.GetAttributeBox(pdsciMethodAttribute, My.Application.CurrentPELTALINDataInstance, ClassLibrary.WinControls.MethodEntryControls.MethodDataEntryLauncher.AttributeType.ProtocolMethodAttributeType, _PDInfoMethodBindingSource, My.Application.gbl_RegistrationUnitGUID(), Nothing)
            dataEntryControl.Dock = DockStyle.Top
            Me.pnlPhoto2.Controls.Add(dataEntryControl)
            dataEntryControl.BringToFront()

            pdsciMethodAttribute = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.MethodAttribute.FindByMethodAtt_GUID(New Guid("6cb1ed12-cd8c-4399-b43b-7dc3682ef9f0"))
            ' This box is row 3, the second under Photo 6.
            dataEntryControl = ClassLibrary.WinControls.MethodEntryControls.DataEntryControl.GetAttributeBox(pdsciMethodAttribute, My.Application.CurrentPELTALINDataInstance, ClassLibrary.WinControls.MethodEntryControls.MethodDataEntryLauncher.AttributeType.ProtocolMethodAttributeType, _PDInfoMethodBindingSource, My.Application.gbl_RegistrationUnitGUID(), Nothing)
            dataEntryControl.Dock = DockStyle.Top
            Me.pnlPhoto2.Controls.Add(dataEntryControl)
            dataEntryControl.BringToFront()

            Dim dataEntryControl7_NOGUID_YET As TextBoxLinkLabelAttributeControl = New TextBoxLinkLabelAttributeControl(_PDInfoMethodBindingSource, My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.MethodAttribute.FindByMethodAtt_GUID(New Guid("B9CCA47E-C9B0-45C1-8FCD-69A9D1051E80")).MethodAtt_FieldName, My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.MethodAttribute.FindByMethodAtt_GUID(New Guid("B9CCA47E-C9B0-45C1-8FCD-69A9D1051E80")).MethodAtt_Caption, New Guid("B9CCA47E-C9B0-45C1-8FCD-69A9D1051E80"), My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.MethodAttribute)
            dataEntryControl = dataEntryControl7_NOGUID_YET
            dataEntryControl.Dock = DockStyle.Top
            Me.pnlPhoto2.Controls.Add(dataEntryControl)
            ' The Photo 7 link sits in row 4 of pnlPhoto2.
            CType(dataEntryControl, TextBoxLinkLabelAttributeControl).Controls("lnklblPhotoID").Text = "Photo 7"
            dataEntryControl.BringToFront()

            pdsciMethodAttribute = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.MethodAttribute.FindByMethodAtt_GUID(New Guid("8060C923-04CD-4F1D-842E-500D60CB9747"))
            ' This box is row 5, under Photo 7.
            dataEntryControl = ClassLibrary.WinControls.MethodEntryControls.DataEntryControl.GetAttributeBox(pdsciMethodAttribute, My.Application.CurrentPELTALINDataInstance, ClassLibrary.WinControls.MethodEntryControls.MethodDataEntryLauncher.AttributeType.ProtocolMethodAttributeType, _PDInfoMethodBindingSource, My.Application.gbl_RegistrationUnitGUID(), Nothing)
            dataEntryControl.Dock = DockStyle.Top
            Me.pnlPhoto2.Controls.Add(dataEntryControl)
            dataEntryControl.BringToFront()

            pdsciMethodAttribute = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.MethodAttribute.FindByMethodAtt_GUID(New Guid("099c524c-47e8-4026-b985-1fd1f5fd7d6b"))
            ' This box is row 6, the second under Photo 7.
            dataEntryControl = ClassLibrary.WinControls.MethodEntryControls.DataEntryControl.GetAttributeBox(pdsciMethodAttribute, My.Application.CurrentPELTALINDataInstance, ClassLibrary.WinControls.MethodEntryControls.MethodDataEntryLauncher.AttributeType.ProtocolMethodAttributeType, _PDInfoMethodBindingSource, My.Application.gbl_RegistrationUnitGUID(), Nothing)
            dataEntryControl.Dock = DockStyle.Top
            Me.pnlPhoto2.Controls.Add(dataEntryControl)
            dataEntryControl.BringToFront()

            Dim dataEntryControl8_NOGUID_YET As TextBoxLinkLabelAttributeControl = New TextBoxLinkLabelAttributeControl(_PDInfoMethodBindingSource, My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.MethodAttribute.FindByMethodAtt_GUID(New Guid("2C60F876-7D7F-4FBF-BC8D-4FA72F0790B8")).MethodAtt_FieldName, My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.MethodAttribute.FindByMethodAtt_GUID(New Guid("2C60F876-7D7F-4FBF-BC8D-4FA72F0790B8")).MethodAtt_Caption, New Guid("2C60F876-7D7F-4FBF-BC8D-4FA72F0790B8"), My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.MethodAttribute)
            dataEntryControl = dataEntryControl8_NOGUID_YET
            dataEntryControl.Dock = DockStyle.Top
            Me.pnlPhoto2.Controls.Add(dataEntryControl)
            ' The Photo 8 link sits in row 7 of pnlPhoto2.
            CType(dataEntryControl, TextBoxLinkLabelAttributeControl).Controls("lnklblPhotoID").Text = "Photo 8"
            dataEntryControl.BringToFront()


            pdsciMethodAttribute = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.MethodAttribute.FindByMethodAtt_GUID(New Guid("DDBA1F08-5153-4F00-9C74-0993657E4F8D"))
            ' This box is row 8, under Photo 8.
            dataEntryControl = ClassLibrary.WinControls.MethodEntryControls.DataEntryControl.GetAttributeBox(pdsciMethodAttribute, My.Application.CurrentPELTALINDataInstance, ClassLibrary.WinControls.MethodEntryControls.MethodDataEntryLauncher.AttributeType.ProtocolMethodAttributeType, _PDInfoMethodBindingSource, My.Application.gbl_RegistrationUnitGUID(), Nothing)
            dataEntryControl.Dock = DockStyle.Top
            Me.pnlPhoto2.Controls.Add(dataEntryControl)
            dataEntryControl.BringToFront()

            pdsciMethodAttribute = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.MethodAttribute.FindByMethodAtt_GUID(New Guid("708d1197-3424-4dac-950a-83404907a4a0"))
            ' This box is row 9, the second under Photo 8.
            dataEntryControl = ClassLibrary.WinControls.MethodEntryControls.DataEntryControl.GetAttributeBox(pdsciMethodAttribute, My.Application.CurrentPELTALINDataInstance, ClassLibrary.WinControls.MethodEntryControls.MethodDataEntryLauncher.AttributeType.ProtocolMethodAttributeType, _PDInfoMethodBindingSource, My.Application.gbl_RegistrationUnitGUID(), Nothing)
            dataEntryControl.Dock = DockStyle.Top
            Me.pnlPhoto2.Controls.Add(dataEntryControl)
            dataEntryControl.BringToFront()

            Dim dataEntryControl9_NOGUID_YET As TextBoxLinkLabelAttributeControl = New TextBoxLinkLabelAttributeControl(_PDInfoMethodBindingSource, My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.MethodAttribute.FindByMethodAtt_GUID(New Guid("8E6B6983-4663-4474-AFA7-9C43DB86C777")).MethodAtt_FieldName, My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.MethodAttribute.FindByMethodAtt_GUID(New Guid("8E6B6983-4663-4474-AFA7-9C43DB86C777")).MethodAtt_Caption, New Guid("8E6B6983-4663-4474-AFA7-9C43DB86C777"), My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.MethodAttribute)
            dataEntryControl = dataEntryControl9_NOGUID_YET
            dataEntryControl.Dock = DockStyle.Top
            Me.pnlPhoto2.Controls.Add(dataEntryControl)
            ' The Photo 9 link sits in row 10 of pnlPhoto2.
            CType(dataEntryControl, TextBoxLinkLabelAttributeControl).Controls("lnklblPhotoID").Text = "Photo 9"
            dataEntryControl.BringToFront()

            pdsciMethodAttribute = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.MethodAttribute.FindByMethodAtt_GUID(New Guid("5B066F5D-91A1-4029-B740-7167B5E4914E"))
            ' This box is row 11, under Photo 9.
            dataEntryControl = ClassLibrary.WinControls.MethodEntryControls.DataEntryControl.GetAttributeBox(pdsciMethodAttribute, My.Application.CurrentPELTALINDataInstance, ClassLibrary.WinControls.MethodEntryControls.MethodDataEntryLauncher.AttributeType.ProtocolMethodAttributeType, _PDInfoMethodBindingSource, My.Application.gbl_RegistrationUnitGUID(), Nothing)
            dataEntryControl.Dock = DockStyle.Top
            Me.pnlPhoto2.Controls.Add(dataEntryControl)
            dataEntryControl.BringToFront()

            pdsciMethodAttribute = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.MethodAttribute.FindByMethodAtt_GUID(New Guid("2b800ddd-2618-40f3-a82b-36b59ce7a16a"))
            ' This box is row 12, the second under Photo 9.
            dataEntryControl = ClassLibrary.WinControls.MethodEntryControls.DataEntryControl.GetAttributeBox(pdsciMethodAttribute, My.Application.CurrentPELTALINDataInstance, ClassLibrary.WinControls.MethodEntryControls.MethodDataEntryLauncher.AttributeType.ProtocolMethodAttributeType, _PDInfoMethodBindingSource, My.Application.gbl_RegistrationUnitGUID(), Nothing)
            dataEntryControl.Dock = DockStyle.Top
            Me.pnlPhoto2.Controls.Add(dataEntryControl)
            dataEntryControl.BringToFront()

            Dim dataEntryControl10_NOGUID_YET As TextBoxLinkLabelAttributeControl = New TextBoxLinkLabelAttributeControl(_PDInfoMethodBindingSource, My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.MethodAttribute.FindByMethodAtt_GUID(New Guid("116D81E0-36A0-4885-B5E2-BCA015352554")).MethodAtt_FieldName, My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.MethodAttribute.FindByMethodAtt_GUID(New Guid("116D81E0-36A0-4885-B5E2-BCA015352554")).MethodAtt_Caption, New Guid("116D81E0-36A0-4885-B5E2-BCA015352554"), My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.MethodAttribute)
            dataEntryControl = dataEntryControl10_NOGUID_YET
            dataEntryControl.Dock = DockStyle.Top
            Me.pnlPhoto2.Controls.Add(dataEntryControl)
            ' The Photo 10 link sits in row 13, the last link in this method.
            CType(dataEntryControl, TextBoxLinkLabelAttributeControl).Controls("lnklblPhotoID").Text = "Photo 10"
            dataEntryControl.BringToFront()


            pdsciMethodAttribute = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.MethodAttribute.FindByMethodAtt_GUID(New Guid("F20EE0DB-1DBB-414F-8441-A11CCA7297ED"))
            ' This box is row 14, under Photo 10.
            dataEntryControl = ClassLibrary.WinControls.MethodEntryControls.DataEntryControl.GetAttributeBox(pdsciMethodAttribute, My.Application.CurrentPELTALINDataInstance, ClassLibrary.WinControls.MethodEntryControls.MethodDataEntryLauncher.AttributeType.ProtocolMethodAttributeType, _PDInfoMethodBindingSource, My.Application.gbl_RegistrationUnitGUID(), Nothing)
            dataEntryControl.Dock = DockStyle.Top
            Me.pnlPhoto2.Controls.Add(dataEntryControl)
            dataEntryControl.BringToFront()

            pdsciMethodAttribute = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.MethodAttribute.FindByMethodAtt_GUID(New Guid("36399b36-5f86-4c43-88d1-0a72441a6772"))
            ' This box is row 15, the last child of pnlPhoto2. That makes fifteen, as in
            ' pnlPhoto1.
            dataEntryControl = ClassLibrary.WinControls.MethodEntryControls.DataEntryControl.GetAttributeBox(pdsciMethodAttribute, My.Application.CurrentPELTALINDataInstance, ClassLibrary.WinControls.MethodEntryControls.MethodDataEntryLauncher.AttributeType.ProtocolMethodAttributeType, _PDInfoMethodBindingSource, My.Application.gbl_RegistrationUnitGUID(), Nothing)
            dataEntryControl.Dock = DockStyle.Top
            Me.pnlPhoto2.Controls.Add(dataEntryControl)
            dataEntryControl.BringToFront()

            ' pnlUVar1 takes two boxes and pnlUVar2 takes one.
            pdsciMethodAttribute = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.MethodAttribute.FindByMethodAtt_GUID(New Guid("FE896079-FD7F-42A7-BAF4-10E68B74F29F"))
            ' This is the first of the two pnlUVar1 boxes, placed at its top.
            dataEntryControl = ClassLibrary.WinControls.MethodEntryControls.DataEntryControl.GetAttributeBox(pdsciMethodAttribute, My.Application.CurrentPELTALINDataInstance, ClassLibrary.WinControls.MethodEntryControls.MethodDataEntryLauncher.AttributeType.ProtocolMethodAttributeType, _PDInfoMethodBindingSource, My.Application.gbl_RegistrationUnitGUID(), Nothing)
            dataEntryControl.Dock = DockStyle.Top
            Me.pnlUVar1.Controls.Add(dataEntryControl)
            dataEntryControl.BringToFront()

            pdsciMethodAttribute = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.MethodAttribute.FindByMethodAtt_GUID(New Guid("B0006946-ACAD-458E-B47B-8811F29F771F"))
            dataEntryControl = ClassLibrary.WinControls.MethodEntryControls.DataEntryControl.GetAttributeBox(pdsciMethodAttribute, My.Application.CurrentPELTALINDataInstance, ClassLibrary.WinControls.MethodEntryControls.MethodDataEntryLauncher.AttributeType.ProtocolMethodAttributeType, _PDInfoMethodBindingSource, My.Application.gbl_RegistrationUnitGUID(), Nothing)
            dataEntryControl.Dock = DockStyle.Top
            ' This is the second and last box of pnlUVar1.
            Me.pnlUVar1.Controls.Add(dataEntryControl)
            dataEntryControl.BringToFront()

            pdsciMethodAttribute = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.MethodAttribute.FindByMethodAtt_GUID(New Guid("7F21944E-AE3D-45FB-90DF-12082D691764"))
            dataEntryControl = ClassLibrary.WinControls.MethodEntryControls.DataEntryControl.GetAttributeBox(pdsciMethodAttribute, My.Application.CurrentPELTALINDataInstance, ClassLibrary.WinControls.MethodEntryControls.MethodDataEntryLauncher.AttributeType.ProtocolMethodAttributeType, _PDInfoMethodBindingSource, My.Application.gbl_RegistrationUnitGUID(), Nothing)
            dataEntryControl.Dock = DockStyle.Top
            ' This is the only box pnlUVar2 receives, so it is one row shorter than pnlUVar1.
            Me.pnlUVar2.Controls.Add(dataEntryControl)
            dataEntryControl.BringToFront()

            ' The comments are entered in a RichTextBoxAttributeControl built directly, with the
            ' field name and caption read from the method attribute row. A GUID that is not found
            ' gives Nothing and throws, ending the load. The value goes through the method binding
            ' source like the other method attributes.
            Dim dataEntryControlUNKGUID As RichTextBoxAttributeControl = New RichTextBoxAttributeControl(_PDInfoMethodBindingSource, My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.MethodAttribute.FindByMethodAtt_GUID(New Guid("8DA24F6A-D028-4067-A156-EE71B7684BD1")).MethodAtt_FieldName, My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.MethodAttribute.FindByMethodAtt_GUID(New Guid("8DA24F6A-D028-4067-A156-EE71B7684BD1")).MethodAtt_Caption, New Guid("8DA24F6A-D028-4067-A156-EE71B7684BD1"), My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.MethodAttribute)
            ' As with the photo links, this box is handled through the shared Control variable for
            ' the Dock, Add and BringToFront steps.
            dataEntryControl = dataEntryControlUNKGUID
            ' Fill takes whatever space pnlComments has left after its other docked children. This
            ' is the only box this method adds to pnlComments, so it gets the whole panel, unlike
            ' the Top-docked boxes everywhere else.
            dataEntryControl.Dock = DockStyle.Fill
            ' The comments box is added after all other boxes. It is the last box built before the
            ' data tables are registered.
            Me.pnlComments.Controls.Add(dataEntryControl)
            ' With Fill, z-order decides what space is left. Bringing this box to the front makes
            ' it docked last in pnlComments, so any other docked children there take their edges
            ' first and the comments box fills the rest.
            dataEntryControl.BringToFront()
            ' The comments box fills pnlComments, so its caption label is hidden.
            ' lblAttributeCaption is looked up by name, and a missing child gives Nothing here and
            ' throws, the same as the photo link label.
            dataEntryControl.Controls("lblAttributeCaption").Visible = False

            'End of new Building Block protocol entry implementation

            MyBase.AddDataTable(_PDInfoTableAdapter.MethodAttributeDataTable)
            ' The sample table is registered after the method table. These are the same two table
            ' objects used as the binding sources' DataSource, so the base class receives exactly
            ' what the boxes are bound to.
            MyBase.AddDataTable(_PDInfoTableAdapter.SampleAttributeDataTable)

            ' ShowErrors runs last, after both tables are registered. It is never reached if the
            ' load failed earlier.
            ShowErrors()
        Catch ex As Exception
            ' The exception is logged and not rethrown. Load returns normally, and the control is
            ' shown with whatever boxes were added before the failure.
            PELTALIN.ErrorModule.ExceptionHandling.LogExceptionInFormLoad(ex, False)
        End Try
    End Sub
End Class
End Namespace
