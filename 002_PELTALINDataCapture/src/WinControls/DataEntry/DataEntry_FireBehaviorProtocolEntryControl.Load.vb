Namespace WinControls.DataEntry
Partial Class DataEntry_FireBehaviorProtocolEntryControl
    Inherits PELTALIN.ClassLibrary.WinControls.AbstractBuilderControl

    ''' <summary>
    ''' Builds the whole entry layout when the control loads. It finds the protocol and method rows,
    ''' creates the adapter and two binding sources, adds one attribute control per field, builds
    ''' the comments box, then registers the tables and shows errors. All of it runs inside one Try,
    ''' so the first exception stops every step after it.
    ''' </summary>
    Private Sub DataEntry_SingleMethodEntryControl_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Setup has no rollback. Each box is attached to its panel as soon as it is built, so when
        ' a later step throws, the earlier boxes stay on screen and stay bound. For example, if
        ' GetAttributeBox returned Nothing for ControlFor_FP_Point__Com_sev, pnlFireBehave2 would
        ' keep only ControlFor_FP_Point__Fireline_int. pnlUvar1, pnlUvar2 and gbxComments would
        ' stay empty, and neither AddDataTable call nor ShowErrors would run.
        Try
            ' The fixed GUIDs pick the protocol and method rows out of the protocol dataset. A
            ' typed FindBy lookup returns Nothing when no row has that key; it does not throw.
            _ProtocolRow = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.Protocol.FindByProtocol_GUID(New System.Guid("4541C22C-0BEC-4A67-BE98-AF88632FD857"))
            ' Of the two rows looked up here, only this method row is passed on, as the second
            ' argument of GetDataTableTableAdapter in the next statement. Nothing between the
            ' lookup and that call tests it for Nothing, so an unknown method GUID reaches the
            ' factory unchanged.
            _FBInfoMethodRow = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.Method.FindByMethod_GUID(New System.Guid("861B7EB0-AA45-41D7-B861-FFB4AB1472F5"))
            ' The adapter is built from the method row and _SampleEventRow. _SampleEventRow is
            ' read here, so it has to be assigned before Load fires.
            _FBInfoTableAdapter = My.Application.CurrentPELTALINDataInstance.DataTableFactory.GetDataTableTableAdapter(My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance, _FBInfoMethodRow, _SampleEventRow, My.Application.CurrentPELTALINDataInstance)
            ' The BeginCollection handler is attached as soon as the adapter exists, before any
            ' binding or field control touches it.
            AddHandler _FBInfoTableAdapter.BeginCollection, AddressOf _DataTableTableAdapter_BeginCollection

            ' There are two binding sources over the same adapter: one for the sample attribute
            ' table and one for the method attribute table. Every field below binds to exactly one
            ' of them.
            _FBInfoSampleBindingSource = New BindingSource()
            ' BindingComplete is hooked before DataSource is set and before any field control
            ' binds to this source. That way the handler is already attached for every binding
            ' made below. The method source further down follows the same order.
            AddHandler _FBInfoSampleBindingSource.BindingComplete, AddressOf BindingSource_BindingComplete
            ' A DataTable is a list source, so the BindingSource walks the table's default view.
            ' Position and Current therefore refer to rows of SampleAttributeDataTable in that
            ' view's order, and every sample box built later follows that one current row.
            _FBInfoSampleBindingSource.DataSource = _FBInfoTableAdapter.SampleAttributeDataTable
            ' An empty DataMember binds to the table itself rather than to a child list.
            _FBInfoSampleBindingSource.DataMember = ""

            ' A second BindingSource, rather than reusing the first, gives the method fields their
            ' own currency. Moving the method source to another row leaves the sample source's
            ' Position where it was, and moving the sample source leaves the method source alone.
            _FBInfoMethodBindingSource = New BindingSource()
            ' Both sources use the same handler method, so any change inside
            ' BindingSource_BindingComplete affects sample fields and method fields alike.
            ' Attaching it a second time to the same source would make it run twice for each event
            ' from that source.
            AddHandler _FBInfoMethodBindingSource.BindingComplete, AddressOf BindingSource_BindingComplete
            ' Both DataSource assignments read tables from the one _FBInfoTableAdapter object. If
            ' _FBInfoTableAdapter were later assigned a new adapter without rebinding, these two
            ' sources would keep pointing at the old adapter's tables.
            _FBInfoMethodBindingSource.DataSource = _FBInfoTableAdapter.MethodAttributeDataTable
            ' As with the sample source, the empty string binds the method fields to the whole
            ' method attribute table. The navigator assigned next moves through that same list, so
            ' its position and the method boxes stay in step.
            _FBInfoMethodBindingSource.DataMember = ""

            ' Only the method attribute rows get a navigator. The sample binding source has no
            ' navigator on this control.
            bindNavFBInfoMethAttr.BindingSource = _FBInfoMethodBindingSource


            ' If the adapter returned any sample attribute rows, the toggle starts checked. With
            ' zero rows it keeps whatever state the designer gave it. This runs before any field
            ' control is built.
            If _FBInfoTableAdapter.SampleAttributeDataTable.Rows.Count > 0 Then
                ' The test looks only at the row count, so 1 row and 40 rows give the same result.
                ' Nothing in this method ever sets Checked back to False, so a True set in the
                ' designer also survives an empty table.
                btnBeginCollection.Checked = True
            End If



            ' Every field below uses Dock Top followed by BringToFront. WinForms docks children in
            ' reverse z-order, and Controls.Add puts a new child at the back. BringToFront moves
            ' the child to the front, so it docks after its siblings and sits below them. The
            ' result is that fields in each panel appear top to bottom in code order. Dropping a
            ' BringToFront call moves that field to the top of its panel instead.
            Dim ControlSampleForTimberSpecies As System.Windows.Forms.Control = Nothing

            ' Each sample field uses three matched pieces: a SampleAttribute lookup,
            ' AttributeType.SampleAttribute and _FBInfoSampleBindingSource. Keep all three matched
            ' when adding a field. If GetAttributeBox returns Nothing, the Dock assignment on the
            ' next line throws and the Catch ends the setup, leaving the later fields unbuilt.
            ControlSampleForTimberSpecies = PELTALIN.ClassLibrary.WinControls.MethodEntryControls.DataEntryControl.GetAttributeBox(My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.SampleAttribute.FindBySampleAtt_GUID(New System.Guid("DF698158-F8EE-43C7-86DB-CF414CBD77F8")), My.Application.CurrentPELTALINDataInstance, PELTALIN.ClassLibrary.WinControls.MethodEntryControls.MethodDataEntryLauncher.AttributeType.SampleAttribute, _FBInfoSampleBindingSource, My.Application.gbl_RegistrationUnitGUID, Nothing)
            ' Dock is set before the box is given a parent. Top docking stretches the box across
            ' the full width of the panel, keeps the box's own height, and stacks it against the
            ' boxes docked before it.
            ControlSampleForTimberSpecies.Dock = System.Windows.Forms.DockStyle.Top
            ' Once added, the box is a child of pnlSampAttr. Disposing the panel, or this control,
            ' disposes the box along with it.
            Me.pnlSampAttr.Controls.Add(ControlSampleForTimberSpecies)
            ' Ignoring any children placed by the designer, the species box sits at index 0 of
            ' pnlSampAttr.Controls right after this call. Each of the next two BringToFront calls
            ' on other boxes pushes it one index higher.
            ControlSampleForTimberSpecies.BringToFront()

            ' Every box gets its own local variable, and the Dock, Add and BringToFront lines that
            ' follow must name that same local. If a copied block still names the previous box in
            ' those lines, the new box is never placed in any panel.
            Dim ControlSampleForDBH As System.Windows.Forms.Control = Nothing
            ' Compared with the species call above, only the SampleAttribute GUID changes. The
            ' binding source, attribute type, registration unit GUID and trailing Nothing are
            ' passed the same way to all six sample boxes.
            ControlSampleForDBH = PELTALIN.ClassLibrary.WinControls.MethodEntryControls.DataEntryControl.GetAttributeBox(My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.SampleAttribute.FindBySampleAtt_GUID(New System.Guid("c3636a9a-87a7-4f7d-9911-596b81648a65")), My.Application.CurrentPELTALINDataInstance, PELTALIN.ClassLibrary.WinControls.MethodEntryControls.MethodDataEntryLauncher.AttributeType.SampleAttribute, _FBInfoSampleBindingSource, My.Application.gbl_RegistrationUnitGUID, Nothing)
            ControlSampleForDBH.Dock = System.Windows.Forms.DockStyle.Top
            ' The DBH box joins the same panel as the species box, so both are placed by
            ' pnlSampAttr's single docking pass.
            Me.pnlSampAttr.Controls.Add(ControlSampleForDBH)
            ' With no designer children present, pnlSampAttr's children now read [DBH, species]
            ' from index 0 up.
            ControlSampleForDBH.BringToFront()

            Dim ControlSampleForHt As System.Windows.Forms.Control = Nothing
            ' If GetAttributeBox returned Nothing here, the next line would throw before anything
            ' was added for Ht. pnlSampAttr would then show only the species and DBH boxes, and
            ' pnlSampAttr1 and every method panel would stay empty.
            ControlSampleForHt = PELTALIN.ClassLibrary.WinControls.MethodEntryControls.DataEntryControl.GetAttributeBox(My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.SampleAttribute.FindBySampleAtt_GUID(New System.Guid("110fb112-79a8-4713-8cd2-64f7aa413964")), My.Application.CurrentPELTALINDataInstance, PELTALIN.ClassLibrary.WinControls.MethodEntryControls.MethodDataEntryLauncher.AttributeType.SampleAttribute, _FBInfoSampleBindingSource, My.Application.gbl_RegistrationUnitGUID, Nothing)
            ControlSampleForHt.Dock = System.Windows.Forms.DockStyle.Top
            Me.pnlSampAttr.Controls.Add(ControlSampleForHt)
            ' The pnlSampAttr trace is now complete: its children read [Ht, DBH, species] from
            ' index 0. Docking walks from the highest index down, so species is placed first
            ' against the top edge, DBH goes under it, and Ht comes last, lowest in the panel.
            ControlSampleForHt.BringToFront()


            '**************Start SampleAttribute Details Panel***********

            '*************10hr Time Lag*******
            Dim ControlSampleFor10hrTimeLag As System.Windows.Forms.Control = Nothing
            ' The time-lag fields go into pnlSampAttr1, a separate panel from the three fields
            ' above. They still bind to the same sample binding source, so they edit the same
            ' sample attribute rows. They stack as 10hr, 1000hr, 1hr because that is the order
            ' they are added in.
            ControlSampleFor10hrTimeLag = PELTALIN.ClassLibrary.WinControls.MethodEntryControls.DataEntryControl.GetAttributeBox(My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.SampleAttribute.FindBySampleAtt_GUID(New System.Guid("9b85003b-7f00-4b70-91b4-41afaa5996c1")), My.Application.CurrentPELTALINDataInstance, PELTALIN.ClassLibrary.WinControls.MethodEntryControls.MethodDataEntryLauncher.AttributeType.SampleAttribute, _FBInfoSampleBindingSource, My.Application.gbl_RegistrationUnitGUID, Nothing)
            ' Switching to pnlSampAttr1 restarts the stacking. This is that panel's first child,
            ' so it goes to the top there no matter how many boxes pnlSampAttr already holds.
            ControlSampleFor10hrTimeLag.Dock = System.Windows.Forms.DockStyle.Top
            ' pnlSampAttr1 is a different panel, but the box is still driven by
            ' _FBInfoSampleBindingSource. Whenever that source changes its current row, this box
            ' changes together with the three boxes in pnlSampAttr.
            Me.pnlSampAttr1.Controls.Add(ControlSampleFor10hrTimeLag)
            ControlSampleFor10hrTimeLag.BringToFront()

            '*************1000hr Time Lag*******
            Dim ControlSampleFor1000hrTimeLag As System.Windows.Forms.Control = Nothing
            ' To show the 1000hr box below the 1hr box, move this whole four-line block under the
            ' 1hr block. The box whose BringToFront runs last sits lowest; the banner comments
            ' play no part.
            ControlSampleFor1000hrTimeLag = PELTALIN.ClassLibrary.WinControls.MethodEntryControls.DataEntryControl.GetAttributeBox(My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.SampleAttribute.FindBySampleAtt_GUID(New System.Guid("59d75c60-7f27-49c2-a407-f2c48f72cf79")), My.Application.CurrentPELTALINDataInstance, PELTALIN.ClassLibrary.WinControls.MethodEntryControls.MethodDataEntryLauncher.AttributeType.SampleAttribute, _FBInfoSampleBindingSource, My.Application.gbl_RegistrationUnitGUID, Nothing)
            ControlSampleFor1000hrTimeLag.Dock = System.Windows.Forms.DockStyle.Top
            Me.pnlSampAttr1.Controls.Add(ControlSampleFor1000hrTimeLag)
            ' After this call pnlSampAttr1 reads [1000hr, 10hr] from index 0, so the 10hr box is
            ' docked first and stays at the top.
            ControlSampleFor1000hrTimeLag.BringToFront()

            '*************1hr Time Lag*******
            Dim ControlSampleFor1hrTimeLag As System.Windows.Forms.Control = Nothing
            ' This is the sixth and last GetAttributeBox call that passes
            ' _FBInfoSampleBindingSource. Every later box is tied to the method source, so the
            ' upper panels and the method panels can show different current rows.
            ControlSampleFor1hrTimeLag = PELTALIN.ClassLibrary.WinControls.MethodEntryControls.DataEntryControl.GetAttributeBox(My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.SampleAttribute.FindBySampleAtt_GUID(New System.Guid("8bcc593c-be39-4083-ab7a-ed69232d5d9a")), My.Application.CurrentPELTALINDataInstance, PELTALIN.ClassLibrary.WinControls.MethodEntryControls.MethodDataEntryLauncher.AttributeType.SampleAttribute, _FBInfoSampleBindingSource, My.Application.gbl_RegistrationUnitGUID, Nothing)
            ControlSampleFor1hrTimeLag.Dock = System.Windows.Forms.DockStyle.Top
            Me.pnlSampAttr1.Controls.Add(ControlSampleFor1hrTimeLag)
            ' pnlSampAttr1 is now complete at three boxes. The 1hr box is at index 0, so it is
            ' docked last and sits lowest in the panel.
            ControlSampleFor1hrTimeLag.BringToFront()


            '**************End SampleAttribute Details Panel***********
            '**************Start Method Attribute Panels***********

            '*************GMT Date*******

            Dim ControlMethodFieldsForGMTDate As System.Windows.Forms.Control = Nothing
            ' From here on, every field pairs a MethodAttribute lookup with
            ' AttributeType.MethodAttribute and _FBInfoMethodBindingSource. These fields therefore
            ' follow the row selected by bindNavFBInfoMethAttr. Date, start time, name, ref ID and
            ' location description each get a panel of their own.
            ControlMethodFieldsForGMTDate = PELTALIN.ClassLibrary.WinControls.MethodEntryControls.DataEntryControl.GetAttributeBox(My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.MethodAttribute.FindByMethodAtt_GUID(New System.Guid("E1934F69-0D23-49B0-ADED-F89743B0D9FD")), My.Application.CurrentPELTALINDataInstance, PELTALIN.ClassLibrary.WinControls.MethodEntryControls.MethodDataEntryLauncher.AttributeType.MethodAttribute, _FBInfoMethodBindingSource, My.Application.gbl_RegistrationUnitGUID, Nothing)
            ' pnlDate receives only this box. Dock Top and BringToFront therefore set its position
            ' only relative to any children the designer has already put in pnlDate.
            ControlMethodFieldsForGMTDate.Dock = System.Windows.Forms.DockStyle.Top
            ' Placing the box in pnlDate also makes it part of this control's child tree, so it is
            ' disposed with the control and needs no separate cleanup here.
            Me.pnlDate.Controls.Add(ControlMethodFieldsForGMTDate)
            ControlMethodFieldsForGMTDate.BringToFront()

            '*************Start Time*******

            Dim ControlMethodFieldsForStartTime As System.Windows.Forms.Control = Nothing
            ' A Nothing result here is not caught per field; it goes to the outer Catch. pnlTime
            ' and every panel after it stay empty, while the six sample boxes and the date box
            ' stay in place and bound.
            ControlMethodFieldsForStartTime = PELTALIN.ClassLibrary.WinControls.MethodEntryControls.DataEntryControl.GetAttributeBox(My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.MethodAttribute.FindByMethodAtt_GUID(New System.Guid("F876D235-2F14-412B-A653-8F1D6FF1E070")), My.Application.CurrentPELTALINDataInstance, PELTALIN.ClassLibrary.WinControls.MethodEntryControls.MethodDataEntryLauncher.AttributeType.MethodAttribute, _FBInfoMethodBindingSource, My.Application.gbl_RegistrationUnitGUID, Nothing)
            ControlMethodFieldsForStartTime.Dock = System.Windows.Forms.DockStyle.Top
            ' Like pnlDate, pnlTime holds this one box once Load finishes.
            Me.pnlTime.Controls.Add(ControlMethodFieldsForStartTime)
            ControlMethodFieldsForStartTime.BringToFront()

            '*************Name*******

            Dim ControlMethodFieldsForName As System.Windows.Forms.Control = Nothing
            ' The Name box follows the method source. Each time bindNavFBInfoMethAttr moves to
            ' another method attribute row, this box shows that row's value, while the six sample
            ' boxes keep showing their own current row.
            ControlMethodFieldsForName = PELTALIN.ClassLibrary.WinControls.MethodEntryControls.DataEntryControl.GetAttributeBox(My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.MethodAttribute.FindByMethodAtt_GUID(New System.Guid("0B182855-52CE-492F-B94A-395E4D05FB84")), My.Application.CurrentPELTALINDataInstance, PELTALIN.ClassLibrary.WinControls.MethodEntryControls.MethodDataEntryLauncher.AttributeType.MethodAttribute, _FBInfoMethodBindingSource, My.Application.gbl_RegistrationUnitGUID, Nothing)
            ControlMethodFieldsForName.Dock = System.Windows.Forms.DockStyle.Top
            Me.pnlName.Controls.Add(ControlMethodFieldsForName)
            ControlMethodFieldsForName.BringToFront()

            '*************Ref ID*******

            Dim ControlMethodFieldsForRefID As System.Windows.Forms.Control = Nothing
            ' Only the GUID links this box to its attribute. The variable name
            ' ControlMethodFieldsForRefID has no effect on which MethodAttribute row is passed in.
            ControlMethodFieldsForRefID = PELTALIN.ClassLibrary.WinControls.MethodEntryControls.DataEntryControl.GetAttributeBox(My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.MethodAttribute.FindByMethodAtt_GUID(New System.Guid("95DC64E2-378E-4805-A288-AD088277043A")), My.Application.CurrentPELTALINDataInstance, PELTALIN.ClassLibrary.WinControls.MethodEntryControls.MethodDataEntryLauncher.AttributeType.MethodAttribute, _FBInfoMethodBindingSource, My.Application.gbl_RegistrationUnitGUID, Nothing)
            ControlMethodFieldsForRefID.Dock = System.Windows.Forms.DockStyle.Top
            ' pnlRefId gets this single box, so whether the box looks too short or too tall
            ' depends on pnlRefId's designer size and the box's own height, not on any stacking.
            Me.pnlRefId.Controls.Add(ControlMethodFieldsForRefID)
            ControlMethodFieldsForRefID.BringToFront()

            '*************Location Description*******

            Dim ControlMethodFieldsForLocationDesc As System.Windows.Forms.Control = Nothing
            ' This is the last of the five single-box panels. From the next block on, several
            ' method boxes share each panel, and their order in code becomes their order on
            ' screen.
            ControlMethodFieldsForLocationDesc = PELTALIN.ClassLibrary.WinControls.MethodEntryControls.DataEntryControl.GetAttributeBox(My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.MethodAttribute.FindByMethodAtt_GUID(New System.Guid("689AA5AC-A163-4CBF-A225-211D7C090800")), My.Application.CurrentPELTALINDataInstance, PELTALIN.ClassLibrary.WinControls.MethodEntryControls.MethodDataEntryLauncher.AttributeType.MethodAttribute, _FBInfoMethodBindingSource, My.Application.gbl_RegistrationUnitGUID, Nothing)
            ControlMethodFieldsForLocationDesc.Dock = System.Windows.Forms.DockStyle.Top
            ' pnlLocDesc is the fifth panel to receive a method box. If this line were reached
            ' with a Nothing box, the Dock line above would already have thrown, so Add is never
            ' called with Nothing.
            Me.pnlLocDesc.Controls.Add(ControlMethodFieldsForLocationDesc)
            ControlMethodFieldsForLocationDesc.BringToFront()
            '*************Start Location Start Point Lat*******
            Dim ControlForStartPointLat1 As System.Windows.Forms.Control = Nothing
            ' pnlLoc1 holds the start-point latitude, longitude, easting and northing, stacked in
            ' that order.
            ControlForStartPointLat1 = PELTALIN.ClassLibrary.WinControls.MethodEntryControls.DataEntryControl.GetAttributeBox(My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.MethodAttribute.FindByMethodAtt_GUID(New System.Guid("6D46E60A-BA84-4652-A934-61A61C0A041A")), My.Application.CurrentPELTALINDataInstance, PELTALIN.ClassLibrary.WinControls.MethodEntryControls.MethodDataEntryLauncher.AttributeType.MethodAttribute, _FBInfoMethodBindingSource, My.Application.gbl_RegistrationUnitGUID, Nothing)
            ' This is the first of four children of pnlLoc1. After the three BringToFront calls
            ' that follow, it ends up at the highest index and docks at the top.
            ControlForStartPointLat1.Dock = System.Windows.Forms.DockStyle.Top
            Me.pnlLoc1.Controls.Add(ControlForStartPointLat1)
            ' At this point pnlLoc1's children read [lat] when the designer left the panel empty.
            ControlForStartPointLat1.BringToFront()
            '*************Start Location Start Point Long*******
            Dim ControlForStartPointLong1 As System.Windows.Forms.Control = Nothing
            ' Second box in pnlLoc1, docked directly under ControlForStartPointLat1.
            ControlForStartPointLong1 = PELTALIN.ClassLibrary.WinControls.MethodEntryControls.DataEntryControl.GetAttributeBox(My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.MethodAttribute.FindByMethodAtt_GUID(New System.Guid("43682EBB-8813-4201-89FC-87CFD9FBE2DB")), My.Application.CurrentPELTALINDataInstance, PELTALIN.ClassLibrary.WinControls.MethodEntryControls.MethodDataEntryLauncher.AttributeType.MethodAttribute, _FBInfoMethodBindingSource, My.Application.gbl_RegistrationUnitGUID, Nothing)
            ControlForStartPointLong1.Dock = System.Windows.Forms.DockStyle.Top
            ' If this block failed, pnlLoc1 would show only the latitude box, and pnlLoc2 through
            ' pnlUvar2 plus gbxComments would stay empty.
            Me.pnlLoc1.Controls.Add(ControlForStartPointLong1)
            ControlForStartPointLong1.BringToFront()
            '*************Start Location Start Point Easting*******
            Dim ControlForStartPointEasting1 As System.Windows.Forms.Control = Nothing
            ' Third box in pnlLoc1. Its BringToFront puts it ahead of the latitude and longitude
            ' boxes in the child list, so it docks under both of them.
            ControlForStartPointEasting1 = PELTALIN.ClassLibrary.WinControls.MethodEntryControls.DataEntryControl.GetAttributeBox(My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.MethodAttribute.FindByMethodAtt_GUID(New System.Guid("4A7712BF-8E95-46C8-9326-4654E6DB2C50")), My.Application.CurrentPELTALINDataInstance, PELTALIN.ClassLibrary.WinControls.MethodEntryControls.MethodDataEntryLauncher.AttributeType.MethodAttribute, _FBInfoMethodBindingSource, My.Application.gbl_RegistrationUnitGUID, Nothing)
            ControlForStartPointEasting1.Dock = System.Windows.Forms.DockStyle.Top
            Me.pnlLoc1.Controls.Add(ControlForStartPointEasting1)
            ControlForStartPointEasting1.BringToFront()

            '*************Start Location Start Point Northing*******
            Dim ControlForStartPointNorthing1 As System.Windows.Forms.Control = Nothing
            ' Fourth and last box in pnlLoc1.
            ControlForStartPointNorthing1 = PELTALIN.ClassLibrary.WinControls.MethodEntryControls.DataEntryControl.GetAttributeBox(My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.MethodAttribute.FindByMethodAtt_GUID(New System.Guid("E005DBAE-019B-40CD-AF26-2D7D3207585E")), My.Application.CurrentPELTALINDataInstance, PELTALIN.ClassLibrary.WinControls.MethodEntryControls.MethodDataEntryLauncher.AttributeType.MethodAttribute, _FBInfoMethodBindingSource, My.Application.gbl_RegistrationUnitGUID, Nothing)
            ControlForStartPointNorthing1.Dock = System.Windows.Forms.DockStyle.Top
            Me.pnlLoc1.Controls.Add(ControlForStartPointNorthing1)
            ' pnlLoc1's final child order from index 0 is [northing, easting, long, lat]. That
            ' lays out as latitude at the top and northing at the bottom.
            ControlForStartPointNorthing1.BringToFront()

            '*************Start Point UTM Zone*******
            Dim ControlForStartPointUTMZone1 As System.Windows.Forms.Control = Nothing
            ' pnlLoc2 takes the start-point UTM zone, CRS and reference source, then the end-point
            ' UTM zone. The target panel decides where a field shows, not the banner comments, so
            ' the end-point zone appears with the start-point group.
            ControlForStartPointUTMZone1 = PELTALIN.ClassLibrary.WinControls.MethodEntryControls.DataEntryControl.GetAttributeBox(My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.MethodAttribute.FindByMethodAtt_GUID(New System.Guid("E987B470-3E3A-41AD-8994-251959174E1F")), My.Application.CurrentPELTALINDataInstance, PELTALIN.ClassLibrary.WinControls.MethodEntryControls.MethodDataEntryLauncher.AttributeType.MethodAttribute, _FBInfoMethodBindingSource, My.Application.gbl_RegistrationUnitGUID, Nothing)
            ' First of four children of pnlLoc2, at the top of that panel.
            ControlForStartPointUTMZone1.Dock = System.Windows.Forms.DockStyle.Top
            Me.pnlLoc2.Controls.Add(ControlForStartPointUTMZone1)
            ControlForStartPointUTMZone1.BringToFront()
            '*************Start Point UTM CRS*******
            Dim ControlForStartPointUTMCRS1 As System.Windows.Forms.Control = Nothing
            ' Second in pnlLoc2, under ControlForStartPointUTMZone1. A Nothing here would leave
            ' pnlLoc2 holding only the zone box.
            ControlForStartPointUTMCRS1 = PELTALIN.ClassLibrary.WinControls.MethodEntryControls.DataEntryControl.GetAttributeBox(My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.MethodAttribute.FindByMethodAtt_GUID(New System.Guid("3658A5A2-F225-4F74-AD10-C857CA910F9D")), My.Application.CurrentPELTALINDataInstance, PELTALIN.ClassLibrary.WinControls.MethodEntryControls.MethodDataEntryLauncher.AttributeType.MethodAttribute, _FBInfoMethodBindingSource, My.Application.gbl_RegistrationUnitGUID, Nothing)
            ControlForStartPointUTMCRS1.Dock = System.Windows.Forms.DockStyle.Top
            Me.pnlLoc2.Controls.Add(ControlForStartPointUTMCRS1)
            ControlForStartPointUTMCRS1.BringToFront()

            '*************Start Point Spatial Reference Source*******
            Dim ControlForStartRefSource1 As System.Windows.Forms.Control = Nothing
            ' Third in pnlLoc2. Two boxes share the reference-source naming, this one and
            ' ControlForEndRefSource1. Only their GUIDs and target panels tell them apart.
            ControlForStartRefSource1 = PELTALIN.ClassLibrary.WinControls.MethodEntryControls.DataEntryControl.GetAttributeBox(My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.MethodAttribute.FindByMethodAtt_GUID(New System.Guid("298EFB1E-C7D0-45AC-981E-9C4C45D40D81")), My.Application.CurrentPELTALINDataInstance, PELTALIN.ClassLibrary.WinControls.MethodEntryControls.MethodDataEntryLauncher.AttributeType.MethodAttribute, _FBInfoMethodBindingSource, My.Application.gbl_RegistrationUnitGUID, Nothing)
            ControlForStartRefSource1.Dock = System.Windows.Forms.DockStyle.Top
            Me.pnlLoc2.Controls.Add(ControlForStartRefSource1)
            ControlForStartRefSource1.BringToFront()

            '*************End Point UTM Zone*******
            Dim ControlForEndPointUTMZone1 As System.Windows.Forms.Control = Nothing
            ' Fourth and bottom box of pnlLoc2. To move it to pnlLoc3, changing the panel on its
            ' Add line is not enough. Its place there would then follow from where this block sits
            ' in code, which puts it above every pnlLoc3 box unless the block is moved too.
            ControlForEndPointUTMZone1 = PELTALIN.ClassLibrary.WinControls.MethodEntryControls.DataEntryControl.GetAttributeBox(My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.MethodAttribute.FindByMethodAtt_GUID(New System.Guid("a304da98-22cd-4082-844e-45b880354d8d")), My.Application.CurrentPELTALINDataInstance, PELTALIN.ClassLibrary.WinControls.MethodEntryControls.MethodDataEntryLauncher.AttributeType.MethodAttribute, _FBInfoMethodBindingSource, My.Application.gbl_RegistrationUnitGUID, Nothing)
            ControlForEndPointUTMZone1.Dock = System.Windows.Forms.DockStyle.Top
            Me.pnlLoc2.Controls.Add(ControlForEndPointUTMZone1)
            ' pnlLoc2 now reads [end zone, start ref source, start CRS, start zone] from index 0,
            ' so the start zone is at the top and the end zone at the bottom.
            ControlForEndPointUTMZone1.BringToFront()
            '*************end Point UTM CRS*******
            Dim ControlForEndPointUTMCRS1 As System.Windows.Forms.Control = Nothing
            ' pnlLoc3 continues with the end-point CRS, reference source, latitude, longitude and
            ' easting.
            ControlForEndPointUTMCRS1 = PELTALIN.ClassLibrary.WinControls.MethodEntryControls.DataEntryControl.GetAttributeBox(My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.MethodAttribute.FindByMethodAtt_GUID(New System.Guid("13CF2975-8CA8-47CA-BA70-BB56D158096C")), My.Application.CurrentPELTALINDataInstance, PELTALIN.ClassLibrary.WinControls.MethodEntryControls.MethodDataEntryLauncher.AttributeType.MethodAttribute, _FBInfoMethodBindingSource, My.Application.gbl_RegistrationUnitGUID, Nothing)
            ' First of five children of pnlLoc3, so it is docked at that panel's top.
            ControlForEndPointUTMCRS1.Dock = System.Windows.Forms.DockStyle.Top
            Me.pnlLoc3.Controls.Add(ControlForEndPointUTMCRS1)
            ' ControlForEndPointUTMCRS1 is the 19th method box built so far, counting the five
            ' single-box panels and the eight boxes in pnlLoc1 and pnlLoc2.
            ControlForEndPointUTMCRS1.BringToFront()

            '*************end Point Spatial Reference Source*******
            Dim ControlForEndRefSource1 As System.Windows.Forms.Control = Nothing
            ' Second in pnlLoc3, under the CRS box.
            ControlForEndRefSource1 = PELTALIN.ClassLibrary.WinControls.MethodEntryControls.DataEntryControl.GetAttributeBox(My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.MethodAttribute.FindByMethodAtt_GUID(New System.Guid("4A05EBC4-E461-452E-92FC-2DBDFD553F8B")), My.Application.CurrentPELTALINDataInstance, PELTALIN.ClassLibrary.WinControls.MethodEntryControls.MethodDataEntryLauncher.AttributeType.MethodAttribute, _FBInfoMethodBindingSource, My.Application.gbl_RegistrationUnitGUID, Nothing)
            ControlForEndRefSource1.Dock = System.Windows.Forms.DockStyle.Top
            Me.pnlLoc3.Controls.Add(ControlForEndRefSource1)
            ControlForEndRefSource1.BringToFront()

            '*************end Point Lat*******
            Dim ControlForEndPointLat1 As System.Windows.Forms.Control = Nothing
            ' Third in pnlLoc3, under ControlForEndRefSource1.
            ControlForEndPointLat1 = PELTALIN.ClassLibrary.WinControls.MethodEntryControls.DataEntryControl.GetAttributeBox(My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.MethodAttribute.FindByMethodAtt_GUID(New System.Guid("65570B57-2F68-4EA4-AEC5-493E36DD89FF")), My.Application.CurrentPELTALINDataInstance, PELTALIN.ClassLibrary.WinControls.MethodEntryControls.MethodDataEntryLauncher.AttributeType.MethodAttribute, _FBInfoMethodBindingSource, My.Application.gbl_RegistrationUnitGUID, Nothing)
            ControlForEndPointLat1.Dock = System.Windows.Forms.DockStyle.Top
            Me.pnlLoc3.Controls.Add(ControlForEndPointLat1)
            ControlForEndPointLat1.BringToFront()

            '*************end Point Long*******
            Dim ControlForEndPointLong1 As System.Windows.Forms.Control = Nothing
            ' Fourth in pnlLoc3. If this block failed, pnlLoc3 would show three boxes, and pnlLoc4
            ' and every panel after it would stay empty.
            ControlForEndPointLong1 = PELTALIN.ClassLibrary.WinControls.MethodEntryControls.DataEntryControl.GetAttributeBox(My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.MethodAttribute.FindByMethodAtt_GUID(New System.Guid("81E7FDBC-5177-4C65-B593-2269D50849E2")), My.Application.CurrentPELTALINDataInstance, PELTALIN.ClassLibrary.WinControls.MethodEntryControls.MethodDataEntryLauncher.AttributeType.MethodAttribute, _FBInfoMethodBindingSource, My.Application.gbl_RegistrationUnitGUID, Nothing)
            ControlForEndPointLong1.Dock = System.Windows.Forms.DockStyle.Top
            Me.pnlLoc3.Controls.Add(ControlForEndPointLong1)
            ControlForEndPointLong1.BringToFront()

            '*************end Point Easting*******
            Dim ControlForEndPointEasting1 As System.Windows.Forms.Control = Nothing
            ' Fifth and bottom box in pnlLoc3. The end-point northing box in the next block goes
            ' to pnlLoc4, so these two end-point boxes appear in different panels.
            ControlForEndPointEasting1 = PELTALIN.ClassLibrary.WinControls.MethodEntryControls.DataEntryControl.GetAttributeBox(My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.MethodAttribute.FindByMethodAtt_GUID(New System.Guid("E6C24BA5-C121-42EE-9BC8-C54007E2323E")), My.Application.CurrentPELTALINDataInstance, PELTALIN.ClassLibrary.WinControls.MethodEntryControls.MethodDataEntryLauncher.AttributeType.MethodAttribute, _FBInfoMethodBindingSource, My.Application.gbl_RegistrationUnitGUID, Nothing)
            ControlForEndPointEasting1.Dock = System.Windows.Forms.DockStyle.Top
            Me.pnlLoc3.Controls.Add(ControlForEndPointEasting1)
            ' pnlLoc3 now reads [easting, long, lat, ref source, CRS] from index 0 up.
            ControlForEndPointEasting1.BringToFront()


            '*************end Point Northing*******
            Dim ControlForEndPointNorthing1 As System.Windows.Forms.Control = Nothing
            ' pnlLoc4 starts with the end-point northing and then takes the next four fields,
            ' ending with ControlFor_FP_Point__O_T. ControlFor_FP_Point__O_T is added to pnlLoc4
            ' even though it uses the FP_Point naming of the burn-condition fields.
            ControlForEndPointNorthing1 = PELTALIN.ClassLibrary.WinControls.MethodEntryControls.DataEntryControl.GetAttributeBox(My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.MethodAttribute.FindByMethodAtt_GUID(New System.Guid("86C21397-78CC-4E38-9186-F6E755E6F482")), My.Application.CurrentPELTALINDataInstance, PELTALIN.ClassLibrary.WinControls.MethodEntryControls.MethodDataEntryLauncher.AttributeType.MethodAttribute, _FBInfoMethodBindingSource, My.Application.gbl_RegistrationUnitGUID, Nothing)
            ' First of five children of pnlLoc4, docked at its top.
            ControlForEndPointNorthing1.Dock = System.Windows.Forms.DockStyle.Top
            Me.pnlLoc4.Controls.Add(ControlForEndPointNorthing1)
            ControlForEndPointNorthing1.BringToFront()


            '*************End Meth ID#*******
            Dim ControlForEndMethID As System.Windows.Forms.Control = Nothing
            ' Second in pnlLoc4, under the northing box. ControlForEndMethID passes a
            ' MethodAttribute GUID like its neighbours, so it is bound to the same current method
            ' row.
            ControlForEndMethID = PELTALIN.ClassLibrary.WinControls.MethodEntryControls.DataEntryControl.GetAttributeBox(My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.MethodAttribute.FindByMethodAtt_GUID(New System.Guid("3DDABDB8-409D-4569-8181-010B26201E32")), My.Application.CurrentPELTALINDataInstance, PELTALIN.ClassLibrary.WinControls.MethodEntryControls.MethodDataEntryLauncher.AttributeType.MethodAttribute, _FBInfoMethodBindingSource, My.Application.gbl_RegistrationUnitGUID, Nothing)
            ControlForEndMethID.Dock = System.Windows.Forms.DockStyle.Top
            Me.pnlLoc4.Controls.Add(ControlForEndMethID)
            ControlForEndMethID.BringToFront()


            '*************Heading*******
            Dim ControlForHeading As System.Windows.Forms.Control = Nothing
            ' Third in pnlLoc4, under ControlForEndMethID.
            ControlForHeading = PELTALIN.ClassLibrary.WinControls.MethodEntryControls.DataEntryControl.GetAttributeBox(My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.MethodAttribute.FindByMethodAtt_GUID(New System.Guid("ADBCDE05-BD6F-4123-8FF0-1D2BC428F318")), My.Application.CurrentPELTALINDataInstance, PELTALIN.ClassLibrary.WinControls.MethodEntryControls.MethodDataEntryLauncher.AttributeType.MethodAttribute, _FBInfoMethodBindingSource, My.Application.gbl_RegistrationUnitGUID, Nothing)
            ControlForHeading.Dock = System.Windows.Forms.DockStyle.Top
            Me.pnlLoc4.Controls.Add(ControlForHeading)
            ControlForHeading.BringToFront()


            ' This block and the next have no banner comment. ControlForEndPointUTME becomes the
            ' fourth box of pnlLoc4.
            Dim ControlForEndPointUTME As System.Windows.Forms.Control = Nothing
            ControlForEndPointUTME = PELTALIN.ClassLibrary.WinControls.MethodEntryControls.DataEntryControl.GetAttributeBox(My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.MethodAttribute.FindByMethodAtt_GUID(New System.Guid("8D5F2FBE-A777-4230-BF96-D93CE48644FF")), My.Application.CurrentPELTALINDataInstance, PELTALIN.ClassLibrary.WinControls.MethodEntryControls.MethodDataEntryLauncher.AttributeType.MethodAttribute, _FBInfoMethodBindingSource, My.Application.gbl_RegistrationUnitGUID, Nothing)
            ControlForEndPointUTME.Dock = System.Windows.Forms.DockStyle.Top
            Me.pnlLoc4.Controls.Add(ControlForEndPointUTME)
            ControlForEndPointUTME.BringToFront()


            ' Fifth and bottom box of pnlLoc4, and the last box before the burn-condition panels.
            Dim ControlFor_FP_Point__O_T As System.Windows.Forms.Control = Nothing
            ControlFor_FP_Point__O_T = PELTALIN.ClassLibrary.WinControls.MethodEntryControls.DataEntryControl.GetAttributeBox(My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.MethodAttribute.FindByMethodAtt_GUID(New System.Guid("6ce3df71-f3f0-4ba9-a03d-fb2e324f7936")), My.Application.CurrentPELTALINDataInstance, PELTALIN.ClassLibrary.WinControls.MethodEntryControls.MethodDataEntryLauncher.AttributeType.MethodAttribute, _FBInfoMethodBindingSource, My.Application.gbl_RegistrationUnitGUID, Nothing)
            ControlFor_FP_Point__O_T.Dock = System.Windows.Forms.DockStyle.Top
            Me.pnlLoc4.Controls.Add(ControlFor_FP_Point__O_T)
            ' pnlLoc4 now holds five boxes. With pnlLoc1 through pnlLoc3, that makes 18 location
            ' boxes, all bound to _FBInfoMethodBindingSource.
            ControlFor_FP_Point__O_T.BringToFront()

            ' From here on, only the panel named on each Add line separates the groups. A block
            ' that names the wrong panel still builds and binds normally; its box simply shows up
            ' in that other panel.
            Dim ControlFor_FP_Point__I_R As System.Windows.Forms.Control = Nothing
            ' pnlBurnCond1 stacks five fields in code order, from ControlFor_FP_Point__I_R through
            ' ControlFor_FP_Point__Pcnt_soil_v.
            ControlFor_FP_Point__I_R = PELTALIN.ClassLibrary.WinControls.MethodEntryControls.DataEntryControl.GetAttributeBox(My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.MethodAttribute.FindByMethodAtt_GUID(New System.Guid("6158A826-C67F-41C2-823A-E7E56F4F0F99")), My.Application.CurrentPELTALINDataInstance, PELTALIN.ClassLibrary.WinControls.MethodEntryControls.MethodDataEntryLauncher.AttributeType.MethodAttribute, _FBInfoMethodBindingSource, My.Application.gbl_RegistrationUnitGUID, Nothing)
            ' First of five children of pnlBurnCond1, so it is docked at the top.
            ControlFor_FP_Point__I_R.Dock = System.Windows.Forms.DockStyle.Top
            Me.pnlBurnCond1.Controls.Add(ControlFor_FP_Point__I_R)
            ' pnlBurnCond1 now reads [I_R] from index 0. Each of the next four blocks adds one box
            ' in front of it.
            ControlFor_FP_Point__I_R.BringToFront()

            Dim ControlFor_FP_Point__E_R_P As System.Windows.Forms.Control = Nothing
            ' Second in pnlBurnCond1, under ControlFor_FP_Point__I_R.
            ControlFor_FP_Point__E_R_P = PELTALIN.ClassLibrary.WinControls.MethodEntryControls.DataEntryControl.GetAttributeBox(My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.MethodAttribute.FindByMethodAtt_GUID(New System.Guid("A9744DFB-AE71-4048-8148-15B8E9C3312E")), My.Application.CurrentPELTALINDataInstance, PELTALIN.ClassLibrary.WinControls.MethodEntryControls.MethodDataEntryLauncher.AttributeType.MethodAttribute, _FBInfoMethodBindingSource, My.Application.gbl_RegistrationUnitGUID, Nothing)
            ControlFor_FP_Point__E_R_P.Dock = System.Windows.Forms.DockStyle.Top
            Me.pnlBurnCond1.Controls.Add(ControlFor_FP_Point__E_R_P)
            ControlFor_FP_Point__E_R_P.BringToFront()

            Dim ControlFor_FP_Point__E_R_M As System.Windows.Forms.Control = Nothing
            ' Third in pnlBurnCond1. A Nothing here would leave pnlBurnCond1 with only its first
            ' two boxes.
            ControlFor_FP_Point__E_R_M = PELTALIN.ClassLibrary.WinControls.MethodEntryControls.DataEntryControl.GetAttributeBox(My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.MethodAttribute.FindByMethodAtt_GUID(New System.Guid("781A0FE7-CF9E-44FD-8ABA-9D49555049AF")), My.Application.CurrentPELTALINDataInstance, PELTALIN.ClassLibrary.WinControls.MethodEntryControls.MethodDataEntryLauncher.AttributeType.MethodAttribute, _FBInfoMethodBindingSource, My.Application.gbl_RegistrationUnitGUID, Nothing)
            ControlFor_FP_Point__E_R_M.Dock = System.Windows.Forms.DockStyle.Top
            Me.pnlBurnCond1.Controls.Add(ControlFor_FP_Point__E_R_M)
            ControlFor_FP_Point__E_R_M.BringToFront()

            Dim ControlFor_FP_Point__Diam_crd_a As System.Windows.Forms.Control = Nothing
            ' Fourth in pnlBurnCond1.
            ControlFor_FP_Point__Diam_crd_a = PELTALIN.ClassLibrary.WinControls.MethodEntryControls.DataEntryControl.GetAttributeBox(My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.MethodAttribute.FindByMethodAtt_GUID(New System.Guid("6D42F57B-DD8C-4621-AF34-AE8D8F9C1A65")), My.Application.CurrentPELTALINDataInstance, PELTALIN.ClassLibrary.WinControls.MethodEntryControls.MethodDataEntryLauncher.AttributeType.MethodAttribute, _FBInfoMethodBindingSource, My.Application.gbl_RegistrationUnitGUID, Nothing)
            ControlFor_FP_Point__Diam_crd_a.Dock = System.Windows.Forms.DockStyle.Top
            Me.pnlBurnCond1.Controls.Add(ControlFor_FP_Point__Diam_crd_a)
            ControlFor_FP_Point__Diam_crd_a.BringToFront()

            Dim ControlFor_FP_Point__Pcnt_soil_v As System.Windows.Forms.Control = Nothing
            ' Fifth and bottom box in pnlBurnCond1.
            ControlFor_FP_Point__Pcnt_soil_v = PELTALIN.ClassLibrary.WinControls.MethodEntryControls.DataEntryControl.GetAttributeBox(My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.MethodAttribute.FindByMethodAtt_GUID(New System.Guid("82379E4F-C35A-46D9-8E68-A2A423606C4C")), My.Application.CurrentPELTALINDataInstance, PELTALIN.ClassLibrary.WinControls.MethodEntryControls.MethodDataEntryLauncher.AttributeType.MethodAttribute, _FBInfoMethodBindingSource, My.Application.gbl_RegistrationUnitGUID, Nothing)
            ControlFor_FP_Point__Pcnt_soil_v.Dock = System.Windows.Forms.DockStyle.Top
            Me.pnlBurnCond1.Controls.Add(ControlFor_FP_Point__Pcnt_soil_v)
            ' pnlBurnCond1 ends as [Pcnt_soil_v, Diam_crd_a, E_R_M, E_R_P, I_R] from index 0,
            ' which puts I_R at the top.
            ControlFor_FP_Point__Pcnt_soil_v.BringToFront()

            ' pnlBurnCond2 is still empty here, so this block's box becomes its first child and
            ' docks at the top.
            Dim ControlFor_FP_Point__Degrd_wM_com As System.Windows.Forms.Control = Nothing
            ' pnlBurnCond2 stacks the next five fields, from ControlFor_FP_Point__Degrd_wM_com
            ' through ControlFor_FP_Point__PIgn_cols_ns.
            ControlFor_FP_Point__Degrd_wM_com = PELTALIN.ClassLibrary.WinControls.MethodEntryControls.DataEntryControl.GetAttributeBox(My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.MethodAttribute.FindByMethodAtt_GUID(New System.Guid("D4261958-337A-44A2-9058-222B086ECE74")), My.Application.CurrentPELTALINDataInstance, PELTALIN.ClassLibrary.WinControls.MethodEntryControls.MethodDataEntryLauncher.AttributeType.MethodAttribute, _FBInfoMethodBindingSource, My.Application.gbl_RegistrationUnitGUID, Nothing)
            ControlFor_FP_Point__Degrd_wM_com.Dock = System.Windows.Forms.DockStyle.Top
            Me.pnlBurnCond2.Controls.Add(ControlFor_FP_Point__Degrd_wM_com)
            ControlFor_FP_Point__Degrd_wM_com.BringToFront()

            Dim ControlFor_FP_Point__Par_char_len As System.Windows.Forms.Control = Nothing
            ' Second in pnlBurnCond2, under ControlFor_FP_Point__Degrd_wM_com.
            ControlFor_FP_Point__Par_char_len = PELTALIN.ClassLibrary.WinControls.MethodEntryControls.DataEntryControl.GetAttributeBox(My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.MethodAttribute.FindByMethodAtt_GUID(New System.Guid("3A1D4345-79A9-430A-9E1B-97438EAED378")), My.Application.CurrentPELTALINDataInstance, PELTALIN.ClassLibrary.WinControls.MethodEntryControls.MethodDataEntryLauncher.AttributeType.MethodAttribute, _FBInfoMethodBindingSource, My.Application.gbl_RegistrationUnitGUID, Nothing)
            ControlFor_FP_Point__Par_char_len.Dock = System.Windows.Forms.DockStyle.Top
            Me.pnlBurnCond2.Controls.Add(ControlFor_FP_Point__Par_char_len)
            ControlFor_FP_Point__Par_char_len.BringToFront()

            Dim ControlFor_FP_Point__Par_cols_beg_ignit As System.Windows.Forms.Control = Nothing
            ' Third in pnlBurnCond2.
            ControlFor_FP_Point__Par_cols_beg_ignit = PELTALIN.ClassLibrary.WinControls.MethodEntryControls.DataEntryControl.GetAttributeBox(My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.MethodAttribute.FindByMethodAtt_GUID(New System.Guid("58CD01AB-CB01-4667-B25A-0F567A19FDD0")), My.Application.CurrentPELTALINDataInstance, PELTALIN.ClassLibrary.WinControls.MethodEntryControls.MethodDataEntryLauncher.AttributeType.MethodAttribute, _FBInfoMethodBindingSource, My.Application.gbl_RegistrationUnitGUID, Nothing)
            ControlFor_FP_Point__Par_cols_beg_ignit.Dock = System.Windows.Forms.DockStyle.Top
            Me.pnlBurnCond2.Controls.Add(ControlFor_FP_Point__Par_cols_beg_ignit)
            ControlFor_FP_Point__Par_cols_beg_ignit.BringToFront()

            Dim ControlFor_FP_Point__Ign_fuel_st As System.Windows.Forms.Control = Nothing
            ' Fourth in pnlBurnCond2. If this block failed, the box above would stay the lowest
            ' one in the panel, and both fuel panels would stay empty.
            ControlFor_FP_Point__Ign_fuel_st = PELTALIN.ClassLibrary.WinControls.MethodEntryControls.DataEntryControl.GetAttributeBox(My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.MethodAttribute.FindByMethodAtt_GUID(New System.Guid("CAE5D383-14F1-4C7E-A635-BB5D2279783D")), My.Application.CurrentPELTALINDataInstance, PELTALIN.ClassLibrary.WinControls.MethodEntryControls.MethodDataEntryLauncher.AttributeType.MethodAttribute, _FBInfoMethodBindingSource, My.Application.gbl_RegistrationUnitGUID, Nothing)
            ControlFor_FP_Point__Ign_fuel_st.Dock = System.Windows.Forms.DockStyle.Top
            Me.pnlBurnCond2.Controls.Add(ControlFor_FP_Point__Ign_fuel_st)
            ControlFor_FP_Point__Ign_fuel_st.BringToFront()

            Dim ControlFor_FP_Point__PIgn_cols_ns As System.Windows.Forms.Control = Nothing
            ' Fifth and bottom box in pnlBurnCond2. With it, the two burn-condition panels hold
            ' ten boxes.
            ControlFor_FP_Point__PIgn_cols_ns = PELTALIN.ClassLibrary.WinControls.MethodEntryControls.DataEntryControl.GetAttributeBox(My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.MethodAttribute.FindByMethodAtt_GUID(New System.Guid("378A269E-1115-4795-9C97-7E3CCC4CE82C")), My.Application.CurrentPELTALINDataInstance, PELTALIN.ClassLibrary.WinControls.MethodEntryControls.MethodDataEntryLauncher.AttributeType.MethodAttribute, _FBInfoMethodBindingSource, My.Application.gbl_RegistrationUnitGUID, Nothing)
            ControlFor_FP_Point__PIgn_cols_ns.Dock = System.Windows.Forms.DockStyle.Top
            Me.pnlBurnCond2.Controls.Add(ControlFor_FP_Point__PIgn_cols_ns)
            ControlFor_FP_Point__PIgn_cols_ns.BringToFront()

            ' Once its blocks have run, pnlFuelMoist1 holds nine boxes. This one is first, at the
            ' top, and ControlFor_FP_Point__W_pgrass_predds is ninth, at the bottom.
            Dim ControlFor_FP_Point__Hga_psinst As System.Windows.Forms.Control = Nothing
            ' pnlFuelMoist1 takes eight fields, from ControlFor_FP_Point__Hga_psinst through
            ' ControlFor_FP_Point__W_pgrass_predds.
            ControlFor_FP_Point__Hga_psinst = PELTALIN.ClassLibrary.WinControls.MethodEntryControls.DataEntryControl.GetAttributeBox(My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.MethodAttribute.FindByMethodAtt_GUID(New System.Guid("C0447A8E-20A4-41E8-B933-1E4AC8C9B72E")), My.Application.CurrentPELTALINDataInstance, PELTALIN.ClassLibrary.WinControls.MethodEntryControls.MethodDataEntryLauncher.AttributeType.MethodAttribute, _FBInfoMethodBindingSource, My.Application.gbl_RegistrationUnitGUID, Nothing)
            ControlFor_FP_Point__Hga_psinst.Dock = System.Windows.Forms.DockStyle.Top
            Me.pnlFuelMoist1.Controls.Add(ControlFor_FP_Point__Hga_psinst)
            ' pnlFuelMoist1 now reads [Hga_psinst]. Each later block adds a box at index 0, and
            ' that box docks below the ones before it.
            ControlFor_FP_Point__Hga_psinst.BringToFront()

            Dim ControlFor_FP_Point__Hga_wpsinst As System.Windows.Forms.Control = Nothing
            ' Second in pnlFuelMoist1.
            ControlFor_FP_Point__Hga_wpsinst = PELTALIN.ClassLibrary.WinControls.MethodEntryControls.DataEntryControl.GetAttributeBox(My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.MethodAttribute.FindByMethodAtt_GUID(New System.Guid("89D8AE95-123D-499F-904F-EBA26EFE483C")), My.Application.CurrentPELTALINDataInstance, PELTALIN.ClassLibrary.WinControls.MethodEntryControls.MethodDataEntryLauncher.AttributeType.MethodAttribute, _FBInfoMethodBindingSource, My.Application.gbl_RegistrationUnitGUID, Nothing)
            ControlFor_FP_Point__Hga_wpsinst.Dock = System.Windows.Forms.DockStyle.Top
            Me.pnlFuelMoist1.Controls.Add(ControlFor_FP_Point__Hga_wpsinst)
            ControlFor_FP_Point__Hga_wpsinst.BringToFront()


            ' Third in pnlFuelMoist1. The blank line before this block has no effect on layout.
            Dim ControlFor_FP_Point__H_prfh_live_inst As System.Windows.Forms.Control = Nothing
            ControlFor_FP_Point__H_prfh_live_inst = PELTALIN.ClassLibrary.WinControls.MethodEntryControls.DataEntryControl.GetAttributeBox(My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.MethodAttribute.FindByMethodAtt_GUID(New System.Guid("533EE10E-6B88-40C9-80B2-1F1DEA747729")), My.Application.CurrentPELTALINDataInstance, PELTALIN.ClassLibrary.WinControls.MethodEntryControls.MethodDataEntryLauncher.AttributeType.MethodAttribute, _FBInfoMethodBindingSource, My.Application.gbl_RegistrationUnitGUID, Nothing)
            ControlFor_FP_Point__H_prfh_live_inst.Dock = System.Windows.Forms.DockStyle.Top
            Me.pnlFuelMoist1.Controls.Add(ControlFor_FP_Point__H_prfh_live_inst)
            ControlFor_FP_Point__H_prfh_live_inst.BringToFront()

            Dim ControlFor_FP_Point__H_prfh_prevday As System.Windows.Forms.Control = Nothing
            ' Fourth in pnlFuelMoist1, under ControlFor_FP_Point__H_prfh_live_inst.
            ControlFor_FP_Point__H_prfh_prevday = PELTALIN.ClassLibrary.WinControls.MethodEntryControls.DataEntryControl.GetAttributeBox(My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.MethodAttribute.FindByMethodAtt_GUID(New System.Guid("52DCF329-EA2A-4CCD-843F-ABAF503154CD")), My.Application.CurrentPELTALINDataInstance, PELTALIN.ClassLibrary.WinControls.MethodEntryControls.MethodDataEntryLauncher.AttributeType.MethodAttribute, _FBInfoMethodBindingSource, My.Application.gbl_RegistrationUnitGUID, Nothing)
            ControlFor_FP_Point__H_prfh_prevday.Dock = System.Windows.Forms.DockStyle.Top
            Me.pnlFuelMoist1.Controls.Add(ControlFor_FP_Point__H_prfh_prevday)
            ControlFor_FP_Point__H_prfh_prevday.BringToFront()

            Dim ControlFor_FP_Point__Pcnt_a_grass_prevday As System.Windows.Forms.Control = Nothing
            ' Fifth in pnlFuelMoist1, the middle one of its nine boxes.
            ControlFor_FP_Point__Pcnt_a_grass_prevday = PELTALIN.ClassLibrary.WinControls.MethodEntryControls.DataEntryControl.GetAttributeBox(My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.MethodAttribute.FindByMethodAtt_GUID(New System.Guid("FACFE88A-0299-4903-B8A4-7CCF5AACCE65")), My.Application.CurrentPELTALINDataInstance, PELTALIN.ClassLibrary.WinControls.MethodEntryControls.MethodDataEntryLauncher.AttributeType.MethodAttribute, _FBInfoMethodBindingSource, My.Application.gbl_RegistrationUnitGUID, Nothing)
            ControlFor_FP_Point__Pcnt_a_grass_prevday.Dock = System.Windows.Forms.DockStyle.Top
            Me.pnlFuelMoist1.Controls.Add(ControlFor_FP_Point__Pcnt_a_grass_prevday)
            ControlFor_FP_Point__Pcnt_a_grass_prevday.BringToFront()

            Dim ControlFor_FP_Point__L_prfh_prevday As System.Windows.Forms.Control = Nothing
            ' Sixth in pnlFuelMoist1.
            ControlFor_FP_Point__L_prfh_prevday = PELTALIN.ClassLibrary.WinControls.MethodEntryControls.DataEntryControl.GetAttributeBox(My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.MethodAttribute.FindByMethodAtt_GUID(New System.Guid("0803A3D4-80FC-4824-8937-8700EABB89E6")), My.Application.CurrentPELTALINDataInstance, PELTALIN.ClassLibrary.WinControls.MethodEntryControls.MethodDataEntryLauncher.AttributeType.MethodAttribute, _FBInfoMethodBindingSource, My.Application.gbl_RegistrationUnitGUID, Nothing)
            ControlFor_FP_Point__L_prfh_prevday.Dock = System.Windows.Forms.DockStyle.Top
            Me.pnlFuelMoist1.Controls.Add(ControlFor_FP_Point__L_prfh_prevday)
            ControlFor_FP_Point__L_prfh_prevday.BringToFront()

            Dim ControlFor_FP_Point__Pcnt_a_shrub_prevday As System.Windows.Forms.Control = Nothing
            ' Seventh in pnlFuelMoist1. A Nothing here would leave six boxes in this panel, and
            ' pnlFuelMoist2 would stay empty.
            ControlFor_FP_Point__Pcnt_a_shrub_prevday = PELTALIN.ClassLibrary.WinControls.MethodEntryControls.DataEntryControl.GetAttributeBox(My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.MethodAttribute.FindByMethodAtt_GUID(New System.Guid("D0198A94-4117-4661-BDA4-7EC49781CC15")), My.Application.CurrentPELTALINDataInstance, PELTALIN.ClassLibrary.WinControls.MethodEntryControls.MethodDataEntryLauncher.AttributeType.MethodAttribute, _FBInfoMethodBindingSource, My.Application.gbl_RegistrationUnitGUID, Nothing)
            ControlFor_FP_Point__Pcnt_a_shrub_prevday.Dock = System.Windows.Forms.DockStyle.Top
            Me.pnlFuelMoist1.Controls.Add(ControlFor_FP_Point__Pcnt_a_shrub_prevday)
            ControlFor_FP_Point__Pcnt_a_shrub_prevday.BringToFront()

            Dim ControlFor_FP_Point__H_fprf_past_day As System.Windows.Forms.Control = Nothing
            ' Eighth in pnlFuelMoist1.
            ControlFor_FP_Point__H_fprf_past_day = PELTALIN.ClassLibrary.WinControls.MethodEntryControls.DataEntryControl.GetAttributeBox(My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.MethodAttribute.FindByMethodAtt_GUID(New System.Guid("904BDF24-0D8B-45C1-B499-9057A73CBE33")), My.Application.CurrentPELTALINDataInstance, PELTALIN.ClassLibrary.WinControls.MethodEntryControls.MethodDataEntryLauncher.AttributeType.MethodAttribute, _FBInfoMethodBindingSource, My.Application.gbl_RegistrationUnitGUID, Nothing)
            ControlFor_FP_Point__H_fprf_past_day.Dock = System.Windows.Forms.DockStyle.Top
            Me.pnlFuelMoist1.Controls.Add(ControlFor_FP_Point__H_fprf_past_day)
            ControlFor_FP_Point__H_fprf_past_day.BringToFront()

            Dim ControlFor_FP_Point__W_pgrass_predds As System.Windows.Forms.Control = Nothing
            ' Ninth and bottom box in pnlFuelMoist1.
            ControlFor_FP_Point__W_pgrass_predds = PELTALIN.ClassLibrary.WinControls.MethodEntryControls.DataEntryControl.GetAttributeBox(My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.MethodAttribute.FindByMethodAtt_GUID(New System.Guid("2B91E6C8-3399-43F1-80D5-3429D2605438")), My.Application.CurrentPELTALINDataInstance, PELTALIN.ClassLibrary.WinControls.MethodEntryControls.MethodDataEntryLauncher.AttributeType.MethodAttribute, _FBInfoMethodBindingSource, My.Application.gbl_RegistrationUnitGUID, Nothing)
            ControlFor_FP_Point__W_pgrass_predds.Dock = System.Windows.Forms.DockStyle.Top
            Me.pnlFuelMoist1.Controls.Add(ControlFor_FP_Point__W_pgrass_predds)
            ControlFor_FP_Point__W_pgrass_predds.BringToFront()

            ' pnlFuelMoist2 ends with ten boxes, the most of any panel in this method, with this
            ' one at the top.
            Dim ControlFor_FP_Point__Pcnt_a_gherb_predds As System.Windows.Forms.Control = Nothing
            ' pnlFuelMoist2 takes the remaining nine fuel fields, from
            ' ControlFor_FP_Point__Pcnt_a_gherb_predds through ControlFor_FP_Point__Len_proll_liv.
            ControlFor_FP_Point__Pcnt_a_gherb_predds = PELTALIN.ClassLibrary.WinControls.MethodEntryControls.DataEntryControl.GetAttributeBox(My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.MethodAttribute.FindByMethodAtt_GUID(New System.Guid("A846E4D0-80D9-4778-BDDD-DFA70777944B")), My.Application.CurrentPELTALINDataInstance, PELTALIN.ClassLibrary.WinControls.MethodEntryControls.MethodDataEntryLauncher.AttributeType.MethodAttribute, _FBInfoMethodBindingSource, My.Application.gbl_RegistrationUnitGUID, Nothing)
            ControlFor_FP_Point__Pcnt_a_gherb_predds.Dock = System.Windows.Forms.DockStyle.Top
            Me.pnlFuelMoist2.Controls.Add(ControlFor_FP_Point__Pcnt_a_gherb_predds)
            ' This is the 43rd box bound to the method source: 33 before the fuel panels, 9 in
            ' pnlFuelMoist1, and this one.
            ControlFor_FP_Point__Pcnt_a_gherb_predds.BringToFront()

            Dim ControlFor_FP_Point__Totl_shrb_liv As System.Windows.Forms.Control = Nothing
            ' Second in pnlFuelMoist2.
            ControlFor_FP_Point__Totl_shrb_liv = PELTALIN.ClassLibrary.WinControls.MethodEntryControls.DataEntryControl.GetAttributeBox(My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.MethodAttribute.FindByMethodAtt_GUID(New System.Guid("ed2b8927-d197-4d12-bd96-3103fd1e0b41")), My.Application.CurrentPELTALINDataInstance, PELTALIN.ClassLibrary.WinControls.MethodEntryControls.MethodDataEntryLauncher.AttributeType.MethodAttribute, _FBInfoMethodBindingSource, My.Application.gbl_RegistrationUnitGUID, Nothing)
            ControlFor_FP_Point__Totl_shrb_liv.Dock = System.Windows.Forms.DockStyle.Top
            Me.pnlFuelMoist2.Controls.Add(ControlFor_FP_Point__Totl_shrb_liv)
            ControlFor_FP_Point__Totl_shrb_liv.BringToFront()

            Dim ControlFor_FP_Point__Conf_conif_liv As System.Windows.Forms.Control = Nothing
            ' Third in pnlFuelMoist2.
            ControlFor_FP_Point__Conf_conif_liv = PELTALIN.ClassLibrary.WinControls.MethodEntryControls.DataEntryControl.GetAttributeBox(My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.MethodAttribute.FindByMethodAtt_GUID(New System.Guid("28a09629-dd42-4ea5-bda0-4c080e704e16")), My.Application.CurrentPELTALINDataInstance, PELTALIN.ClassLibrary.WinControls.MethodEntryControls.MethodDataEntryLauncher.AttributeType.MethodAttribute, _FBInfoMethodBindingSource, My.Application.gbl_RegistrationUnitGUID, Nothing)
            ControlFor_FP_Point__Conf_conif_liv.Dock = System.Windows.Forms.DockStyle.Top
            Me.pnlFuelMoist2.Controls.Add(ControlFor_FP_Point__Conf_conif_liv)
            ControlFor_FP_Point__Conf_conif_liv.BringToFront()

            Dim ControlFor_FP_Point__Conf_decid_liv As System.Windows.Forms.Control = Nothing
            ' Fourth in pnlFuelMoist2, under ControlFor_FP_Point__Conf_conif_liv.
            ControlFor_FP_Point__Conf_decid_liv = PELTALIN.ClassLibrary.WinControls.MethodEntryControls.DataEntryControl.GetAttributeBox(My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.MethodAttribute.FindByMethodAtt_GUID(New System.Guid("0a5ab31f-c4ff-4ddd-90f3-f659b8060e4f")), My.Application.CurrentPELTALINDataInstance, PELTALIN.ClassLibrary.WinControls.MethodEntryControls.MethodDataEntryLauncher.AttributeType.MethodAttribute, _FBInfoMethodBindingSource, My.Application.gbl_RegistrationUnitGUID, Nothing)
            ControlFor_FP_Point__Conf_decid_liv.Dock = System.Windows.Forms.DockStyle.Top
            Me.pnlFuelMoist2.Controls.Add(ControlFor_FP_Point__Conf_decid_liv)
            ControlFor_FP_Point__Conf_decid_liv.BringToFront()

            Dim ControlFor_FP_Point__Totl_herb_liv As System.Windows.Forms.Control = Nothing
            ' Fifth in pnlFuelMoist2.
            ControlFor_FP_Point__Totl_herb_liv = PELTALIN.ClassLibrary.WinControls.MethodEntryControls.DataEntryControl.GetAttributeBox(My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.MethodAttribute.FindByMethodAtt_GUID(New System.Guid("B1110C7A-F901-4914-8D42-3F6E1D996FFF")), My.Application.CurrentPELTALINDataInstance, PELTALIN.ClassLibrary.WinControls.MethodEntryControls.MethodDataEntryLauncher.AttributeType.MethodAttribute, _FBInfoMethodBindingSource, My.Application.gbl_RegistrationUnitGUID, Nothing)
            ControlFor_FP_Point__Totl_herb_liv.Dock = System.Windows.Forms.DockStyle.Top
            Me.pnlFuelMoist2.Controls.Add(ControlFor_FP_Point__Totl_herb_liv)
            ControlFor_FP_Point__Totl_herb_liv.BringToFront()

            Dim ControlFor_FP_Point__Pcnt_herbc_liv As System.Windows.Forms.Control = Nothing
            ' Sixth in pnlFuelMoist2.
            ControlFor_FP_Point__Pcnt_herbc_liv = PELTALIN.ClassLibrary.WinControls.MethodEntryControls.DataEntryControl.GetAttributeBox(My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.MethodAttribute.FindByMethodAtt_GUID(New System.Guid("4f9aa017-6975-4bd9-aaf7-30c22dea8163")), My.Application.CurrentPELTALINDataInstance, PELTALIN.ClassLibrary.WinControls.MethodEntryControls.MethodDataEntryLauncher.AttributeType.MethodAttribute, _FBInfoMethodBindingSource, My.Application.gbl_RegistrationUnitGUID, Nothing)
            ControlFor_FP_Point__Pcnt_herbc_liv.Dock = System.Windows.Forms.DockStyle.Top
            Me.pnlFuelMoist2.Controls.Add(ControlFor_FP_Point__Pcnt_herbc_liv)
            ControlFor_FP_Point__Pcnt_herbc_liv.BringToFront()

            Dim ControlFor_FP_Point__Pcnt_herbdec_liv As System.Windows.Forms.Control = Nothing
            ' Seventh in pnlFuelMoist2. If this block failed, six boxes would remain here, and
            ' both fire-behaviour panels would stay empty.
            ControlFor_FP_Point__Pcnt_herbdec_liv = PELTALIN.ClassLibrary.WinControls.MethodEntryControls.DataEntryControl.GetAttributeBox(My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.MethodAttribute.FindByMethodAtt_GUID(New System.Guid("22ca85de-7bb9-410a-9d3b-6c4204d73fb3")), My.Application.CurrentPELTALINDataInstance, PELTALIN.ClassLibrary.WinControls.MethodEntryControls.MethodDataEntryLauncher.AttributeType.MethodAttribute, _FBInfoMethodBindingSource, My.Application.gbl_RegistrationUnitGUID, Nothing)
            ControlFor_FP_Point__Pcnt_herbdec_liv.Dock = System.Windows.Forms.DockStyle.Top
            Me.pnlFuelMoist2.Controls.Add(ControlFor_FP_Point__Pcnt_herbdec_liv)
            ControlFor_FP_Point__Pcnt_herbdec_liv.BringToFront()

            Dim ControlFor_FP_Point__Consist_herb_liv As System.Windows.Forms.Control = Nothing
            ' Eighth in pnlFuelMoist2.
            ControlFor_FP_Point__Consist_herb_liv = PELTALIN.ClassLibrary.WinControls.MethodEntryControls.DataEntryControl.GetAttributeBox(My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.MethodAttribute.FindByMethodAtt_GUID(New System.Guid("1BB992C7-3089-4828-A6A6-D7479AE14EAA")), My.Application.CurrentPELTALINDataInstance, PELTALIN.ClassLibrary.WinControls.MethodEntryControls.MethodDataEntryLauncher.AttributeType.MethodAttribute, _FBInfoMethodBindingSource, My.Application.gbl_RegistrationUnitGUID, Nothing)
            ControlFor_FP_Point__Consist_herb_liv.Dock = System.Windows.Forms.DockStyle.Top
            Me.pnlFuelMoist2.Controls.Add(ControlFor_FP_Point__Consist_herb_liv)
            ControlFor_FP_Point__Consist_herb_liv.BringToFront()

            Dim ControlFor_FP_Point__Dia_proll_liv As System.Windows.Forms.Control = Nothing
            ' Ninth in pnlFuelMoist2.
            ControlFor_FP_Point__Dia_proll_liv = PELTALIN.ClassLibrary.WinControls.MethodEntryControls.DataEntryControl.GetAttributeBox(My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.MethodAttribute.FindByMethodAtt_GUID(New System.Guid("276609f9-64d8-4856-8e16-a2777866587c")), My.Application.CurrentPELTALINDataInstance, PELTALIN.ClassLibrary.WinControls.MethodEntryControls.MethodDataEntryLauncher.AttributeType.MethodAttribute, _FBInfoMethodBindingSource, My.Application.gbl_RegistrationUnitGUID, Nothing)
            ControlFor_FP_Point__Dia_proll_liv.Dock = System.Windows.Forms.DockStyle.Top
            Me.pnlFuelMoist2.Controls.Add(ControlFor_FP_Point__Dia_proll_liv)
            ControlFor_FP_Point__Dia_proll_liv.BringToFront()

            Dim ControlFor_FP_Point__Len_proll_liv As System.Windows.Forms.Control = Nothing
            ' Tenth and bottom box of pnlFuelMoist2. The two fuel panels together hold 19 boxes.
            ControlFor_FP_Point__Len_proll_liv = PELTALIN.ClassLibrary.WinControls.MethodEntryControls.DataEntryControl.GetAttributeBox(My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.MethodAttribute.FindByMethodAtt_GUID(New System.Guid("1124f56d-054e-429e-9493-729c42a71b65")), My.Application.CurrentPELTALINDataInstance, PELTALIN.ClassLibrary.WinControls.MethodEntryControls.MethodDataEntryLauncher.AttributeType.MethodAttribute, _FBInfoMethodBindingSource, My.Application.gbl_RegistrationUnitGUID, Nothing)
            ControlFor_FP_Point__Len_proll_liv.Dock = System.Windows.Forms.DockStyle.Top
            Me.pnlFuelMoist2.Controls.Add(ControlFor_FP_Point__Len_proll_liv)
            ControlFor_FP_Point__Len_proll_liv.BringToFront()

            ' pnlFireBehave1 is empty before this block, so ControlFor_FP_Point__Burnable becomes
            ' its first child and docks at the top.
            Dim ControlFor_FP_Point__Burnable As System.Windows.Forms.Control = Nothing
            ' pnlFireBehave1 takes seven fields, from ControlFor_FP_Point__Burnable through
            ' ControlFor_FP_Point__Rate_of_Spread.
            ControlFor_FP_Point__Burnable = PELTALIN.ClassLibrary.WinControls.MethodEntryControls.DataEntryControl.GetAttributeBox(My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.MethodAttribute.FindByMethodAtt_GUID(New System.Guid("b2a30d19-5298-4a2b-9235-5cedf225fabe")), My.Application.CurrentPELTALINDataInstance, PELTALIN.ClassLibrary.WinControls.MethodEntryControls.MethodDataEntryLauncher.AttributeType.MethodAttribute, _FBInfoMethodBindingSource, My.Application.gbl_RegistrationUnitGUID, Nothing)
            ControlFor_FP_Point__Burnable.Dock = System.Windows.Forms.DockStyle.Top
            Me.pnlFireBehave1.Controls.Add(ControlFor_FP_Point__Burnable)
            ControlFor_FP_Point__Burnable.BringToFront()

            Dim ControlFor_FP_Point__Flame_Length As System.Windows.Forms.Control = Nothing
            ' Second in pnlFireBehave1, under ControlFor_FP_Point__Burnable.
            ControlFor_FP_Point__Flame_Length = PELTALIN.ClassLibrary.WinControls.MethodEntryControls.DataEntryControl.GetAttributeBox(My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.MethodAttribute.FindByMethodAtt_GUID(New System.Guid("94D15529-EC75-4A6E-96AB-090A0E6EF019")), My.Application.CurrentPELTALINDataInstance, PELTALIN.ClassLibrary.WinControls.MethodEntryControls.MethodDataEntryLauncher.AttributeType.MethodAttribute, _FBInfoMethodBindingSource, My.Application.gbl_RegistrationUnitGUID, Nothing)
            ControlFor_FP_Point__Flame_Length.Dock = System.Windows.Forms.DockStyle.Top
            Me.pnlFireBehave1.Controls.Add(ControlFor_FP_Point__Flame_Length)
            ControlFor_FP_Point__Flame_Length.BringToFront()

            Dim ControlFor_FP_Point__Scorched As System.Windows.Forms.Control = Nothing
            ' Third in pnlFireBehave1.
            ControlFor_FP_Point__Scorched = PELTALIN.ClassLibrary.WinControls.MethodEntryControls.DataEntryControl.GetAttributeBox(My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.MethodAttribute.FindByMethodAtt_GUID(New System.Guid("31516582-4B80-4176-876D-5CF37EF3A96E")), My.Application.CurrentPELTALINDataInstance, PELTALIN.ClassLibrary.WinControls.MethodEntryControls.MethodDataEntryLauncher.AttributeType.MethodAttribute, _FBInfoMethodBindingSource, My.Application.gbl_RegistrationUnitGUID, Nothing)
            ControlFor_FP_Point__Scorched.Dock = System.Windows.Forms.DockStyle.Top
            Me.pnlFireBehave1.Controls.Add(ControlFor_FP_Point__Scorched)
            ControlFor_FP_Point__Scorched.BringToFront()

            Dim ControlFor_FP_Point__pcnt_cnpy_consumed As System.Windows.Forms.Control = Nothing
            ' Fourth in pnlFireBehave1, the middle one of its seven boxes.
            ControlFor_FP_Point__pcnt_cnpy_consumed = PELTALIN.ClassLibrary.WinControls.MethodEntryControls.DataEntryControl.GetAttributeBox(My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.MethodAttribute.FindByMethodAtt_GUID(New System.Guid("3FD7E49D-02D5-4A91-A67C-9809F0BDDF34")), My.Application.CurrentPELTALINDataInstance, PELTALIN.ClassLibrary.WinControls.MethodEntryControls.MethodDataEntryLauncher.AttributeType.MethodAttribute, _FBInfoMethodBindingSource, My.Application.gbl_RegistrationUnitGUID, Nothing)
            ControlFor_FP_Point__pcnt_cnpy_consumed.Dock = System.Windows.Forms.DockStyle.Top
            Me.pnlFireBehave1.Controls.Add(ControlFor_FP_Point__pcnt_cnpy_consumed)
            ControlFor_FP_Point__pcnt_cnpy_consumed.BringToFront()


            Dim ControlFor_FP_Point__Ht_crown_scor As System.Windows.Forms.Control = Nothing
            ' Fifth in pnlFireBehave1. The blank lines before this block do not affect position.
            ControlFor_FP_Point__Ht_crown_scor = PELTALIN.ClassLibrary.WinControls.MethodEntryControls.DataEntryControl.GetAttributeBox(My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.MethodAttribute.FindByMethodAtt_GUID(New System.Guid("EA3D5BB3-8C02-4FD4-ACCE-A95B4C6F826B")), My.Application.CurrentPELTALINDataInstance, PELTALIN.ClassLibrary.WinControls.MethodEntryControls.MethodDataEntryLauncher.AttributeType.MethodAttribute, _FBInfoMethodBindingSource, My.Application.gbl_RegistrationUnitGUID, Nothing)
            ControlFor_FP_Point__Ht_crown_scor.Dock = System.Windows.Forms.DockStyle.Top
            Me.pnlFireBehave1.Controls.Add(ControlFor_FP_Point__Ht_crown_scor)
            ControlFor_FP_Point__Ht_crown_scor.BringToFront()

            Dim ControlFor_FP_Point__pcnt_cons_line_len As System.Windows.Forms.Control = Nothing
            ' Sixth in pnlFireBehave1.
            ControlFor_FP_Point__pcnt_cons_line_len = PELTALIN.ClassLibrary.WinControls.MethodEntryControls.DataEntryControl.GetAttributeBox(My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.MethodAttribute.FindByMethodAtt_GUID(New System.Guid("9956018B-2876-4CC1-893A-76EE424BEADC")), My.Application.CurrentPELTALINDataInstance, PELTALIN.ClassLibrary.WinControls.MethodEntryControls.MethodDataEntryLauncher.AttributeType.MethodAttribute, _FBInfoMethodBindingSource, My.Application.gbl_RegistrationUnitGUID, Nothing)
            ControlFor_FP_Point__pcnt_cons_line_len.Dock = System.Windows.Forms.DockStyle.Top
            Me.pnlFireBehave1.Controls.Add(ControlFor_FP_Point__pcnt_cons_line_len)
            ControlFor_FP_Point__pcnt_cons_line_len.BringToFront()

            Dim ControlFor_FP_Point__Rate_of_Spread As System.Windows.Forms.Control = Nothing
            ' Seventh and bottom box of pnlFireBehave1.
            ControlFor_FP_Point__Rate_of_Spread = PELTALIN.ClassLibrary.WinControls.MethodEntryControls.DataEntryControl.GetAttributeBox(My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.MethodAttribute.FindByMethodAtt_GUID(New System.Guid("44146C38-E064-4D39-8802-2279839AE398")), My.Application.CurrentPELTALINDataInstance, PELTALIN.ClassLibrary.WinControls.MethodEntryControls.MethodDataEntryLauncher.AttributeType.MethodAttribute, _FBInfoMethodBindingSource, My.Application.gbl_RegistrationUnitGUID, Nothing)
            ControlFor_FP_Point__Rate_of_Spread.Dock = System.Windows.Forms.DockStyle.Top
            Me.pnlFireBehave1.Controls.Add(ControlFor_FP_Point__Rate_of_Spread)
            ' pnlFireBehave1 now reads [Rate_of_Spread, pcnt_cons_line_len, Ht_crown_scor,
            ' pcnt_cnpy_consumed, Scorched, Flame_Length, Burnable] from index 0.
            ControlFor_FP_Point__Rate_of_Spread.BringToFront()

            ' First of six children of pnlFireBehave2, at its top.
            Dim ControlFor_FP_Point__Fireline_int As System.Windows.Forms.Control = Nothing
            ' pnlFireBehave2 takes six fields, from ControlFor_FP_Point__Fireline_int through
            ' ControlFor_FP_Point__Cons_duf.
            ControlFor_FP_Point__Fireline_int = PELTALIN.ClassLibrary.WinControls.MethodEntryControls.DataEntryControl.GetAttributeBox(My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.MethodAttribute.FindByMethodAtt_GUID(New System.Guid("8F68C965-8B70-46A0-B654-440732B3F9C9")), My.Application.CurrentPELTALINDataInstance, PELTALIN.ClassLibrary.WinControls.MethodEntryControls.MethodDataEntryLauncher.AttributeType.MethodAttribute, _FBInfoMethodBindingSource, My.Application.gbl_RegistrationUnitGUID, Nothing)
            ControlFor_FP_Point__Fireline_int.Dock = System.Windows.Forms.DockStyle.Top
            Me.pnlFireBehave2.Controls.Add(ControlFor_FP_Point__Fireline_int)
            ControlFor_FP_Point__Fireline_int.BringToFront()

            Dim ControlFor_FP_Point__Com_sev As System.Windows.Forms.Control = Nothing
            ' Second in pnlFireBehave2.
            ControlFor_FP_Point__Com_sev = PELTALIN.ClassLibrary.WinControls.MethodEntryControls.DataEntryControl.GetAttributeBox(My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.MethodAttribute.FindByMethodAtt_GUID(New System.Guid("c4f4d9e3-7641-49a5-ad80-8ea32b05e3f9")), My.Application.CurrentPELTALINDataInstance, PELTALIN.ClassLibrary.WinControls.MethodEntryControls.MethodDataEntryLauncher.AttributeType.MethodAttribute, _FBInfoMethodBindingSource, My.Application.gbl_RegistrationUnitGUID, Nothing)
            ControlFor_FP_Point__Com_sev.Dock = System.Windows.Forms.DockStyle.Top
            Me.pnlFireBehave2.Controls.Add(ControlFor_FP_Point__Com_sev)
            ControlFor_FP_Point__Com_sev.BringToFront()

            Dim ControlFor_FP_Point__Fuel_cons_t As System.Windows.Forms.Control = Nothing
            ' Third in pnlFireBehave2.
            ControlFor_FP_Point__Fuel_cons_t = PELTALIN.ClassLibrary.WinControls.MethodEntryControls.DataEntryControl.GetAttributeBox(My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.MethodAttribute.FindByMethodAtt_GUID(New System.Guid("04f9480d-ff1c-4af8-87ba-e68e9af119ab")), My.Application.CurrentPELTALINDataInstance, PELTALIN.ClassLibrary.WinControls.MethodEntryControls.MethodDataEntryLauncher.AttributeType.MethodAttribute, _FBInfoMethodBindingSource, My.Application.gbl_RegistrationUnitGUID, Nothing)
            ControlFor_FP_Point__Fuel_cons_t.Dock = System.Windows.Forms.DockStyle.Top
            Me.pnlFireBehave2.Controls.Add(ControlFor_FP_Point__Fuel_cons_t)
            ControlFor_FP_Point__Fuel_cons_t.BringToFront()

            Dim ControlFor_FP_Point__Total_sev As System.Windows.Forms.Control = Nothing
            ' Fourth in pnlFireBehave2.
            ControlFor_FP_Point__Total_sev = PELTALIN.ClassLibrary.WinControls.MethodEntryControls.DataEntryControl.GetAttributeBox(My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.MethodAttribute.FindByMethodAtt_GUID(New System.Guid("84B28042-6455-4C4E-A46F-622168A645ED")), My.Application.CurrentPELTALINDataInstance, PELTALIN.ClassLibrary.WinControls.MethodEntryControls.MethodDataEntryLauncher.AttributeType.MethodAttribute, _FBInfoMethodBindingSource, My.Application.gbl_RegistrationUnitGUID, Nothing)
            ControlFor_FP_Point__Total_sev.Dock = System.Windows.Forms.DockStyle.Top
            Me.pnlFireBehave2.Controls.Add(ControlFor_FP_Point__Total_sev)
            ControlFor_FP_Point__Total_sev.BringToFront()

            Dim ControlFor_FP_Point__B_depth As System.Windows.Forms.Control = Nothing
            ' Fifth in pnlFireBehave2.
            ControlFor_FP_Point__B_depth = PELTALIN.ClassLibrary.WinControls.MethodEntryControls.DataEntryControl.GetAttributeBox(My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.MethodAttribute.FindByMethodAtt_GUID(New System.Guid("7DBD00B6-06CE-4C90-8420-00D081DACC85")), My.Application.CurrentPELTALINDataInstance, PELTALIN.ClassLibrary.WinControls.MethodEntryControls.MethodDataEntryLauncher.AttributeType.MethodAttribute, _FBInfoMethodBindingSource, My.Application.gbl_RegistrationUnitGUID, Nothing)
            ControlFor_FP_Point__B_depth.Dock = System.Windows.Forms.DockStyle.Top
            Me.pnlFireBehave2.Controls.Add(ControlFor_FP_Point__B_depth)
            ControlFor_FP_Point__B_depth.BringToFront()

            Dim ControlFor_FP_Point__Cons_duf As System.Windows.Forms.Control = Nothing
            ' Sixth and bottom box of pnlFireBehave2. It is the 65th box bound to the method
            ' source.
            ControlFor_FP_Point__Cons_duf = PELTALIN.ClassLibrary.WinControls.MethodEntryControls.DataEntryControl.GetAttributeBox(My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.MethodAttribute.FindByMethodAtt_GUID(New System.Guid("19e7971f-7524-45da-8d4a-6bcdd611f2ab")), My.Application.CurrentPELTALINDataInstance, PELTALIN.ClassLibrary.WinControls.MethodEntryControls.MethodDataEntryLauncher.AttributeType.MethodAttribute, _FBInfoMethodBindingSource, My.Application.gbl_RegistrationUnitGUID, Nothing)
            ControlFor_FP_Point__Cons_duf.Dock = System.Windows.Forms.DockStyle.Top
            Me.pnlFireBehave2.Controls.Add(ControlFor_FP_Point__Cons_duf)
            ControlFor_FP_Point__Cons_duf.BringToFront()

            ' pnlUvar1 takes this box and the next one. This one docks on top.
            Dim ControlFor_FP_Point__Ign_phase As System.Windows.Forms.Control = Nothing
            ' pnlUvar1 holds the two ignition fields. pnlUvar2 below holds a single field.
            ControlFor_FP_Point__Ign_phase = PELTALIN.ClassLibrary.WinControls.MethodEntryControls.DataEntryControl.GetAttributeBox(My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.MethodAttribute.FindByMethodAtt_GUID(New System.Guid("FE896079-FD7F-42A7-BAF4-10E68B74F29F")), My.Application.CurrentPELTALINDataInstance, PELTALIN.ClassLibrary.WinControls.MethodEntryControls.MethodDataEntryLauncher.AttributeType.MethodAttribute, _FBInfoMethodBindingSource, My.Application.gbl_RegistrationUnitGUID, Nothing)
            ControlFor_FP_Point__Ign_phase.Dock = System.Windows.Forms.DockStyle.Top
            Me.pnlUvar1.Controls.Add(ControlFor_FP_Point__Ign_phase)
            ControlFor_FP_Point__Ign_phase.BringToFront()

            Dim ControlFor_FP_Point__Ign_agent As System.Windows.Forms.Control = Nothing
            ' Second and bottom box in pnlUvar1.
            ControlFor_FP_Point__Ign_agent = PELTALIN.ClassLibrary.WinControls.MethodEntryControls.DataEntryControl.GetAttributeBox(My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.MethodAttribute.FindByMethodAtt_GUID(New System.Guid("B0006946-ACAD-458E-B47B-8811F29F771F")), My.Application.CurrentPELTALINDataInstance, PELTALIN.ClassLibrary.WinControls.MethodEntryControls.MethodDataEntryLauncher.AttributeType.MethodAttribute, _FBInfoMethodBindingSource, My.Application.gbl_RegistrationUnitGUID, Nothing)
            ControlFor_FP_Point__Ign_agent.Dock = System.Windows.Forms.DockStyle.Top
            Me.pnlUvar1.Controls.Add(ControlFor_FP_Point__Ign_agent)
            ControlFor_FP_Point__Ign_agent.BringToFront()

            Dim ControlFor_FP_Point__Poss_start_ign As System.Windows.Forms.Control = Nothing
            ' ControlFor_FP_Point__Poss_start_ign is the 68th box built with
            ' _FBInfoMethodBindingSource and the 74th GetAttributeBox call overall. Every one of
            ' those calls must return a control for the comments box below to be created.
            ControlFor_FP_Point__Poss_start_ign = PELTALIN.ClassLibrary.WinControls.MethodEntryControls.DataEntryControl.GetAttributeBox(My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.MethodAttribute.FindByMethodAtt_GUID(New System.Guid("7F21944E-AE3D-45FB-90DF-12082D691764")), My.Application.CurrentPELTALINDataInstance, PELTALIN.ClassLibrary.WinControls.MethodEntryControls.MethodDataEntryLauncher.AttributeType.MethodAttribute, _FBInfoMethodBindingSource, My.Application.gbl_RegistrationUnitGUID, Nothing)
            ControlFor_FP_Point__Poss_start_ign.Dock = System.Windows.Forms.DockStyle.Top
            ' This is the only child this method adds to pnlUvar2.
            Me.pnlUvar2.Controls.Add(ControlFor_FP_Point__Poss_start_ign)
            ControlFor_FP_Point__Poss_start_ign.BringToFront()

            '***********End Method Attribute Panels********************
            Dim txt As New PELTALIN.ClassLibrary.WinControls.MethodEntryControls.AttributeControls.RichTextBoxAttributeControl(_FBInfoMethodBindingSource, My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.MethodAttribute.FindByMethodAtt_GUID(New System.Guid("9d8fee52-fe26-493a-8b00-bdfdf6855349")).MethodAtt_FieldName, My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.MethodAttribute.FindByMethodAtt_GUID(New System.Guid("9d8fee52-fe26-493a-8b00-bdfdf6855349")).MethodAtt_Caption, New System.Guid("9d8fee52-fe26-493a-8b00-bdfdf6855349"), My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.MethodAttribute)
            ' The comments control above is built directly as a RichTextBoxAttributeControl rather
            ' than through GetAttributeBox. Its field name, caption and key all come from one GUID
            ' written three times, so all three copies must change together. If no MethodAttribute
            ' row has that GUID, the lookup returns Nothing and reading MethodAtt_FieldName
            ' throws, which skips everything below. It is docked Fill, so it takes whatever space
            ' is left in gbxComments.
            txt.Dock = System.Windows.Forms.DockStyle.Fill
            ' BringToFront gives txt index 0, so with Fill docking it is laid out after any Top,
            ' Bottom, Left or Right docked siblings in gbxComments and gets only the area they
            ' leave.
            gbxComments.Controls.Add(txt)
            txt.BringToFront()
            ' The caption label is found by its control name. ControlCollection returns Nothing
            ' for a name it does not hold, so renaming that child makes this line throw into the
            ' Catch.
            txt.Controls("lblAttributeCaption").Visible = False


            ' Both tables are registered only after every field control exists, method table first
            ' and then sample table. An exception anywhere above skips both registrations and
            ' ShowErrors.
            Me.AddDataTable(_FBInfoTableAdapter.MethodAttributeDataTable)
            ' Each AddDataTable call receives a table from the same adapter that feeds both
            ' binding sources, so the base control and the boxes work on the same two table
            ' objects. ShowErrors runs only after both calls return.
            Me.AddDataTable(_FBInfoTableAdapter.SampleAttributeDataTable)

            ' ShowErrors runs last, after both tables have been registered with the base control.
            ShowErrors()
        Catch ex As Exception
            ' Any exception from the setup ends here and does not leave Load. The control still
            ' shows, holding only the fields created before the failure.
            PELTALIN.ErrorModule.ExceptionHandling.LogExceptionInFormLoad(ex, False)
        End Try

    End Sub

End Class
End Namespace
