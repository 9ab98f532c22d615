' Builds the data entry screen for one method's attributes when the control loads. It first looks
' up a protocol row and a method row by fixed GUIDs. It then asks the data table factory for a
' table adapter that holds that method's sample-attribute and method-attribute tables, and binds
' each table to its own BindingSource. Input boxes are created one per attribute GUID through
' DataEntryControl.GetAttributeBox and stacked into named panels, and one more method attribute
' gets a rich text box. Sample boxes share the sample source, while the method boxes, the comments
' box and the navigator share the method source. Both tables are then handed to the base builder
' control and ShowErrors runs; any exception stops the build and is logged.
Imports PELTALIN.DataCapture.PDA.PDADataModule
Imports PELTALIN.ClassLibrary.WinControls.MethodEntryControls
Imports PELTALIN.ClassLibrary.WinControls.MethodEntryControls.AttributeControls
Imports PELTALIN.DataAccessModule.ProtocolManagerDataAccess

Namespace WinControls.DataEntry
Partial Public Class DataEntry_FireBehaviorMetricProtocolEntryControl
    Inherits PELTALIN.ClassLibrary.WinControls.AbstractBuilderControl

    ''' <summary>
    ''' The Handles clause wires this to the control's Load event, so it runs on Load whatever its
    ''' name says. The order of steps matters: the adapter must exist before the binding sources can
    ''' wrap its tables, and the sources must exist before any box is built against them. The tables
    ''' are registered with the base class only after every box has been placed, so a failure at any
    ''' earlier step skips the later steps, including AddDataTable and ShowErrors.
    ''' </summary>
    Private Sub DataEntry_SingleMethodEntryControl_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' One Try covers the whole build. If a FindBy lookup returns Nothing and a member is then
        ' read from it, or GetAttributeBox returns Nothing and Dock is set on it, a
        ' NullReferenceException is thrown. Control then jumps straight to the Catch, and only the
        ' boxes added before that point are left on screen.
        Try
            ' FindByProtocol_GUID searches the typed Protocol table by primary key and returns
            ' Nothing when no row matches. The result is kept in _ProtocolRow; nothing later in
            ' this method reads it.
            _ProtocolRow = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.Protocol.FindByProtocol_GUID(New Guid("1407180B-AFA0-4D57-AEE1-E234250A7565"))
            ' The method row has to be found before the factory call that follows, because that
            ' call receives it to build the adapter for this method. If no row matches, Nothing is
            ' passed on to GetDataTableTableAdapter unchanged.
            _FBInfoMetricMethodRow = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.Method.FindByMethod_GUID(New Guid("03F28654-9001-4E77-98B4-547424089A58"))
            'GetDataTable
            _FBInfoMetricTableAdapter = My.Application.CurrentPELTALINDataInstance.DataTableFactory.GetDataTableTableAdapter(My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance, _FBInfoMetricMethodRow, _SampleEventRow, My.Application.CurrentPELTALINDataInstance)
            ' The adapter comes from the factory call just above, built from the protocol data
            ' instance, the method row, _SampleEventRow and the current data instance. It supplies
            ' both tables used by the rest of this method. Its BeginCollection event is routed
            ' here to _DataTableTableAdapter_BeginCollection. The subscription is made during
            ' Load, before the screen is shown.
            AddHandler _FBInfoMetricTableAdapter.BeginCollection, AddressOf _DataTableTableAdapter_BeginCollection

            'need to set the bingdingsource datamember property to nothing for FireBehaviorSampleBindingSource

            _FBInfoMetricSampleBindingSource = New BindingSource()

            ' BindingComplete is subscribed before DataSource is set and before this source is
            ' passed to any attribute box. That way the shared BindingSource_BindingComplete
            ' handler sees binding operations on the sample source from the start.
            AddHandler _FBInfoMetricSampleBindingSource.BindingComplete, AddressOf BindingSource_BindingComplete
            ' This source lists the adapter's sample-attribute table. Each of the six boxes built
            ' with AttributeType.Sample receives this same source, so all six show and edit the
            ' row at this source's current Position.
            _FBInfoMetricSampleBindingSource.DataSource = _FBInfoMetricTableAdapter.SampleAttributeDataTable
            ' When DataSource is a DataTable, an empty DataMember makes the source list the
            ' table's own rows (through its default view). A non-empty name would instead have to
            ' match a member of the table, such as a relation.
            _FBInfoMetricSampleBindingSource.DataMember = ""

            'need to set the bingdingsource datamember property to nothing
            _FBInfoMetricMethodBindingSource = New BindingSource()
            ' The method source uses the same BindingComplete handler as the sample source; the
            ' sender argument tells the two apart.
            AddHandler _FBInfoMetricMethodBindingSource.BindingComplete, AddressOf BindingSource_BindingComplete
            ' This source wraps the method-attribute table. It is shared by 68 boxes built through
            ' GetAttributeBox with AttributeType.Method and by the rich text box in gbxComments,
            ' so all of them follow this source's Position together.
            _FBInfoMetricMethodBindingSource.DataSource = _FBInfoMetricTableAdapter.MethodAttributeDataTable()
            ' DataMember is cleared for the same reason as on the sample source: the source has to
            ' list the method-attribute table's rows directly.
            _FBInfoMetricMethodBindingSource.DataMember = ""
            ' Only the method source is attached to the navigator. Moving from the first row to
            ' the second with it changes the method source's Position, so the method boxes and the
            ' comments box then show the second row. The six sample boxes stay on the sample
            ' source's current row.
            Me.bindNavFBInfoMetricMethAttr.BindingSource = _FBInfoMetricMethodBindingSource


            ' This checks whether the sample-attribute table already holds rows when the screen
            ' opens. DataRowCollection.Count also includes rows marked deleted but not yet
            ' accepted. With zero rows the button keeps the Checked state it was given in the
            ' designer.
            If _FBInfoMetricTableAdapter.SampleAttributeDataTable.Rows.Count > 0 Then

                ' When sample data already exists, the begin-collection button starts out checked.
                btnBeginCollection.Checked = True

            End If

            ' One variable is reused for every box. Reassigning it does not discard the previous
            ' box, because Controls.Add has already placed that box in its panel's Controls
            ' collection, which keeps a reference to it.
            Dim attributeBox As Control

            'Sample Attribute 
            '============================
            'PlotTypeGUID = 188A4153-50FC-4ACA-AA77-260BA758C41C
            '============================
            'PlotRad_m = 74fd98bd-45d4-4f35-aea9-b720d0b04382
            '============================
            'PlotSize_ac = 9fc0d956-f5b3-45f9-9db0-a18dbdbe7c21
            '============================
            'PlotSize_m2 = 7dfcf11e-86eb-483b-b812-fe2b72dfdad4
            '============================
            'Slope_Pct = 7784b541-675b-46e7-8891-bf292057dbbf
            '============================
            'Aspect_Deg = 4464733a-4dcb-4d4e-9b1d-0b965e9f97eb
            '============================
            attributeBox = DataEntryControl.GetAttributeBox(My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.SampleAttribute.FindBySampleAtt_GUID(New Guid("188A4153-50FC-4ACA-AA77-260BA758C41C")), My.Application.CurrentPELTALINDataInstance, MethodDataEntryLauncher.AttributeType.Sample, _FBInfoMetricSampleBindingSource, My.Application.gbl_RegistrationUnitGUID(), Nothing)
            ' Dock Top stretches the box across the panel's width at its own height and stacks it
            ' against the other top-docked controls. Which box sits highest depends on z-order,
            ' which the next two lines set.
            attributeBox.Dock = DockStyle.Top
            ' Controls.Add appends the box to the end of pnlSampAttr's collection, which is the
            ' back of the z-order. Of the six sample boxes, three go to pnlSampAttr and three to
            ' pnlSampAttr1.
            pnlSampAttr.Controls.Add(attributeBox)
            ' Docked controls are laid out from the back of the z-order forward. BringToFront
            ' moves the new box to the front, so it is docked last and sits below the boxes added
            ' before it. For example, the boxes for 188A4153, 74fd98bd and 9fc0d956 end up top to
            ' bottom in that order. Without BringToFront the order would be reversed, with the
            ' last-added box on top.
            attributeBox.BringToFront()
            ' Sample boxes look up their attribute in the protocol dataset's SampleAttribute
            ' table, whereas method boxes use its MethodAttribute table. A GUID looked up in the
            ' wrong table returns Nothing, and that Nothing is what GetAttributeBox receives.
            attributeBox = DataEntryControl.GetAttributeBox(My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.SampleAttribute.FindBySampleAtt_GUID(New Guid("74fd98bd-45d4-4f35-aea9-b720d0b04382")), My.Application.CurrentPELTALINDataInstance, MethodDataEntryLauncher.AttributeType.Sample, _FBInfoMetricSampleBindingSource, My.Application.gbl_RegistrationUnitGUID(), Nothing)
            attributeBox.Dock = DockStyle.Top
            ' This is the second box in pnlSampAttr, so it lands below the 188A4153 box. Every
            ' later GetAttributeBox call repeats the same get, dock, add, bring-to-front steps,
            ' changing only the GUID, the attribute type, the binding source and the target panel.
            pnlSampAttr.Controls.Add(attributeBox)
            attributeBox.BringToFront()
            ' This is the third and last box sent to pnlSampAttr, and it sits at the bottom of
            ' that panel's stack.
            attributeBox = DataEntryControl.GetAttributeBox(My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.SampleAttribute.FindBySampleAtt_GUID(New Guid("9fc0d956-f5b3-45f9-9db0-a18dbdbe7c21")), My.Application.CurrentPELTALINDataInstance, MethodDataEntryLauncher.AttributeType.Sample, _FBInfoMetricSampleBindingSource, My.Application.gbl_RegistrationUnitGUID(), Nothing)
            attributeBox.Dock = DockStyle.Top
            pnlSampAttr.Controls.Add(attributeBox)
            attributeBox.BringToFront()
            attributeBox = DataEntryControl.GetAttributeBox(My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.SampleAttribute.FindBySampleAtt_GUID(New Guid("7dfcf11e-86eb-483b-b812-fe2b72dfdad4")), My.Application.CurrentPELTALINDataInstance, MethodDataEntryLauncher.AttributeType.Sample, _FBInfoMetricSampleBindingSource, My.Application.gbl_RegistrationUnitGUID(), Nothing)
            attributeBox.Dock = DockStyle.Top
            ' From here the next three sample boxes go to pnlSampAttr1, which starts with no
            ' attribute boxes. The 7dfcf11e box is therefore the top of that stack, followed by
            ' 7784b541 and 4464733a.
            pnlSampAttr1.Controls.Add(attributeBox)
            attributeBox.BringToFront()
            attributeBox = DataEntryControl.GetAttributeBox(My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.SampleAttribute.FindBySampleAtt_GUID(New Guid("7784b541-675b-46e7-8891-bf292057dbbf")), My.Application.CurrentPELTALINDataInstance, MethodDataEntryLauncher.AttributeType.Sample, _FBInfoMetricSampleBindingSource, My.Application.gbl_RegistrationUnitGUID(), Nothing)
            attributeBox.Dock = DockStyle.Top
            pnlSampAttr1.Controls.Add(attributeBox)
            attributeBox.BringToFront()
            attributeBox = DataEntryControl.GetAttributeBox(My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.SampleAttribute.FindBySampleAtt_GUID(New Guid("4464733a-4dcb-4d4e-9b1d-0b965e9f97eb")), My.Application.CurrentPELTALINDataInstance, MethodDataEntryLauncher.AttributeType.Sample, _FBInfoMetricSampleBindingSource, My.Application.gbl_RegistrationUnitGUID(), Nothing)
            attributeBox.Dock = DockStyle.Top
            ' The 4464733a box is the last sample box. From the next box onward every attribute
            ' uses the method source.
            pnlSampAttr1.Controls.Add(attributeBox)
            attributeBox.BringToFront()



            'DateCollected_MM/DD/YYYY ECB88CCD-045F-448E-BCFC-7232B572186B
            '============================
            'TimeCollected_MilitaryTime hh:mm B08A9FB4-B141-46D7-8829-CD9D97D47D21
            '============================
            'CrewName D72E727B-3A99-4B5E-A57C-29A97D7E1716
            '============================
            'RefID 022D1C08-0473-4A80-AE80-3344935364F6
            '============================
            'LocationDescription BF0303E9-E32A-48EB-A07D-D104A4AC172F
            '============================
            'Location_Zone 82D5F8A1-795E-437A-AAA2-7C1272245AD5
            '============================
            'Location_Easting C6B524E2-E29C-463F-A213-944B04EE2490
            '============================
            'Location_End_Easting DAF11565-BE41-430C-AE3E-C143FBE301C5
            '============================
            'Location_North150C437F-A2E5-4467-9832-D7F8A0669836
            '============================
            'Location_End_North F1B22D6F-4F23-4E22-BF2F-097746424CB7
            '============================
            'Elevation_m 7440CAB9-87BC-4901-B6FA-8E6BD36CC8FB
            '============================
            'Temperature_DegF F5BF3435-14C5-4CB2-A63B-837EB103DC2C
            '============================
            'Relative_Humidity_Pct 098d69ae-a7da-4f5e-a35b-bb95800e8390
            '============================
            'Plot_Slope_Pct 0A99CE16-4958-4B19-AEA2-366D4AADB646
            '============================
            'Plot_Aspect_Deg 61679188-A0E9-4E5C-974A-56D21CCAF859
            '============================
            'Wind_Speed_mph 715ECF26-BD60-40D8-BA91-E5784CC9C231
            '============================
            'RegTreat86E55ADE-5FF9-4AC0-8B39-FB7BBD4859DF
            '============================
            attributeBox = DataEntryControl.GetAttributeBox(My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.MethodAttribute.FindByMethodAtt_GUID(New Guid("ECB88CCD-045F-448E-BCFC-7232B572186B")), My.Application.CurrentPELTALINDataInstance, MethodDataEntryLauncher.AttributeType.Method, _FBInfoMetricMethodBindingSource, My.Application.gbl_RegistrationUnitGUID(), Nothing)
            ' This is the first method box: from here on every GetAttributeBox call passes
            ' AttributeType.Method and the method source. These boxes therefore edit the method
            ' row at the navigator's current position.
            attributeBox.Dock = DockStyle.Top
            ' This date box is the only attribute box in this method on which Select is called,
            ' and the call comes before the box is added to its panel.
            attributeBox.Select()
            ' pnlDate receives only this one attribute box in this method. The same is true of
            ' pnlTime, pnlName, pnlRefId and pnlLocDesc for the four boxes that follow.
            pnlDate.Controls.Add(attributeBox)
            attributeBox.BringToFront()
            ' The B08A9FB4 box is built against the same method source as the date box, so both
            ' always show values from the same method row.
            attributeBox = DataEntryControl.GetAttributeBox(My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.MethodAttribute.FindByMethodAtt_GUID(New Guid("B08A9FB4-B141-46D7-8829-CD9D97D47D21")), My.Application.CurrentPELTALINDataInstance, MethodDataEntryLauncher.AttributeType.Method, _FBInfoMetricMethodBindingSource, My.Application.gbl_RegistrationUnitGUID(), Nothing)
            attributeBox.Dock = DockStyle.Top
            pnlTime.Controls.Add(attributeBox)
            attributeBox.BringToFront()
            attributeBox = DataEntryControl.GetAttributeBox(My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.MethodAttribute.FindByMethodAtt_GUID(New Guid("D72E727B-3A99-4B5E-A57C-29A97D7E1716")), My.Application.CurrentPELTALINDataInstance, MethodDataEntryLauncher.AttributeType.Method, _FBInfoMetricMethodBindingSource, My.Application.gbl_RegistrationUnitGUID(), Nothing)
            attributeBox.Dock = DockStyle.Top
            pnlName.Controls.Add(attributeBox)
            attributeBox.BringToFront()
            ' The 022D1C08 box goes alone into pnlRefId; like the others it reads the row at the
            ' method source's Position.
            attributeBox = DataEntryControl.GetAttributeBox(My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.MethodAttribute.FindByMethodAtt_GUID(New Guid("022D1C08-0473-4A80-AE80-3344935364F6")), My.Application.CurrentPELTALINDataInstance, MethodDataEntryLauncher.AttributeType.Method, _FBInfoMetricMethodBindingSource, My.Application.gbl_RegistrationUnitGUID(), Nothing)
            attributeBox.Dock = DockStyle.Top
            pnlRefId.Controls.Add(attributeBox)
            attributeBox.BringToFront()
            attributeBox = DataEntryControl.GetAttributeBox(My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.MethodAttribute.FindByMethodAtt_GUID(New Guid("BF0303E9-E32A-48EB-A07D-D104A4AC172F")), My.Application.CurrentPELTALINDataInstance, MethodDataEntryLauncher.AttributeType.Method, _FBInfoMetricMethodBindingSource, My.Application.gbl_RegistrationUnitGUID(), Nothing)
            attributeBox.Dock = DockStyle.Top
            pnlLocDesc.Controls.Add(attributeBox)
            attributeBox.BringToFront()
            ' pnlLoc1 collects four boxes: 82D5F8A1, C6B524E2, DAF11565 and 150C437F. By the
            ' BringToFront rule they stack top to bottom in that code order. Reordering these
            ' blocks reorders the screen; moving a box to another panel only needs a different
            ' Controls.Add target.
            attributeBox = DataEntryControl.GetAttributeBox(My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.MethodAttribute.FindByMethodAtt_GUID(New Guid("82D5F8A1-795E-437A-AAA2-7C1272245AD5")), My.Application.CurrentPELTALINDataInstance, MethodDataEntryLauncher.AttributeType.Method, _FBInfoMetricMethodBindingSource, My.Application.gbl_RegistrationUnitGUID(), Nothing)
            attributeBox.Dock = DockStyle.Top
            pnlLoc1.Controls.Add(attributeBox)
            attributeBox.BringToFront()
            attributeBox = DataEntryControl.GetAttributeBox(My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.MethodAttribute.FindByMethodAtt_GUID(New Guid("C6B524E2-E29C-463F-A213-944B04EE2490")), My.Application.CurrentPELTALINDataInstance, MethodDataEntryLauncher.AttributeType.Method, _FBInfoMetricMethodBindingSource, My.Application.gbl_RegistrationUnitGUID(), Nothing)
            attributeBox.Dock = DockStyle.Top
            pnlLoc1.Controls.Add(attributeBox)
            attributeBox.BringToFront()
            attributeBox = DataEntryControl.GetAttributeBox(My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.MethodAttribute.FindByMethodAtt_GUID(New Guid("DAF11565-BE41-430C-AE3E-C143FBE301C5")), My.Application.CurrentPELTALINDataInstance, MethodDataEntryLauncher.AttributeType.Method, _FBInfoMetricMethodBindingSource, My.Application.gbl_RegistrationUnitGUID(), Nothing)
            attributeBox.Dock = DockStyle.Top
            pnlLoc1.Controls.Add(attributeBox)
            attributeBox.BringToFront()
            ' The 150C437F box is the fourth and last in pnlLoc1, so it sits at the bottom of that
            ' panel.
            attributeBox = DataEntryControl.GetAttributeBox(My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.MethodAttribute.FindByMethodAtt_GUID(New Guid("150C437F-A2E5-4467-9832-D7F8A0669836")), My.Application.CurrentPELTALINDataInstance, MethodDataEntryLauncher.AttributeType.Method, _FBInfoMetricMethodBindingSource, My.Application.gbl_RegistrationUnitGUID(), Nothing)
            attributeBox.Dock = DockStyle.Top
            pnlLoc1.Controls.Add(attributeBox)
            attributeBox.BringToFront()
            ' pnlLoc2 starts a new stack of four: F1B22D6F at the top, then 7440CAB9, F5BF3435 and
            ' 098d69ae at the bottom.
            attributeBox = DataEntryControl.GetAttributeBox(My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.MethodAttribute.FindByMethodAtt_GUID(New Guid("F1B22D6F-4F23-4E22-BF2F-097746424CB7")), My.Application.CurrentPELTALINDataInstance, MethodDataEntryLauncher.AttributeType.Method, _FBInfoMetricMethodBindingSource, My.Application.gbl_RegistrationUnitGUID(), Nothing)
            attributeBox.Dock = DockStyle.Top
            pnlLoc2.Controls.Add(attributeBox)
            attributeBox.BringToFront()
            attributeBox = DataEntryControl.GetAttributeBox(My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.MethodAttribute.FindByMethodAtt_GUID(New Guid("7440CAB9-87BC-4901-B6FA-8E6BD36CC8FB")), My.Application.CurrentPELTALINDataInstance, MethodDataEntryLauncher.AttributeType.Method, _FBInfoMetricMethodBindingSource, My.Application.gbl_RegistrationUnitGUID(), Nothing)
            attributeBox.Dock = DockStyle.Top
            pnlLoc2.Controls.Add(attributeBox)
            attributeBox.BringToFront()
            attributeBox = DataEntryControl.GetAttributeBox(My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.MethodAttribute.FindByMethodAtt_GUID(New Guid("F5BF3435-14C5-4CB2-A63B-837EB103DC2C")), My.Application.CurrentPELTALINDataInstance, MethodDataEntryLauncher.AttributeType.Method, _FBInfoMetricMethodBindingSource, My.Application.gbl_RegistrationUnitGUID(), Nothing)
            attributeBox.Dock = DockStyle.Top
            pnlLoc2.Controls.Add(attributeBox)
            attributeBox.BringToFront()
            ' Although its GUID string is lowercase, New Guid parses hexadecimal digits without
            ' regard to case. The 098d69ae lookup therefore matches the row the same way an
            ' uppercase string would.
            attributeBox = DataEntryControl.GetAttributeBox(My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.MethodAttribute.FindByMethodAtt_GUID(New Guid("098d69ae-a7da-4f5e-a35b-bb95800e8390")), My.Application.CurrentPELTALINDataInstance, MethodDataEntryLauncher.AttributeType.Method, _FBInfoMetricMethodBindingSource, My.Application.gbl_RegistrationUnitGUID(), Nothing)
            attributeBox.Dock = DockStyle.Top
            pnlLoc2.Controls.Add(attributeBox)
            attributeBox.BringToFront()
            ' pnlLoc3 takes five boxes in the order 86E55ADE, 715ECF26, 38543C50, E3B90657 and
            ' 0A99CE16, which is also their top-to-bottom order on screen.
            attributeBox = DataEntryControl.GetAttributeBox(My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.MethodAttribute.FindByMethodAtt_GUID(New Guid("86E55ADE-5FF9-4AC0-8B39-FB7BBD4859DF")), My.Application.CurrentPELTALINDataInstance, MethodDataEntryLauncher.AttributeType.Method, _FBInfoMetricMethodBindingSource, My.Application.gbl_RegistrationUnitGUID(), Nothing)
            attributeBox.Dock = DockStyle.Top
            pnlLoc3.Controls.Add(attributeBox)
            attributeBox.BringToFront()
            attributeBox = DataEntryControl.GetAttributeBox(My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.MethodAttribute.FindByMethodAtt_GUID(New Guid("715ECF26-BD60-40D8-BA91-E5784CC9C231")), My.Application.CurrentPELTALINDataInstance, MethodDataEntryLauncher.AttributeType.Method, _FBInfoMetricMethodBindingSource, My.Application.gbl_RegistrationUnitGUID(), Nothing)
            attributeBox.Dock = DockStyle.Top
            pnlLoc3.Controls.Add(attributeBox)
            attributeBox.BringToFront()
            attributeBox = DataEntryControl.GetAttributeBox(My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.MethodAttribute.FindByMethodAtt_GUID(New Guid("38543C50-7C02-4A91-A6F4-AF77123ED767")), My.Application.CurrentPELTALINDataInstance, MethodDataEntryLauncher.AttributeType.Method, _FBInfoMetricMethodBindingSource, My.Application.gbl_RegistrationUnitGUID(), Nothing)
            attributeBox.Dock = DockStyle.Top
            pnlLoc3.Controls.Add(attributeBox)
            attributeBox.BringToFront()
            attributeBox = DataEntryControl.GetAttributeBox(My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.MethodAttribute.FindByMethodAtt_GUID(New Guid("E3B90657-85A0-4581-A5FB-3554FAD54003")), My.Application.CurrentPELTALINDataInstance, MethodDataEntryLauncher.AttributeType.Method, _FBInfoMetricMethodBindingSource, My.Application.gbl_RegistrationUnitGUID(), Nothing)
            attributeBox.Dock = DockStyle.Top
            pnlLoc3.Controls.Add(attributeBox)
            attributeBox.BringToFront()
            ' The 0A99CE16 box is fifth in pnlLoc3, so it is the lowest box in that panel.
            attributeBox = DataEntryControl.GetAttributeBox(My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.MethodAttribute.FindByMethodAtt_GUID(New Guid("0A99CE16-4958-4B19-AEA2-366D4AADB646")), My.Application.CurrentPELTALINDataInstance, MethodDataEntryLauncher.AttributeType.Method, _FBInfoMetricMethodBindingSource, My.Application.gbl_RegistrationUnitGUID(), Nothing)
            attributeBox.Dock = DockStyle.Top
            pnlLoc3.Controls.Add(attributeBox)
            attributeBox.BringToFront()
            ' pnlLoc4 takes five boxes in the order 61679188, 4554E5CD, 3CC201DF, 58626031 and
            ' 9eaabb3a, stacked top to bottom in that order.
            attributeBox = DataEntryControl.GetAttributeBox(My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.MethodAttribute.FindByMethodAtt_GUID(New Guid("61679188-A0E9-4E5C-974A-56D21CCAF859")), My.Application.CurrentPELTALINDataInstance, MethodDataEntryLauncher.AttributeType.Method, _FBInfoMetricMethodBindingSource, My.Application.gbl_RegistrationUnitGUID(), Nothing)
            attributeBox.Dock = DockStyle.Top
            pnlLoc4.Controls.Add(attributeBox)
            attributeBox.BringToFront()
            attributeBox = DataEntryControl.GetAttributeBox(My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.MethodAttribute.FindByMethodAtt_GUID(New Guid("4554E5CD-B1AC-40D3-A498-FE04212624D8")), My.Application.CurrentPELTALINDataInstance, MethodDataEntryLauncher.AttributeType.Method, _FBInfoMetricMethodBindingSource, My.Application.gbl_RegistrationUnitGUID(), Nothing)
            attributeBox.Dock = DockStyle.Top
            pnlLoc4.Controls.Add(attributeBox)
            attributeBox.BringToFront()
            attributeBox = DataEntryControl.GetAttributeBox(My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.MethodAttribute.FindByMethodAtt_GUID(New Guid("3CC201DF-E929-4A4C-80D5-0DB81513695E")), My.Application.CurrentPELTALINDataInstance, MethodDataEntryLauncher.AttributeType.Method, _FBInfoMetricMethodBindingSource, My.Application.gbl_RegistrationUnitGUID(), Nothing)
            attributeBox.Dock = DockStyle.Top
            pnlLoc4.Controls.Add(attributeBox)
            attributeBox.BringToFront()
            attributeBox = DataEntryControl.GetAttributeBox(My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.MethodAttribute.FindByMethodAtt_GUID(New Guid("58626031-C0A7-4A2B-8BD7-18259112374C")), My.Application.CurrentPELTALINDataInstance, MethodDataEntryLauncher.AttributeType.Method, _FBInfoMetricMethodBindingSource, My.Application.gbl_RegistrationUnitGUID(), Nothing)
            attributeBox.Dock = DockStyle.Top
            pnlLoc4.Controls.Add(attributeBox)
            attributeBox.BringToFront()
            ' The 9eaabb3a box is the bottom of pnlLoc4 and the last of the location-area boxes
            ' before the burn-condition panels.
            attributeBox = DataEntryControl.GetAttributeBox(My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.MethodAttribute.FindByMethodAtt_GUID(New Guid("9eaabb3a-596c-4f99-89c9-1f7fdd5d402c")), My.Application.CurrentPELTALINDataInstance, MethodDataEntryLauncher.AttributeType.Method, _FBInfoMetricMethodBindingSource, My.Application.gbl_RegistrationUnitGUID(), Nothing)
            attributeBox.Dock = DockStyle.Top
            pnlLoc4.Controls.Add(attributeBox)
            attributeBox.BringToFront()

            '2.3 Burn Conditions

            '    Transect Orientation: "87F97185-0045-4BD7-A635-65F360044E51"
            '    Start (ft): "DA4EA114-D17B-4D67-9477-F97C78EE0F87"
            '    End (ft): "89ACC9E2-87B2-46D5-BFE1-3917CF190822"
            '    Slope (%): "3DA14D56-5D26-4FF3-B2BE-8D22F5F20F29"
            attributeBox = DataEntryControl.GetAttributeBox(My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.MethodAttribute.FindByMethodAtt_GUID(New Guid("7B37505D-E142-4E05-82F5-567E8D7DDF19")), My.Application.CurrentPELTALINDataInstance, MethodDataEntryLauncher.AttributeType.Method, _FBInfoMetricMethodBindingSource, My.Application.gbl_RegistrationUnitGUID(), Nothing)
            attributeBox.Dock = DockStyle.Top
            pnlBurnCond1.Controls.Add(attributeBox)
            attributeBox.BringToFront()
            attributeBox = DataEntryControl.GetAttributeBox(My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.MethodAttribute.FindByMethodAtt_GUID(New Guid("DA4EA114-D17B-4D67-9477-F97C78EE0F87")), My.Application.CurrentPELTALINDataInstance, MethodDataEntryLauncher.AttributeType.Method, _FBInfoMetricMethodBindingSource, My.Application.gbl_RegistrationUnitGUID(), Nothing)
            attributeBox.Dock = DockStyle.Top
            pnlBurnCond1.Controls.Add(attributeBox)
            attributeBox.BringToFront()
            ' The 87F97185 box is third in pnlBurnCond1, so it sits between the DA4EA114 and
            ' 89ACC9E2 boxes.
            attributeBox = DataEntryControl.GetAttributeBox(My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.MethodAttribute.FindByMethodAtt_GUID(New Guid("87F97185-0045-4BD7-A635-65F360044E51")), My.Application.CurrentPELTALINDataInstance, MethodDataEntryLauncher.AttributeType.Method, _FBInfoMetricMethodBindingSource, My.Application.gbl_RegistrationUnitGUID(), Nothing)
            attributeBox.Dock = DockStyle.Top
            pnlBurnCond1.Controls.Add(attributeBox)
            attributeBox.BringToFront()
            attributeBox = DataEntryControl.GetAttributeBox(My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.MethodAttribute.FindByMethodAtt_GUID(New Guid("89ACC9E2-87B2-46D5-BFE1-3917CF190822")), My.Application.CurrentPELTALINDataInstance, MethodDataEntryLauncher.AttributeType.Method, _FBInfoMetricMethodBindingSource, My.Application.gbl_RegistrationUnitGUID(), Nothing)
            attributeBox.Dock = DockStyle.Top
            pnlBurnCond1.Controls.Add(attributeBox)
            attributeBox.BringToFront()
            attributeBox = DataEntryControl.GetAttributeBox(My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.MethodAttribute.FindByMethodAtt_GUID(New Guid("3DA14D56-5D26-4FF3-B2BE-8D22F5F20F29")), My.Application.CurrentPELTALINDataInstance, MethodDataEntryLauncher.AttributeType.Method, _FBInfoMetricMethodBindingSource, My.Application.gbl_RegistrationUnitGUID(), Nothing)
            attributeBox.Dock = DockStyle.Top
            pnlBurnCond1.Controls.Add(attributeBox)
            attributeBox.BringToFront()

            ' pnlBurnCond2 takes five boxes in the order 55ED3BC6, 40AB972A, 9CB8E9A8, 4D29AEB4
            ' and 6946EF9B, with 55ED3BC6 at the top.
            attributeBox = DataEntryControl.GetAttributeBox(My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.MethodAttribute.FindByMethodAtt_GUID(New Guid("55ED3BC6-DC65-4D6C-9DC2-ECFF23086098")), My.Application.CurrentPELTALINDataInstance, MethodDataEntryLauncher.AttributeType.Method, _FBInfoMetricMethodBindingSource, My.Application.gbl_RegistrationUnitGUID(), Nothing)
            attributeBox.Dock = DockStyle.Top
            pnlBurnCond2.Controls.Add(attributeBox)
            attributeBox.BringToFront()
            attributeBox = DataEntryControl.GetAttributeBox(My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.MethodAttribute.FindByMethodAtt_GUID(New Guid("40AB972A-85D7-4986-ABB0-8613E6DC3C24")), My.Application.CurrentPELTALINDataInstance, MethodDataEntryLauncher.AttributeType.Method, _FBInfoMetricMethodBindingSource, My.Application.gbl_RegistrationUnitGUID(), Nothing)
            attributeBox.Dock = DockStyle.Top
            pnlBurnCond2.Controls.Add(attributeBox)
            attributeBox.BringToFront()
            attributeBox = DataEntryControl.GetAttributeBox(My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.MethodAttribute.FindByMethodAtt_GUID(New Guid("9CB8E9A8-E1D1-487F-976E-6DE79FE4ED85")), My.Application.CurrentPELTALINDataInstance, MethodDataEntryLauncher.AttributeType.Method, _FBInfoMetricMethodBindingSource, My.Application.gbl_RegistrationUnitGUID(), Nothing)
            attributeBox.Dock = DockStyle.Top
            pnlBurnCond2.Controls.Add(attributeBox)
            attributeBox.BringToFront()
            attributeBox = DataEntryControl.GetAttributeBox(My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.MethodAttribute.FindByMethodAtt_GUID(New Guid("4D29AEB4-6CB1-4024-A836-8B3D21627905")), My.Application.CurrentPELTALINDataInstance, MethodDataEntryLauncher.AttributeType.Method, _FBInfoMetricMethodBindingSource, My.Application.gbl_RegistrationUnitGUID(), Nothing)
            attributeBox.Dock = DockStyle.Top
            pnlBurnCond2.Controls.Add(attributeBox)
            attributeBox.BringToFront()
            attributeBox = DataEntryControl.GetAttributeBox(My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.MethodAttribute.FindByMethodAtt_GUID(New Guid("6946EF9B-2CFE-428A-9780-B43B55A332A4")), My.Application.CurrentPELTALINDataInstance, MethodDataEntryLauncher.AttributeType.Method, _FBInfoMetricMethodBindingSource, My.Application.gbl_RegistrationUnitGUID(), Nothing)
            attributeBox.Dock = DockStyle.Top
            pnlBurnCond2.Controls.Add(attributeBox)
            attributeBox.BringToFront()

            '2.4 Fuel Moisture

            '    Duff Moisture (%): "B350D855-CE85-4582-8DE8-F06B1815666A"
            '    Litter-Hmm Moisture (% ): "A2A42002-FB4E-4383-AA71-B76ED01ADA6E"
            '    Litter-Intact Moisture (% ): "073819CD-CEF1-4AAD-9C5A-E53766B625E6"
            attributeBox = DataEntryControl.GetAttributeBox(My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.MethodAttribute.FindByMethodAtt_GUID(New Guid("0345787A-9D07-4B74-82F8-32D0C273D07B")), My.Application.CurrentPELTALINDataInstance, MethodDataEntryLauncher.AttributeType.Method, _FBInfoMetricMethodBindingSource, My.Application.gbl_RegistrationUnitGUID(), Nothing)
            attributeBox.Dock = DockStyle.Top
            pnlFuelMoist1.Controls.Add(attributeBox)
            attributeBox.BringToFront()
            attributeBox = DataEntryControl.GetAttributeBox(My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.MethodAttribute.FindByMethodAtt_GUID(New Guid("0586AAEE-B7F9-4276-87AF-D9903C19D7D5")), My.Application.CurrentPELTALINDataInstance, MethodDataEntryLauncher.AttributeType.Method, _FBInfoMetricMethodBindingSource, My.Application.gbl_RegistrationUnitGUID(), Nothing)
            attributeBox.Dock = DockStyle.Top
            pnlFuelMoist1.Controls.Add(attributeBox)
            attributeBox.BringToFront()
            attributeBox = DataEntryControl.GetAttributeBox(My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.MethodAttribute.FindByMethodAtt_GUID(New Guid("DAB363A8-B058-485B-B623-9EA1E75A82F2")), My.Application.CurrentPELTALINDataInstance, MethodDataEntryLauncher.AttributeType.Method, _FBInfoMetricMethodBindingSource, My.Application.gbl_RegistrationUnitGUID(), Nothing)
            attributeBox.Dock = DockStyle.Top
            pnlFuelMoist1.Controls.Add(attributeBox)
            attributeBox.BringToFront()
            ' The A2A42002 box is fourth in pnlFuelMoist1, so three boxes sit above it and five
            ' below.
            attributeBox = DataEntryControl.GetAttributeBox(My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.MethodAttribute.FindByMethodAtt_GUID(New Guid("A2A42002-FB4E-4383-AA71-B76ED01ADA6E")), My.Application.CurrentPELTALINDataInstance, MethodDataEntryLauncher.AttributeType.Method, _FBInfoMetricMethodBindingSource, My.Application.gbl_RegistrationUnitGUID(), Nothing)
            attributeBox.Dock = DockStyle.Top
            pnlFuelMoist1.Controls.Add(attributeBox)
            attributeBox.BringToFront()
            attributeBox = DataEntryControl.GetAttributeBox(My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.MethodAttribute.FindByMethodAtt_GUID(New Guid("2A0E5D3F-BA9A-4B48-B004-ACFF59EDE0C7")), My.Application.CurrentPELTALINDataInstance, MethodDataEntryLauncher.AttributeType.Method, _FBInfoMetricMethodBindingSource, My.Application.gbl_RegistrationUnitGUID(), Nothing)
            attributeBox.Dock = DockStyle.Top
            pnlFuelMoist1.Controls.Add(attributeBox)
            attributeBox.BringToFront()
            attributeBox = DataEntryControl.GetAttributeBox(My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.MethodAttribute.FindByMethodAtt_GUID(New Guid("E5229FF9-91E8-4A50-B64D-76E9276B9971")), My.Application.CurrentPELTALINDataInstance, MethodDataEntryLauncher.AttributeType.Method, _FBInfoMetricMethodBindingSource, My.Application.gbl_RegistrationUnitGUID(), Nothing)
            attributeBox.Dock = DockStyle.Top
            pnlFuelMoist1.Controls.Add(attributeBox)
            attributeBox.BringToFront()
            attributeBox = DataEntryControl.GetAttributeBox(My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.MethodAttribute.FindByMethodAtt_GUID(New Guid("2491D848-3B1A-453B-9015-2E73DA5CF1DD")), My.Application.CurrentPELTALINDataInstance, MethodDataEntryLauncher.AttributeType.Method, _FBInfoMetricMethodBindingSource, My.Application.gbl_RegistrationUnitGUID(), Nothing)
            attributeBox.Dock = DockStyle.Top
            pnlFuelMoist1.Controls.Add(attributeBox)
            attributeBox.BringToFront()
            attributeBox = DataEntryControl.GetAttributeBox(My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.MethodAttribute.FindByMethodAtt_GUID(New Guid("C48F9DE5-ED3F-4371-BFBB-29B8421A54FD")), My.Application.CurrentPELTALINDataInstance, MethodDataEntryLauncher.AttributeType.Method, _FBInfoMetricMethodBindingSource, My.Application.gbl_RegistrationUnitGUID(), Nothing)
            attributeBox.Dock = DockStyle.Top
            pnlFuelMoist1.Controls.Add(attributeBox)
            attributeBox.BringToFront()
            ' The B350D855 box is the ninth and last in pnlFuelMoist1, so it sits at the bottom of
            ' that stack.
            attributeBox = DataEntryControl.GetAttributeBox(My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.MethodAttribute.FindByMethodAtt_GUID(New Guid("B350D855-CE85-4582-8DE8-F06B1815666A")), My.Application.CurrentPELTALINDataInstance, MethodDataEntryLauncher.AttributeType.Method, _FBInfoMetricMethodBindingSource, My.Application.gbl_RegistrationUnitGUID(), Nothing)
            attributeBox.Dock = DockStyle.Top
            pnlFuelMoist1.Controls.Add(attributeBox)
            attributeBox.BringToFront()

            ' pnlFuelMoist2 takes ten boxes, from 073819CD down to 02d0980d, which is more than
            ' any other panel here. The height concern noted for pnlFuelMoist1 applies here even
            ' more.
            attributeBox = DataEntryControl.GetAttributeBox(My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.MethodAttribute.FindByMethodAtt_GUID(New Guid("073819CD-CEF1-4AAD-9C5A-E53766B625E6")), My.Application.CurrentPELTALINDataInstance, MethodDataEntryLauncher.AttributeType.Method, _FBInfoMetricMethodBindingSource, My.Application.gbl_RegistrationUnitGUID(), Nothing)
            attributeBox.Dock = DockStyle.Top
            pnlFuelMoist2.Controls.Add(attributeBox)
            attributeBox.BringToFront()
            ' The 59ed67c2 box is second in pnlFuelMoist2, directly below 073819CD.
            attributeBox = DataEntryControl.GetAttributeBox(My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.MethodAttribute.FindByMethodAtt_GUID(New Guid("59ed67c2-a43d-493e-896b-b2bdcd446c36")), My.Application.CurrentPELTALINDataInstance, MethodDataEntryLauncher.AttributeType.Method, _FBInfoMetricMethodBindingSource, My.Application.gbl_RegistrationUnitGUID(), Nothing)
            attributeBox.Dock = DockStyle.Top
            pnlFuelMoist2.Controls.Add(attributeBox)
            attributeBox.BringToFront()
            attributeBox = DataEntryControl.GetAttributeBox(My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.MethodAttribute.FindByMethodAtt_GUID(New Guid("93643fdb-9dcf-4ef7-a3e2-43685b6210a1")), My.Application.CurrentPELTALINDataInstance, MethodDataEntryLauncher.AttributeType.Method, _FBInfoMetricMethodBindingSource, My.Application.gbl_RegistrationUnitGUID(), Nothing)
            attributeBox.Dock = DockStyle.Top
            pnlFuelMoist2.Controls.Add(attributeBox)
            attributeBox.BringToFront()
            attributeBox = DataEntryControl.GetAttributeBox(My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.MethodAttribute.FindByMethodAtt_GUID(New Guid("05436655-b5ec-4412-81b8-aacbdb4d137f")), My.Application.CurrentPELTALINDataInstance, MethodDataEntryLauncher.AttributeType.Method, _FBInfoMetricMethodBindingSource, My.Application.gbl_RegistrationUnitGUID(), Nothing)
            attributeBox.Dock = DockStyle.Top
            pnlFuelMoist2.Controls.Add(attributeBox)
            attributeBox.BringToFront()
            attributeBox = DataEntryControl.GetAttributeBox(My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.MethodAttribute.FindByMethodAtt_GUID(New Guid("990CFD2F-3F7D-4648-922E-A983CA8AB964")), My.Application.CurrentPELTALINDataInstance, MethodDataEntryLauncher.AttributeType.Method, _FBInfoMetricMethodBindingSource, My.Application.gbl_RegistrationUnitGUID(), Nothing)
            attributeBox.Dock = DockStyle.Top
            pnlFuelMoist2.Controls.Add(attributeBox)
            attributeBox.BringToFront()
            attributeBox = DataEntryControl.GetAttributeBox(My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.MethodAttribute.FindByMethodAtt_GUID(New Guid("7efb9628-6dd3-49e3-a443-c95c7a6232a5")), My.Application.CurrentPELTALINDataInstance, MethodDataEntryLauncher.AttributeType.Method, _FBInfoMetricMethodBindingSource, My.Application.gbl_RegistrationUnitGUID(), Nothing)
            attributeBox.Dock = DockStyle.Top
            pnlFuelMoist2.Controls.Add(attributeBox)
            attributeBox.BringToFront()
            attributeBox = DataEntryControl.GetAttributeBox(My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.MethodAttribute.FindByMethodAtt_GUID(New Guid("dad14bb4-bc9a-49e1-8c34-da8403ad1e90")), My.Application.CurrentPELTALINDataInstance, MethodDataEntryLauncher.AttributeType.Method, _FBInfoMetricMethodBindingSource, My.Application.gbl_RegistrationUnitGUID(), Nothing)
            attributeBox.Dock = DockStyle.Top
            pnlFuelMoist2.Controls.Add(attributeBox)
            attributeBox.BringToFront()
            attributeBox = DataEntryControl.GetAttributeBox(My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.MethodAttribute.FindByMethodAtt_GUID(New Guid("2A731B93-46A9-414B-96D5-648E195A22ED")), My.Application.CurrentPELTALINDataInstance, MethodDataEntryLauncher.AttributeType.Method, _FBInfoMetricMethodBindingSource, My.Application.gbl_RegistrationUnitGUID(), Nothing)
            attributeBox.Dock = DockStyle.Top
            pnlFuelMoist2.Controls.Add(attributeBox)
            attributeBox.BringToFront()
            attributeBox = DataEntryControl.GetAttributeBox(My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.MethodAttribute.FindByMethodAtt_GUID(New Guid("365bab66-f4ae-42e8-905b-a6b6bfb61d91")), My.Application.CurrentPELTALINDataInstance, MethodDataEntryLauncher.AttributeType.Method, _FBInfoMetricMethodBindingSource, My.Application.gbl_RegistrationUnitGUID(), Nothing)
            attributeBox.Dock = DockStyle.Top
            pnlFuelMoist2.Controls.Add(attributeBox)
            attributeBox.BringToFront()
            ' The 02d0980d box is the tenth and last in pnlFuelMoist2.
            attributeBox = DataEntryControl.GetAttributeBox(My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.MethodAttribute.FindByMethodAtt_GUID(New Guid("02d0980d-a414-4dcc-ad85-6ea6b9631f48")), My.Application.CurrentPELTALINDataInstance, MethodDataEntryLauncher.AttributeType.Method, _FBInfoMetricMethodBindingSource, My.Application.gbl_RegistrationUnitGUID(), Nothing)
            attributeBox.Dock = DockStyle.Top
            pnlFuelMoist2.Controls.Add(attributeBox)
            attributeBox.BringToFront()

            ' 2.5 Flame Length Measurements
            'BurnedShrubHeight:"D6DAA2E9-0F26-45B5-B243-6007095D1D34"
            'TreeBoleCharHeight:"F8510988-815D-4FE3-8E2D-A0367FB89027"
            attributeBox = DataEntryControl.GetAttributeBox(My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.MethodAttribute.FindByMethodAtt_GUID(New Guid("c1504bca-70b4-4786-a79d-f12a4e48c967")), My.Application.CurrentPELTALINDataInstance, MethodDataEntryLauncher.AttributeType.Method, _FBInfoMetricMethodBindingSource, My.Application.gbl_RegistrationUnitGUID(), Nothing)
            attributeBox.Dock = DockStyle.Top
            pnlFireBehave1.Controls.Add(attributeBox)
            attributeBox.BringToFront()
            attributeBox = DataEntryControl.GetAttributeBox(My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.MethodAttribute.FindByMethodAtt_GUID(New Guid("D6DAA2E9-0F26-45B5-B243-6007095D1D34")), My.Application.CurrentPELTALINDataInstance, MethodDataEntryLauncher.AttributeType.Method, _FBInfoMetricMethodBindingSource, My.Application.gbl_RegistrationUnitGUID(), Nothing)
            attributeBox.Dock = DockStyle.Top
            pnlFireBehave1.Controls.Add(attributeBox)
            attributeBox.BringToFront()
            attributeBox = DataEntryControl.GetAttributeBox(My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.MethodAttribute.FindByMethodAtt_GUID(New Guid("CC811224-B5FA-4D33-81E6-BD88CEBD32DB")), My.Application.CurrentPELTALINDataInstance, MethodDataEntryLauncher.AttributeType.Method, _FBInfoMetricMethodBindingSource, My.Application.gbl_RegistrationUnitGUID(), Nothing)
            attributeBox.Dock = DockStyle.Top
            pnlFireBehave1.Controls.Add(attributeBox)
            attributeBox.BringToFront()
            attributeBox = DataEntryControl.GetAttributeBox(My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.MethodAttribute.FindByMethodAtt_GUID(New Guid("72786C9D-FA75-4C3B-ACD3-08BCDE8F9A1A")), My.Application.CurrentPELTALINDataInstance, MethodDataEntryLauncher.AttributeType.Method, _FBInfoMetricMethodBindingSource, My.Application.gbl_RegistrationUnitGUID(), Nothing)
            attributeBox.Dock = DockStyle.Top
            pnlFireBehave1.Controls.Add(attributeBox)
            attributeBox.BringToFront()
            ' The F8510988 box is fifth of seven in pnlFireBehave1, below 72786C9D and above
            ' 8FB7561D.
            attributeBox = DataEntryControl.GetAttributeBox(My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.MethodAttribute.FindByMethodAtt_GUID(New Guid("F8510988-815D-4FE3-8E2D-A0367FB89027")), My.Application.CurrentPELTALINDataInstance, MethodDataEntryLauncher.AttributeType.Method, _FBInfoMetricMethodBindingSource, My.Application.gbl_RegistrationUnitGUID(), Nothing)
            attributeBox.Dock = DockStyle.Top
            pnlFireBehave1.Controls.Add(attributeBox)
            attributeBox.BringToFront()
            attributeBox = DataEntryControl.GetAttributeBox(My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.MethodAttribute.FindByMethodAtt_GUID(New Guid("8FB7561D-388B-44D9-8145-7A277FCB120D")), My.Application.CurrentPELTALINDataInstance, MethodDataEntryLauncher.AttributeType.Method, _FBInfoMetricMethodBindingSource, My.Application.gbl_RegistrationUnitGUID(), Nothing)
            attributeBox.Dock = DockStyle.Top
            pnlFireBehave1.Controls.Add(attributeBox)
            attributeBox.BringToFront()
            attributeBox = DataEntryControl.GetAttributeBox(My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.MethodAttribute.FindByMethodAtt_GUID(New Guid("AB96C4A0-5211-497D-8DDC-04899575E568")), My.Application.CurrentPELTALINDataInstance, MethodDataEntryLauncher.AttributeType.Method, _FBInfoMetricMethodBindingSource, My.Application.gbl_RegistrationUnitGUID(), Nothing)
            attributeBox.Dock = DockStyle.Top
            pnlFireBehave1.Controls.Add(attributeBox)
            attributeBox.BringToFront()

            ' pnlFireBehave2 takes six boxes in the order 483A8E44, ff3873eb, 3ae91f2a, 2B7F22E6,
            ' 376A9103 and 3fadea38.
            attributeBox = DataEntryControl.GetAttributeBox(My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.MethodAttribute.FindByMethodAtt_GUID(New Guid("483A8E44-B3AF-4A96-9BEF-40CB84B3732D")), My.Application.CurrentPELTALINDataInstance, MethodDataEntryLauncher.AttributeType.Method, _FBInfoMetricMethodBindingSource, My.Application.gbl_RegistrationUnitGUID(), Nothing)
            attributeBox.Dock = DockStyle.Top
            pnlFireBehave2.Controls.Add(attributeBox)
            attributeBox.BringToFront()
            attributeBox = DataEntryControl.GetAttributeBox(My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.MethodAttribute.FindByMethodAtt_GUID(New Guid("ff3873eb-caf8-4479-8eb1-e7970f487866")), My.Application.CurrentPELTALINDataInstance, MethodDataEntryLauncher.AttributeType.Method, _FBInfoMetricMethodBindingSource, My.Application.gbl_RegistrationUnitGUID(), Nothing)
            attributeBox.Dock = DockStyle.Top
            pnlFireBehave2.Controls.Add(attributeBox)
            attributeBox.BringToFront()
            attributeBox = DataEntryControl.GetAttributeBox(My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.MethodAttribute.FindByMethodAtt_GUID(New Guid("3ae91f2a-b132-4c13-955c-77081e109413")), My.Application.CurrentPELTALINDataInstance, MethodDataEntryLauncher.AttributeType.Method, _FBInfoMetricMethodBindingSource, My.Application.gbl_RegistrationUnitGUID(), Nothing)
            attributeBox.Dock = DockStyle.Top
            pnlFireBehave2.Controls.Add(attributeBox)
            attributeBox.BringToFront()
            attributeBox = DataEntryControl.GetAttributeBox(My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.MethodAttribute.FindByMethodAtt_GUID(New Guid("2B7F22E6-985D-4DF6-AEAF-9ADD2367A40A")), My.Application.CurrentPELTALINDataInstance, MethodDataEntryLauncher.AttributeType.Method, _FBInfoMetricMethodBindingSource, My.Application.gbl_RegistrationUnitGUID(), Nothing)
            attributeBox.Dock = DockStyle.Top
            pnlFireBehave2.Controls.Add(attributeBox)
            attributeBox.BringToFront()
            attributeBox = DataEntryControl.GetAttributeBox(My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.MethodAttribute.FindByMethodAtt_GUID(New Guid("376A9103-1846-4264-9EC5-4C0F0149FD43")), My.Application.CurrentPELTALINDataInstance, MethodDataEntryLauncher.AttributeType.Method, _FBInfoMetricMethodBindingSource, My.Application.gbl_RegistrationUnitGUID(), Nothing)
            attributeBox.Dock = DockStyle.Top
            pnlFireBehave2.Controls.Add(attributeBox)
            attributeBox.BringToFront()
            attributeBox = DataEntryControl.GetAttributeBox(My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.MethodAttribute.FindByMethodAtt_GUID(New Guid("3fadea38-fe8d-4023-8e4a-fab87d3ec353")), My.Application.CurrentPELTALINDataInstance, MethodDataEntryLauncher.AttributeType.Method, _FBInfoMetricMethodBindingSource, My.Application.gbl_RegistrationUnitGUID(), Nothing)
            attributeBox.Dock = DockStyle.Top
            pnlFireBehave2.Controls.Add(attributeBox)
            attributeBox.BringToFront()

            ' pnlUVar1 takes two boxes: 2F5FFC5F on top and 9C8C174A below it.
            attributeBox = DataEntryControl.GetAttributeBox(My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.MethodAttribute.FindByMethodAtt_GUID(New Guid("2F5FFC5F-C9CA-4642-A538-D2968B7A9283")), My.Application.CurrentPELTALINDataInstance, MethodDataEntryLauncher.AttributeType.Method, _FBInfoMetricMethodBindingSource, My.Application.gbl_RegistrationUnitGUID(), Nothing)
            attributeBox.Dock = DockStyle.Top
            pnlUVar1.Controls.Add(attributeBox)
            attributeBox.BringToFront()
            attributeBox = DataEntryControl.GetAttributeBox(My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.MethodAttribute.FindByMethodAtt_GUID(New Guid("9C8C174A-8C29-4A49-8725-11E674506D96")), My.Application.CurrentPELTALINDataInstance, MethodDataEntryLauncher.AttributeType.Method, _FBInfoMetricMethodBindingSource, My.Application.gbl_RegistrationUnitGUID(), Nothing)
            attributeBox.Dock = DockStyle.Top
            pnlUVar1.Controls.Add(attributeBox)
            attributeBox.BringToFront()

            'LengthInventoried_ft """9695A12F-957D-40A1-A3EE-82D463FBB882"""
            attributeBox = DataEntryControl.GetAttributeBox(My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.MethodAttribute.FindByMethodAtt_GUID(New Guid("9695A12F-957D-40A1-A3EE-82D463FBB882")), My.Application.CurrentPELTALINDataInstance, MethodDataEntryLauncher.AttributeType.Method, _FBInfoMetricMethodBindingSource, My.Application.gbl_RegistrationUnitGUID(), Nothing)
            ' The 9695A12F box is the only attribute box in pnlUVar2 and the 68th and last method
            ' box built through GetAttributeBox.
            attributeBox.Dock = DockStyle.Top
            pnlUVar2.Controls.Add(attributeBox)
            attributeBox.BringToFront()

            ' The comments field is built directly rather than through GetAttributeBox. The
            ' constructor receives the method source, the field name and caption read from the
            ' 81C292B6 row, that same GUID, and the whole MethodAttribute table. The row is looked
            ' up twice. If it does not exist, reading MethodAtt_FieldName on Nothing throws before
            ' the control is even created.
            Dim rtbxControl As New RichTextBoxAttributeControl(_FBInfoMetricMethodBindingSource, My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.MethodAttribute.FindByMethodAtt_GUID(New Guid("81C292B6-C501-4D96-91DC-44544B9FF401")).MethodAtt_FieldName, My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.MethodAttribute.FindByMethodAtt_GUID(New Guid("81C292B6-C501-4D96-91DC-44544B9FF401")).MethodAtt_Caption, New Guid("81C292B6-C501-4D96-91DC-44544B9FF401"), My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.MethodAttribute)
            ' The With block applies to rtbxControl, so each leading dot below, and the control
            ' passed to Controls.Add, refer to the new rich text box.
            With rtbxControl
                ' Fill, unlike the Top docking used for every other box, makes this control take
                ' all the space in gbxComments that other docked children leave free.
                .Dock = DockStyle.Fill
                gbxComments.Controls.Add(rtbxControl)
                ' BringToFront puts the control at the front of the z-order, so it is docked last.
                ' Any other docked children of the group box claim their edges first, and Fill
                ' takes what remains.
                .BringToFront()
                ' The control's own caption label, found by the name lblAttributeCaption, is
                ' hidden. ControlCollection.Item with a string key returns Nothing when no child
                ' has that name; setting Visible on Nothing would then throw and end the Try.
                .Controls.Item("lblAttributeCaption").Visible = False
            End With

            'Data table
            MyBase.AddDataTable(_FBInfoMetricTableAdapter.MethodAttributeDataTable)
            ' Both tables are passed to the base builder control, the method table first and then
            ' the sample table, only after every box is bound. If anything failed earlier in the
            ' Try, neither table is registered.
            MyBase.AddDataTable(_FBInfoMetricTableAdapter.SampleAttributeDataTable)

            ' ShowErrors runs as the final step, once every box is in place and both tables are
            ' registered with the base class.
            ShowErrors()


        Catch ex As Exception
            ' The exception is logged through LogExceptionInFormLoad with False as its second
            ' argument and is not rethrown. Load therefore finishes normally, and the control
            ' stays up with whatever was built before the failure.
            PELTALIN.ErrorModule.ExceptionHandling.LogExceptionInFormLoad(ex, False)
        End Try

    End Sub

End Class
End Namespace
