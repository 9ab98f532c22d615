Namespace WinControls.DataEntry
Partial Class DataEntry_PlotDescriptionMetricProtocolEntryControl
    Inherits PELTALIN.ClassLibrary.WinControls.AbstractBuilderControl

    ''' <summary>
    ''' Builds the whole plot description entry form in one pass. It finds the protocol and method
    ''' rows, gets the table adapter for this method and sample event, and binds the sample and
    ''' method tables through two binding sources. It then creates one control per attribute GUID
    ''' and docks it into its panel. Everything runs inside a single Try, so the first failure stops
    ''' the rest of the build and leaves only the fields created up to that point.
    ''' </summary>
    Private Sub DataEntry_SingleMethodEntryControl_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Each step below runs in source order, and no field has a Try of its own. The panel where
        ' a failure happens decides how much of the form is built. For example, an exception while
        ' building tree cover 2 leaves pnlSA1, pnlSA2, both geology panels and the first two rows
        ' of pnlTreeCov1 filled. Every panel from tree cover 2 onward gets nothing, and neither
        ' table is registered with the base control.
        Try

            ' The protocol and method are looked up by fixed GUIDs in the protocol dataset. A
            ' typed FindBy returns Nothing when the key is absent. _ProtocolRow is not read again
            ' in this method.
            _ProtocolRow = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.Protocol.FindByProtocol_GUID(New Guid("33D08062-0FB2-4555-BD9F-53AB5F73D98E"))
            ' The factory call below takes this row together with _SampleEventRow. This method
            ' never assigns _SampleEventRow, so it must already be set when Load fires.
            _PDInfoMetricMethodRow = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.Method.FindByMethod_GUID(New Guid("6BDB5AD6-934F-43F8-822B-898370B1553F"))

            'Check if Table Adapater is created alreay. If so then use the existing one based on the method_GUID,  other wise make new table adapater and bind to controls.
            _PDInfoMetricTableAdapter = My.Application.CurrentPELTALINDataInstance.DataTableFactory.GetDataTableTableAdapter(My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance, _PDInfoMetricMethodRow, _SampleEventRow, My.Application.CurrentPELTALINDataInstance)
            ' Attached as soon as the adapter is obtained, before any binding source or field is
            ' created.
            AddHandler _PDInfoMetricTableAdapter.BeginCollection, AddressOf _DataTableTableAdapter_BeginCollection

            ' Both binding sources must exist before the first GetAttributeBox call below, because
            ' every field is bound through one of them.
            _PDInfoMetricSampleBindingSource = New BindingSource

            ' The BindingComplete handler is attached before DataSource is assigned, so no binding
            ' made on this source is missed. Both sources share this one handler.
            AddHandler _PDInfoMetricSampleBindingSource.BindingComplete, AddressOf BindingSource_BindingComplete
            ' Every sample attribute field below reads and writes the adapter's sample attribute
            ' table through this source.
            _PDInfoMetricSampleBindingSource.DataSource = _PDInfoMetricTableAdapter.SampleAttributeDataTable
            ' An empty DataMember binds the source to the table itself rather than to a member
            ' inside it.
            _PDInfoMetricSampleBindingSource.DataMember = ""

            ' This is a second BindingSource, not a second DataMember on the first one. That gives
            ' the method table its own Current row and position, separate from the sample table's.
            ' The EndEdit override in the editing code ends this source right after the sample
            ' source, once the child entry controls have committed their values.
            _PDInfoMetricMethodBindingSource = New BindingSource

            ' This is the same handler the sample source uses. It passes e.ErrorText to the
            ' ErrorProvider against e.Binding.Control, so every method field built below gets its
            ' error icon through this single subscription. Without it, binding errors on method
            ' fields would show no icon.
            AddHandler _PDInfoMetricMethodBindingSource.BindingComplete, AddressOf BindingSource_BindingComplete
            ' Every method attribute field below goes through this source. Both tables come from
            ' the one adapter obtained above.
            _PDInfoMetricMethodBindingSource.DataSource = _PDInfoMetricTableAdapter.MethodAttributeDataTable
            ' Delete_Records in the editing code marks only Rows(0) of the
            ' MethodAttributeDataTable assigned here as deleted. ClearTable deletes every row of
            ' it, last index first. Both reach the rows through the adapter, not through this
            ' source, so the position of this source plays no part in which row they touch.
            _PDInfoMetricMethodBindingSource.DataMember = ""

            ' Rows already in the sample attribute table mean data for this sample event is
            ' present, so the collection button starts checked. With no rows, the button keeps
            ' whatever state it already had.
            If _PDInfoMetricTableAdapter.SampleAttributeDataTable.Rows.Count > 0 Then
                ' The toolbar handler for this button adds an empty sample row only when the
                ' sample table has none. A Checked state set in this branch, where rows already
                ' exist, therefore never leads to an extra row from that handler. OnCancelChanges
                ' later clears the button only when a cancel leaves the sample table with no rows.
                btnBeginCollection.Checked = True
            End If

            '********** PLOT SETUP  for tooltips and naming
            '("Latitude")
            Dim sarowLatLONG As PELTALIN.DataAccessModule.ProtocolManagerDataAccess.PMDataSet.SampleAttributeRow = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.SampleAttribute.FindBySampleAtt_GUID(New Guid("BE9A27A1-3F91-4146-BD5E-3C69C056A216"))
            ' Sample attributes are bound through _PDInfoMetricSampleBindingSource with
            ' SampleAttribute as the third argument. Method attributes further down use
            ' _PDInfoMetricMethodBindingSource with MethodAttribute. Keep each source and its type
            ' together when moving a field between the two groups.
            Dim ctrlPlot_Lat As Control = PELTALIN.ClassLibrary.WinControls.MethodEntryControls.DataEntryControl.GetAttributeBox(sarowLatLONG, My.Application.CurrentPELTALINDataInstance, PELTALIN.ClassLibrary.WinControls.MethodEntryControls.MethodDataEntryLauncher.AttributeType.SampleAttribute, _PDInfoMetricSampleBindingSource, My.Application.gbl_RegistrationUnitGUID)
            ' Dock is set before the Add, so the field enters pnlSA1 already docked to the top. A
            ' top-docked control is stretched to the panel's client width and keeps the height
            ' GetAttributeBox gave it.
            ctrlPlot_Lat.Dock = DockStyle.Top
            ' Latitude is the first field this method puts in pnlSA1, so it ends as the top
            ' location field. EndEdits in the editing code walks each panel's children recursively
            ' and calls EndEdit on those that are DataEntryControl instances. That walk is how
            ' this control is reached later, since no field of the class keeps a reference to it.
            pnlSA1.Controls.Add(ctrlPlot_Lat)
            ' Docking in Windows Forms follows reverse z-order, so the frontmost control is docked
            ' last. Controls.Add puts a control at the back, and BringToFront then moves it to the
            ' front. Each new top-docked field therefore lands below the fields added before it.
            ' Without this call the panel would show its fields in the reverse of the order they
            ' are added here. Every field below repeats the same Dock, Add and BringToFront steps,
            ' which keeps the on-screen order the same as the code order.
            ctrlPlot_Lat.BringToFront()
            '("Longitude")
            Dim sarowLonLONG As PELTALIN.DataAccessModule.ProtocolManagerDataAccess.PMDataSet.SampleAttributeRow = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.SampleAttribute.FindBySampleAtt_GUID(New Guid("37A2739F-3861-4131-82F7-EFA4BE38B159"))
            ' The longitude row from the line above is passed in as it is, and this method does
            ' not test it for Nothing. The same sample binding source is passed, so this field
            ' shares the sample table's Current row with latitude and with the chkVisited sync in
            ' the editing code.
            Dim ctrlPlot_Lon As Control = PELTALIN.ClassLibrary.WinControls.MethodEntryControls.DataEntryControl.GetAttributeBox(sarowLonLONG, My.Application.CurrentPELTALINDataInstance, PELTALIN.ClassLibrary.WinControls.MethodEntryControls.MethodDataEntryLauncher.AttributeType.SampleAttribute, _PDInfoMetricSampleBindingSource, My.Application.gbl_RegistrationUnitGUID)
            ' Same top docking as latitude, so both rows span the full width of pnlSA1.
            ctrlPlot_Lon.Dock = DockStyle.Top
            ' Controls.Add appends longitude at the back of pnlSA1's collection, behind latitude.
            pnlSA1.Controls.Add(ctrlPlot_Lon)
            ' Counting only fields added here, latitude was at index 0 and the Add put longitude
            ' at index 1. This call swaps them, so longitude is docked after latitude and sits
            ' directly beneath it.
            ctrlPlot_Lon.BringToFront()
            '("Elevation")
            Dim sarowELEV As PELTALIN.DataAccessModule.ProtocolManagerDataAccess.PMDataSet.SampleAttributeRow = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.SampleAttribute.FindBySampleAtt_GUID(New Guid("e5fcb726-a8c7-4f84-8ab3-7f7e73676388"))
            ' sarowELEV is a SampleAttributeRow, so it is paired with the SampleAttribute type and
            ' the sample binding source, as every field in the pnlSA1 and pnlSA2 groups is.
            Dim ctrlPlot_ELEV As Control = PELTALIN.ClassLibrary.WinControls.MethodEntryControls.DataEntryControl.GetAttributeBox(sarowELEV, My.Application.CurrentPELTALINDataInstance, PELTALIN.ClassLibrary.WinControls.MethodEntryControls.MethodDataEntryLauncher.AttributeType.SampleAttribute, _PDInfoMetricSampleBindingSource, My.Application.gbl_RegistrationUnitGUID)
            ctrlPlot_ELEV.Dock = DockStyle.Top
            ' Elevation is the third field in pnlSA1.
            pnlSA1.Controls.Add(ctrlPlot_ELEV)
            ' Counting only fields added here, the collection order after this call is elevation,
            ' longitude, latitude at indexes 0 to 2. Docking works from the highest index down, so
            ' pnlSA1 shows latitude, longitude and elevation from the top.
            ctrlPlot_ELEV.BringToFront()
            '("GPS Type")
            Dim sarowGPSTYPE As PELTALIN.DataAccessModule.ProtocolManagerDataAccess.PMDataSet.SampleAttributeRow = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.SampleAttribute.FindBySampleAtt_GUID(New Guid("03fa3980-ba7e-4bf6-80cd-1a25e04f9e31"))
            ' The GPS type field is the last of the four location fields. The very next field
            ' moves on to a different panel.
            Dim ctrlPlot_GPSTYPE As Control = PELTALIN.ClassLibrary.WinControls.MethodEntryControls.DataEntryControl.GetAttributeBox(sarowGPSTYPE, My.Application.CurrentPELTALINDataInstance, PELTALIN.ClassLibrary.WinControls.MethodEntryControls.MethodDataEntryLauncher.AttributeType.SampleAttribute, _PDInfoMetricSampleBindingSource, My.Application.gbl_RegistrationUnitGUID)
            ctrlPlot_GPSTYPE.Dock = DockStyle.Top
            ' This is the fourth and last field this method adds to pnlSA1.
            pnlSA1.Controls.Add(ctrlPlot_GPSTYPE)
            ' GPS type now holds index 0 in pnlSA1, so it is docked last and sits at the bottom of
            ' the four location rows.
            ctrlPlot_GPSTYPE.BringToFront()
            '("GPS Point")
            Dim sarowGPSPoint As PELTALIN.DataAccessModule.ProtocolManagerDataAccess.PMDataSet.SampleAttributeRow = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.SampleAttribute.FindBySampleAtt_GUID(New Guid("a73e1263-ff9d-412d-9df9-a039adf65dc7"))
            ' GPS point is bound through the sample binding source like the four fields before it.
            ' Only the target panel changes at this field.
            Dim ctrlPlot_GPSPoint As Control = PELTALIN.ClassLibrary.WinControls.MethodEntryControls.DataEntryControl.GetAttributeBox(sarowGPSPoint, My.Application.CurrentPELTALINDataInstance, PELTALIN.ClassLibrary.WinControls.MethodEntryControls.MethodDataEntryLauncher.AttributeType.SampleAttribute, _PDInfoMetricSampleBindingSource, My.Application.gbl_RegistrationUnitGUID)
            ' Docked to the top before it joins pnlSA2, the same as in pnlSA1.
            ctrlPlot_GPSPoint.Dock = DockStyle.Top
            ' GPS Point is the first field in pnlSA2. pnlSA1 holds the four location fields above,
            ' and pnlSA2 holds this field and the four that follow it, in code order.
            pnlSA2.Controls.Add(ctrlPlot_GPSPoint)
            ' This is the first field added to pnlSA2. Each later BringToFront in this panel moves
            ' it one index higher, so it keeps the top row.
            ctrlPlot_GPSPoint.BringToFront()
            '("Plot Suitability")
            Dim sarowSuitability As PELTALIN.DataAccessModule.ProtocolManagerDataAccess.PMDataSet.SampleAttributeRow = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.SampleAttribute.FindBySampleAtt_GUID(New Guid("74826868-cf50-4f9c-a3bf-3ad521521db8"))
            ' Plot suitability is the second field in pnlSA2, still bound to the sample attribute
            ' table.
            Dim ctrlPlot_Suitability As Control = PELTALIN.ClassLibrary.WinControls.MethodEntryControls.DataEntryControl.GetAttributeBox(sarowSuitability, My.Application.CurrentPELTALINDataInstance, PELTALIN.ClassLibrary.WinControls.MethodEntryControls.MethodDataEntryLauncher.AttributeType.SampleAttribute, _PDInfoMetricSampleBindingSource, My.Application.gbl_RegistrationUnitGUID)
            ctrlPlot_Suitability.Dock = DockStyle.Top
            ' The Add places plot suitability behind GPS point, and the next line brings it in
            ' front.
            pnlSA2.Controls.Add(ctrlPlot_Suitability)
            ' Plot suitability now holds index 0 of pnlSA2 and GPS point has moved to index 1, so
            ' plot suitability docks below GPS point.
            ctrlPlot_Suitability.BringToFront()
            '("SDW Continue")
            Dim sarowPlotContinue As PELTALIN.DataAccessModule.ProtocolManagerDataAccess.PMDataSet.SampleAttributeRow = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.SampleAttribute.FindBySampleAtt_GUID(New Guid("9b57c40b-658f-44aa-9b46-d0a722101f79"))
            ' The row variable sarowPlotContinue carries the attribute whose label comment reads
            ' SDW Continue. The control variable follows the row variable's name, not the comment.
            Dim ctrlPlot_PlotContinue As Control = PELTALIN.ClassLibrary.WinControls.MethodEntryControls.DataEntryControl.GetAttributeBox(sarowPlotContinue, My.Application.CurrentPELTALINDataInstance, PELTALIN.ClassLibrary.WinControls.MethodEntryControls.MethodDataEntryLauncher.AttributeType.SampleAttribute, _PDInfoMetricSampleBindingSource, My.Application.gbl_RegistrationUnitGUID)
            ctrlPlot_PlotContinue.Dock = DockStyle.Top
            ' This is the third field in pnlSA2.
            pnlSA2.Controls.Add(ctrlPlot_PlotContinue)
            ' Brought to the front, it docks under plot suitability.
            ctrlPlot_PlotContinue.BringToFront()
            '("UnSampled Location")
            Dim sarowUnsampledLocation As PELTALIN.DataAccessModule.ProtocolManagerDataAccess.PMDataSet.SampleAttributeRow = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.SampleAttribute.FindBySampleAtt_GUID(New Guid("5260b82d-40c5-4f6d-964a-baaeb5fe46af"))
            ' Unsampled location is the fourth field in pnlSA2.
            Dim ctrlPlot_UnsampledLocation As Control = PELTALIN.ClassLibrary.WinControls.MethodEntryControls.DataEntryControl.GetAttributeBox(sarowUnsampledLocation, My.Application.CurrentPELTALINDataInstance, PELTALIN.ClassLibrary.WinControls.MethodEntryControls.MethodDataEntryLauncher.AttributeType.SampleAttribute, _PDInfoMetricSampleBindingSource, My.Application.gbl_RegistrationUnitGUID)
            ctrlPlot_UnsampledLocation.Dock = DockStyle.Top
            ' It is added behind the three pnlSA2 fields already placed.
            pnlSA2.Controls.Add(ctrlPlot_UnsampledLocation)
            ' Brought to the front, it docks under the SDW continue field.
            ctrlPlot_UnsampledLocation.BringToFront()
            '("Crew Initials")
            Dim sarowSDWCrew As PELTALIN.DataAccessModule.ProtocolManagerDataAccess.PMDataSet.SampleAttributeRow = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.SampleAttribute.FindBySampleAtt_GUID(New Guid("f9e66bd7-579a-40ae-9df4-a48ead00624e"))
            ' Crew initials is the last sample attribute field this method builds. Save_Changes in
            ' the editing code sets Visited to True when exactly one live sample row exists, and
            ' that is the same row this field and the other location fields write to.
            Dim ctrlPlot_SDWCrew As Control = PELTALIN.ClassLibrary.WinControls.MethodEntryControls.DataEntryControl.GetAttributeBox(sarowSDWCrew, My.Application.CurrentPELTALINDataInstance, PELTALIN.ClassLibrary.WinControls.MethodEntryControls.MethodDataEntryLauncher.AttributeType.SampleAttribute, _PDInfoMetricSampleBindingSource, My.Application.gbl_RegistrationUnitGUID)
            ' Top docking, as for the other rows.
            ctrlPlot_SDWCrew.Dock = DockStyle.Top
            ' This is the fifth field in pnlSA2.
            pnlSA2.Controls.Add(ctrlPlot_SDWCrew)
            ' pnlSA2 now has five fields from this method. From top to bottom they are GPS point,
            ' plot suitability, the SDW continue field, unsampled location and crew initials.
            ctrlPlot_SDWCrew.BringToFront()

            '********** LOCAL SETUP FEATURES
            'Local Geology1
            Dim metharowGeol1 As PELTALIN.DataAccessModule.ProtocolManagerDataAccess.PMDataSet.MethodAttributeRow = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.MethodAttribute.FindByMethodAtt_GUID(New Guid("462C4A5E-DC8E-4C6A-842A-04747C0680A7"))
            ' From here on, fields are method attributes: they are looked up in the
            ' MethodAttribute table and bound through the method binding source as
            ' MethodAttribute. A field built with the sample source instead would bind to the
            ' sample attribute table.
            Dim ctrlLFGeol1_Geol1 As Control = PELTALIN.ClassLibrary.WinControls.MethodEntryControls.DataEntryControl.GetAttributeBox(metharowGeol1, My.Application.CurrentPELTALINDataInstance, PELTALIN.ClassLibrary.WinControls.MethodEntryControls.MethodDataEntryLauncher.AttributeType.MethodAttribute, _PDInfoMetricMethodBindingSource, My.Application.gbl_RegistrationUnitGUID)
            ' The Dock, Add and BringToFront sequence carries over unchanged from the sample
            ' fields. Only the binding source and attribute type passed to GetAttributeBox differ
            ' for the method attributes.
            ctrlLFGeol1_Geol1.Dock = DockStyle.Top
            ' This is the first field placed in pnlLFGeol1.
            pnlLFGeol1.Controls.Add(ctrlLFGeol1_Geol1)
            ' Geology 1 takes index 0 now. Each later geology field brought in front pushes it
            ' toward the highest index, which keeps it at the top.
            ctrlLFGeol1_Geol1.BringToFront()
            'Local Geology2
            Dim metharowGeol2 As PELTALIN.DataAccessModule.ProtocolManagerDataAccess.PMDataSet.MethodAttributeRow = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.MethodAttribute.FindByMethodAtt_GUID(New Guid("E766A52F-08CB-4ED0-AD20-26E4436A0104"))
            ' metharowGeol2 is a MethodAttributeRow from the typed lookup. It is handed to
            ' GetAttributeBox whether or not the lookup found a row.
            Dim ctrlLFGeol1_Geol2 As Control = PELTALIN.ClassLibrary.WinControls.MethodEntryControls.DataEntryControl.GetAttributeBox(metharowGeol2, My.Application.CurrentPELTALINDataInstance, PELTALIN.ClassLibrary.WinControls.MethodEntryControls.MethodDataEntryLauncher.AttributeType.MethodAttribute, _PDInfoMetricMethodBindingSource, My.Application.gbl_RegistrationUnitGUID)
            ' Top docking, as for geology 1.
            ctrlLFGeol1_Geol2.Dock = DockStyle.Top
            ' This is the second field in pnlLFGeol1.
            pnlLFGeol1.Controls.Add(ctrlLFGeol1_Geol2)
            ' Geology 2 now docks directly below geology 1.
            ctrlLFGeol1_Geol2.BringToFront()
            'Local Geology3
            Dim metharowGeol3 As PELTALIN.DataAccessModule.ProtocolManagerDataAccess.PMDataSet.MethodAttributeRow = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.MethodAttribute.FindByMethodAtt_GUID(New Guid("638A1C08-FA51-4B89-9CCA-7928A43C567F"))
            ' Geology 3 follows the same pattern. Only the GUID, the row variable and the control
            ' variable change between these blocks.
            Dim ctrlLFGeol1_Geol3 As Control = PELTALIN.ClassLibrary.WinControls.MethodEntryControls.DataEntryControl.GetAttributeBox(metharowGeol3, My.Application.CurrentPELTALINDataInstance, PELTALIN.ClassLibrary.WinControls.MethodEntryControls.MethodDataEntryLauncher.AttributeType.MethodAttribute, _PDInfoMetricMethodBindingSource, My.Application.gbl_RegistrationUnitGUID)
            ctrlLFGeol1_Geol3.Dock = DockStyle.Top
            ' This is the third field in pnlLFGeol1.
            pnlLFGeol1.Controls.Add(ctrlLFGeol1_Geol3)
            ' Geology 3 docks below geology 2.
            ctrlLFGeol1_Geol3.BringToFront()
            'Local Geology4
            Dim metharowGeol4 As PELTALIN.DataAccessModule.ProtocolManagerDataAccess.PMDataSet.MethodAttributeRow = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.MethodAttribute.FindByMethodAtt_GUID(New Guid("BDECC3BA-4CA4-4A53-8494-F9EBDFC99C06"))
            ' Geology 4 is the last field this method adds to pnlLFGeol1.
            Dim ctrlLFGeol1_Geol4 As Control = PELTALIN.ClassLibrary.WinControls.MethodEntryControls.DataEntryControl.GetAttributeBox(metharowGeol4, My.Application.CurrentPELTALINDataInstance, PELTALIN.ClassLibrary.WinControls.MethodEntryControls.MethodDataEntryLauncher.AttributeType.MethodAttribute, _PDInfoMetricMethodBindingSource, My.Application.gbl_RegistrationUnitGUID)
            ctrlLFGeol1_Geol4.Dock = DockStyle.Top
            ' This is the fourth field in pnlLFGeol1.
            pnlLFGeol1.Controls.Add(ctrlLFGeol1_Geol4)
            ' After this call pnlLFGeol1 shows geology 1 to 4 from the top down.
            ctrlLFGeol1_Geol4.BringToFront()
            'Local Geology5
            Dim metharowGeol5 As PELTALIN.DataAccessModule.ProtocolManagerDataAccess.PMDataSet.MethodAttributeRow = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.MethodAttribute.FindByMethodAtt_GUID(New Guid("30C5CD45-665E-495D-91DC-6024047F4358"))
            ' Geology 5 starts pnlLFGeol2. Geology 1 to 4 sit in pnlLFGeol1 and geology 5 to 8 sit
            ' here, four rows each.
            Dim ctrlLFGeol2_Geol5 As Control = PELTALIN.ClassLibrary.WinControls.MethodEntryControls.DataEntryControl.GetAttributeBox(metharowGeol5, My.Application.CurrentPELTALINDataInstance, PELTALIN.ClassLibrary.WinControls.MethodEntryControls.MethodDataEntryLauncher.AttributeType.MethodAttribute, _PDInfoMetricMethodBindingSource, My.Application.gbl_RegistrationUnitGUID)
            ' The control variable is named for pnlLFGeol2, and the Add below does put it there.
            ctrlLFGeol2_Geol5.Dock = DockStyle.Top
            ' As the first field placed in pnlLFGeol2, geology 5 becomes its top row.
            pnlLFGeol2.Controls.Add(ctrlLFGeol2_Geol5)
            ' Geology 5 holds index 0 of pnlLFGeol2 until geology 6 is brought in front of it.
            ctrlLFGeol2_Geol5.BringToFront()
            'Local Geology6
            Dim metharowGeol6 As PELTALIN.DataAccessModule.ProtocolManagerDataAccess.PMDataSet.MethodAttributeRow = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.MethodAttribute.FindByMethodAtt_GUID(New Guid("BB47C179-F801-48A3-8B65-8B3F1CD2E9A6"))
            ' Geology 6 is the second field in pnlLFGeol2.
            Dim ctrlLFGeol2_Geol6 As Control = PELTALIN.ClassLibrary.WinControls.MethodEntryControls.DataEntryControl.GetAttributeBox(metharowGeol6, My.Application.CurrentPELTALINDataInstance, PELTALIN.ClassLibrary.WinControls.MethodEntryControls.MethodDataEntryLauncher.AttributeType.MethodAttribute, _PDInfoMetricMethodBindingSource, My.Application.gbl_RegistrationUnitGUID)
            ctrlLFGeol2_Geol6.Dock = DockStyle.Top
            ' It is added behind geology 5.
            pnlLFGeol2.Controls.Add(ctrlLFGeol2_Geol6)
            ' Brought to the front, it docks under geology 5.
            ctrlLFGeol2_Geol6.BringToFront()
            'Local Geology7
            Dim metharowGeol7 As PELTALIN.DataAccessModule.ProtocolManagerDataAccess.PMDataSet.MethodAttributeRow = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.MethodAttribute.FindByMethodAtt_GUID(New Guid("1295D2E3-0030-421A-A2BB-80C9EB029009"))
            ' Geology 7 is the third field in pnlLFGeol2.
            Dim ctrlLFGeol2_Geol7 As Control = PELTALIN.ClassLibrary.WinControls.MethodEntryControls.DataEntryControl.GetAttributeBox(metharowGeol7, My.Application.CurrentPELTALINDataInstance, PELTALIN.ClassLibrary.WinControls.MethodEntryControls.MethodDataEntryLauncher.AttributeType.MethodAttribute, _PDInfoMetricMethodBindingSource, My.Application.gbl_RegistrationUnitGUID)
            ctrlLFGeol2_Geol7.Dock = DockStyle.Top
            ' It is added behind geology 5 and 6.
            pnlLFGeol2.Controls.Add(ctrlLFGeol2_Geol7)
            ' Brought to the front, it docks under geology 6.
            ctrlLFGeol2_Geol7.BringToFront()
            'Local Geology8
            Dim metharowGeol8 As PELTALIN.DataAccessModule.ProtocolManagerDataAccess.PMDataSet.MethodAttributeRow = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.MethodAttribute.FindByMethodAtt_GUID(New Guid("88CA843A-7A21-44B4-800D-7248F1607F53"))
            ' Geology 8 is the last geology field to go into pnlLFGeol2. Geology 9 goes to a
            ' different panel.
            Dim ctrlLFGeol2_Geol8 As Control = PELTALIN.ClassLibrary.WinControls.MethodEntryControls.DataEntryControl.GetAttributeBox(metharowGeol8, My.Application.CurrentPELTALINDataInstance, PELTALIN.ClassLibrary.WinControls.MethodEntryControls.MethodDataEntryLauncher.AttributeType.MethodAttribute, _PDInfoMetricMethodBindingSource, My.Application.gbl_RegistrationUnitGUID)
            ctrlLFGeol2_Geol8.Dock = DockStyle.Top
            ' This is the fourth field in pnlLFGeol2.
            pnlLFGeol2.Controls.Add(ctrlLFGeol2_Geol8)
            ' pnlLFGeol2 now holds geology 5 to 8 in that order from the top, four rows like
            ' pnlLFGeol1.
            ctrlLFGeol2_Geol8.BringToFront()
            'Local Geology9
            Dim metharowGeol9 As PELTALIN.DataAccessModule.ProtocolManagerDataAccess.PMDataSet.MethodAttributeRow = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.MethodAttribute.FindByMethodAtt_GUID(New Guid("AAEB9D1A-8FCD-4A4F-9C32-BE34251008FD"))
            ' The variable name ctrlLFGeol2_Geol9 mentions pnlLFGeol2, but the Add a few lines
            ' down targets pnlTreeCov1. Go by the Add call when tracing where the field appears.
            Dim ctrlLFGeol2_Geol9 As Control = PELTALIN.ClassLibrary.WinControls.MethodEntryControls.DataEntryControl.GetAttributeBox(metharowGeol9, My.Application.CurrentPELTALINDataInstance, PELTALIN.ClassLibrary.WinControls.MethodEntryControls.MethodDataEntryLauncher.AttributeType.MethodAttribute, _PDInfoMetricMethodBindingSource, My.Application.gbl_RegistrationUnitGUID)
            ' Dock is set before the height is read on the next line, while the control is not yet
            ' in any panel. The height read is therefore the one GetAttributeBox produced, not one
            ' changed by a panel's layout.
            ctrlLFGeol2_Geol9.Dock = DockStyle.Top
            ' The group box is sized to four rows of this field's height plus 20 pixels. For
            ' example, a 25-pixel field gives 4 * 25 + 20 = 120 pixels. pnlTreeCov1 receives four
            ' fields: this one and tree cover 1 to 3. pnlTreeCov2 receives three. The 4 therefore
            ' has to follow the row count of the taller panel if fields are moved between them.
            gbxTreeCover.Height = ctrlLFGeol2_Geol9.Height * 4 + 20
            ' Geology 9 is the first field pnlTreeCov1 receives, so it ends at the top of that
            ' panel, above tree cover 1.
            pnlTreeCov1.Controls.Add(ctrlLFGeol2_Geol9)
            ' Geology 9 holds index 0 of pnlTreeCov1 until tree cover 1 is brought in front of it.
            ctrlLFGeol2_Geol9.BringToFront()


            'Tree Cover1
            Dim metharowTree1 As PELTALIN.DataAccessModule.ProtocolManagerDataAccess.PMDataSet.MethodAttributeRow = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.MethodAttribute.FindByMethodAtt_GUID(New Guid("D7F6E4BE-AC83-4ACD-8838-383276532DD8"))
            ' Tree cover 1 is bound like the geology fields, through the method source with the
            ' MethodAttribute type.
            Dim ctrlTreeCov1 As Control = PELTALIN.ClassLibrary.WinControls.MethodEntryControls.DataEntryControl.GetAttributeBox(metharowTree1, My.Application.CurrentPELTALINDataInstance, PELTALIN.ClassLibrary.WinControls.MethodEntryControls.MethodDataEntryLauncher.AttributeType.MethodAttribute, _PDInfoMetricMethodBindingSource, My.Application.gbl_RegistrationUnitGUID)
            ' Top docking, as for geology 9 above it.
            ctrlTreeCov1.Dock = DockStyle.Top
            ' This is the second field in pnlTreeCov1, placed after geology 9.
            pnlTreeCov1.Controls.Add(ctrlTreeCov1)
            ' Brought to the front, it docks beneath geology 9.
            ctrlTreeCov1.BringToFront()
            'Tree Cover2
            Dim metharowTree2 As PELTALIN.DataAccessModule.ProtocolManagerDataAccess.PMDataSet.MethodAttributeRow = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.MethodAttribute.FindByMethodAtt_GUID(New Guid("80DEC1C6-540D-4E02-A6DF-CB3C9AA21B5D"))
            ' Tree cover 2 is the third field in pnlTreeCov1.
            Dim ctrlTreeCov2 As Control = PELTALIN.ClassLibrary.WinControls.MethodEntryControls.DataEntryControl.GetAttributeBox(metharowTree2, My.Application.CurrentPELTALINDataInstance, PELTALIN.ClassLibrary.WinControls.MethodEntryControls.MethodDataEntryLauncher.AttributeType.MethodAttribute, _PDInfoMetricMethodBindingSource, My.Application.gbl_RegistrationUnitGUID)
            ctrlTreeCov2.Dock = DockStyle.Top
            ' It is added behind geology 9 and tree cover 1.
            pnlTreeCov1.Controls.Add(ctrlTreeCov2)
            ' Brought to the front, it docks under tree cover 1.
            ctrlTreeCov2.BringToFront()
            'Tree Cover3
            Dim metharowTree3 As PELTALIN.DataAccessModule.ProtocolManagerDataAccess.PMDataSet.MethodAttributeRow = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.MethodAttribute.FindByMethodAtt_GUID(New Guid("DF01924C-C747-498A-AE57-B5B56047BC78"))
            ' Tree cover 3 is the fourth and last field in pnlTreeCov1.
            Dim ctrlTreeCov3 As Control = PELTALIN.ClassLibrary.WinControls.MethodEntryControls.DataEntryControl.GetAttributeBox(metharowTree3, My.Application.CurrentPELTALINDataInstance, PELTALIN.ClassLibrary.WinControls.MethodEntryControls.MethodDataEntryLauncher.AttributeType.MethodAttribute, _PDInfoMetricMethodBindingSource, My.Application.gbl_RegistrationUnitGUID)
            ctrlTreeCov3.Dock = DockStyle.Top
            ' With a 25-pixel field, the four rows now in pnlTreeCov1 take 100 of the 120 pixels
            ' the group box was given.
            pnlTreeCov1.Controls.Add(ctrlTreeCov3)
            ' pnlTreeCov1 now shows geology 9 and tree cover 1 to 3 from the top.
            ctrlTreeCov3.BringToFront()
            'Tree Cover4
            Dim metharowTree4 As PELTALIN.DataAccessModule.ProtocolManagerDataAccess.PMDataSet.MethodAttributeRow = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.MethodAttribute.FindByMethodAtt_GUID(New Guid("145531F2-FDB3-4403-A580-AD6A1415A804"))
            ' Tree cover 4 starts the second tree cover column.
            Dim ctrlTreeCov4 As Control = PELTALIN.ClassLibrary.WinControls.MethodEntryControls.DataEntryControl.GetAttributeBox(metharowTree4, My.Application.CurrentPELTALINDataInstance, PELTALIN.ClassLibrary.WinControls.MethodEntryControls.MethodDataEntryLauncher.AttributeType.MethodAttribute, _PDInfoMetricMethodBindingSource, My.Application.gbl_RegistrationUnitGUID)
            ctrlTreeCov4.Dock = DockStyle.Top
            ' Tree cover 4 to 6 go to pnlTreeCov2, three rows against the four in pnlTreeCov1. The
            ' group box height set above is based on that four.
            pnlTreeCov2.Controls.Add(ctrlTreeCov4)
            ' As the first field in pnlTreeCov2, tree cover 4 is its top row.
            ctrlTreeCov4.BringToFront()
            'Tree Cover5
            Dim metharowTree5 As PELTALIN.DataAccessModule.ProtocolManagerDataAccess.PMDataSet.MethodAttributeRow = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.MethodAttribute.FindByMethodAtt_GUID(New Guid("D1E1EB0D-6820-4CA2-9811-B57430A75F9A"))
            ' Tree cover 5 is the second field in pnlTreeCov2.
            Dim ctrlTreeCov5 As Control = PELTALIN.ClassLibrary.WinControls.MethodEntryControls.DataEntryControl.GetAttributeBox(metharowTree5, My.Application.CurrentPELTALINDataInstance, PELTALIN.ClassLibrary.WinControls.MethodEntryControls.MethodDataEntryLauncher.AttributeType.MethodAttribute, _PDInfoMetricMethodBindingSource, My.Application.gbl_RegistrationUnitGUID)
            ctrlTreeCov5.Dock = DockStyle.Top
            ' It is added behind tree cover 4.
            pnlTreeCov2.Controls.Add(ctrlTreeCov5)
            ' Brought to the front, it docks under tree cover 4.
            ctrlTreeCov5.BringToFront()
            'Tree Cover6
            Dim metharowTree6 As PELTALIN.DataAccessModule.ProtocolManagerDataAccess.PMDataSet.MethodAttributeRow = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.MethodAttribute.FindByMethodAtt_GUID(New Guid("AC23563F-93DD-454B-A48A-422650156719"))
            ' Tree cover 6 closes pnlTreeCov2 at three rows.
            Dim ctrlTreeCov6 As Control = PELTALIN.ClassLibrary.WinControls.MethodEntryControls.DataEntryControl.GetAttributeBox(metharowTree6, My.Application.CurrentPELTALINDataInstance, PELTALIN.ClassLibrary.WinControls.MethodEntryControls.MethodDataEntryLauncher.AttributeType.MethodAttribute, _PDInfoMetricMethodBindingSource, My.Application.gbl_RegistrationUnitGUID)
            ctrlTreeCov6.Dock = DockStyle.Top
            ' With a 25-pixel field, the three rows take 75 pixels, against the 100 used by the
            ' four rows in pnlTreeCov1.
            pnlTreeCov2.Controls.Add(ctrlTreeCov6)
            ' pnlTreeCov2 now shows tree cover 4 to 6 from the top.
            ctrlTreeCov6.BringToFront()

            'Shrubs Herbs Cover1
            Dim metharowShrubHerb1 As PELTALIN.DataAccessModule.ProtocolManagerDataAccess.PMDataSet.MethodAttributeRow = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.MethodAttribute.FindByMethodAtt_GUID(New Guid("35069351-CCC9-4CEB-AA3F-CB8C08BB8BAD"))
            ' Shrub and herb cover 1 to 4 fill pnlShrubHerbCov1, and 5 to 8 fill pnlShrubHerbCov2,
            ' four rows each in code order.
            Dim ctrlShrubHerbCov1 As Control = PELTALIN.ClassLibrary.WinControls.MethodEntryControls.DataEntryControl.GetAttributeBox(metharowShrubHerb1, My.Application.CurrentPELTALINDataInstance, PELTALIN.ClassLibrary.WinControls.MethodEntryControls.MethodDataEntryLauncher.AttributeType.MethodAttribute, _PDInfoMetricMethodBindingSource, My.Application.gbl_RegistrationUnitGUID)
            ' gbxTreeCover is the only group box whose height this method sets. Nothing here
            ' resizes the container of the shrub and herb panels.
            ctrlShrubHerbCov1.Dock = DockStyle.Top
            ' This is the first field added to pnlShrubHerbCov1.
            pnlShrubHerbCov1.Controls.Add(ctrlShrubHerbCov1)
            ' It holds index 0 of pnlShrubHerbCov1 until cover 2 is brought in front of it.
            ctrlShrubHerbCov1.BringToFront()
            'Shrubs Herbs Cover2
            Dim metharowShrubHerb2 As PELTALIN.DataAccessModule.ProtocolManagerDataAccess.PMDataSet.MethodAttributeRow = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.MethodAttribute.FindByMethodAtt_GUID(New Guid("12190397-B72D-4796-817C-89AE0A946362"))
            ' Shrub and herb cover 2 is the second field in pnlShrubHerbCov1.
            Dim ctrlShrubHerbCov2 As Control = PELTALIN.ClassLibrary.WinControls.MethodEntryControls.DataEntryControl.GetAttributeBox(metharowShrubHerb2, My.Application.CurrentPELTALINDataInstance, PELTALIN.ClassLibrary.WinControls.MethodEntryControls.MethodDataEntryLauncher.AttributeType.MethodAttribute, _PDInfoMetricMethodBindingSource, My.Application.gbl_RegistrationUnitGUID)
            ctrlShrubHerbCov2.Dock = DockStyle.Top
            ' It is added behind cover 1.
            pnlShrubHerbCov1.Controls.Add(ctrlShrubHerbCov2)
            ' Brought to the front, it docks under cover 1.
            ctrlShrubHerbCov2.BringToFront()
            'Shrubs Herbs Cover3
            Dim metharowShrubHerb3 As PELTALIN.DataAccessModule.ProtocolManagerDataAccess.PMDataSet.MethodAttributeRow = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.MethodAttribute.FindByMethodAtt_GUID(New Guid("A3EC493F-AF7E-4B91-9DAB-582F0C15DA34"))
            ' Shrub and herb cover 3 is the third field in pnlShrubHerbCov1.
            Dim ctrlShrubHerbCov3 As Control = PELTALIN.ClassLibrary.WinControls.MethodEntryControls.DataEntryControl.GetAttributeBox(metharowShrubHerb3, My.Application.CurrentPELTALINDataInstance, PELTALIN.ClassLibrary.WinControls.MethodEntryControls.MethodDataEntryLauncher.AttributeType.MethodAttribute, _PDInfoMetricMethodBindingSource, My.Application.gbl_RegistrationUnitGUID)
            ctrlShrubHerbCov3.Dock = DockStyle.Top
            ' It is added behind covers 1 and 2.
            pnlShrubHerbCov1.Controls.Add(ctrlShrubHerbCov3)
            ' Brought to the front, it docks under cover 2.
            ctrlShrubHerbCov3.BringToFront()
            'Shrubs Herbs Cover4
            Dim metharowShrubHerb4 As PELTALIN.DataAccessModule.ProtocolManagerDataAccess.PMDataSet.MethodAttributeRow = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.MethodAttribute.FindByMethodAtt_GUID(New Guid("6510E825-E5D8-4FC7-B1F3-B412797A7564"))
            ' Shrub and herb cover 4 is the last of the four in pnlShrubHerbCov1.
            Dim ctrlShrubHerbCov4 As Control = PELTALIN.ClassLibrary.WinControls.MethodEntryControls.DataEntryControl.GetAttributeBox(metharowShrubHerb4, My.Application.CurrentPELTALINDataInstance, PELTALIN.ClassLibrary.WinControls.MethodEntryControls.MethodDataEntryLauncher.AttributeType.MethodAttribute, _PDInfoMetricMethodBindingSource, My.Application.gbl_RegistrationUnitGUID)
            ctrlShrubHerbCov4.Dock = DockStyle.Top
            ' This is the fourth field in pnlShrubHerbCov1.
            pnlShrubHerbCov1.Controls.Add(ctrlShrubHerbCov4)
            ' After this call cover 4 is index 0 of pnlShrubHerbCov1 and is docked at the bottom.
            ctrlShrubHerbCov4.BringToFront()
            'Shrubs Herbs Cover5
            Dim metharowShrubHerb5 As PELTALIN.DataAccessModule.ProtocolManagerDataAccess.PMDataSet.MethodAttributeRow = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.MethodAttribute.FindByMethodAtt_GUID(New Guid("E2E146BE-BFCD-449A-8BEC-0764B4002D4B"))
            ' Shrub and herb cover 5 opens the second shrub and herb column.
            Dim ctrlShrubHerbCov5 As Control = PELTALIN.ClassLibrary.WinControls.MethodEntryControls.DataEntryControl.GetAttributeBox(metharowShrubHerb5, My.Application.CurrentPELTALINDataInstance, PELTALIN.ClassLibrary.WinControls.MethodEntryControls.MethodDataEntryLauncher.AttributeType.MethodAttribute, _PDInfoMetricMethodBindingSource, My.Application.gbl_RegistrationUnitGUID)
            ctrlShrubHerbCov5.Dock = DockStyle.Top
            ' As the first field in pnlShrubHerbCov2, cover 5 becomes its top row.
            pnlShrubHerbCov2.Controls.Add(ctrlShrubHerbCov5)
            ' Cover 5 holds index 0 of pnlShrubHerbCov2 until cover 6 is brought in front of it.
            ctrlShrubHerbCov5.BringToFront()
            'Shrubs Herbs Cover6
            Dim metharowShrubHerb6 As PELTALIN.DataAccessModule.ProtocolManagerDataAccess.PMDataSet.MethodAttributeRow = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.MethodAttribute.FindByMethodAtt_GUID(New Guid("F0A4263C-455E-4CF8-A032-E65D16BD62F9"))
            ' Shrub and herb cover 6 is the second field in pnlShrubHerbCov2.
            Dim ctrlShrubHerbCov6 As Control = PELTALIN.ClassLibrary.WinControls.MethodEntryControls.DataEntryControl.GetAttributeBox(metharowShrubHerb6, My.Application.CurrentPELTALINDataInstance, PELTALIN.ClassLibrary.WinControls.MethodEntryControls.MethodDataEntryLauncher.AttributeType.MethodAttribute, _PDInfoMetricMethodBindingSource, My.Application.gbl_RegistrationUnitGUID)
            ctrlShrubHerbCov6.Dock = DockStyle.Top
            ' It is added behind cover 5.
            pnlShrubHerbCov2.Controls.Add(ctrlShrubHerbCov6)
            ' Brought to the front, it docks under cover 5.
            ctrlShrubHerbCov6.BringToFront()
            'Shrubs Herbs Cover7
            Dim metharowShrubHerb7 As PELTALIN.DataAccessModule.ProtocolManagerDataAccess.PMDataSet.MethodAttributeRow = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.MethodAttribute.FindByMethodAtt_GUID(New Guid("79C20410-4746-476A-BED6-3B9FA3866411"))
            ' Shrub and herb cover 7 is the third field in pnlShrubHerbCov2.
            Dim ctrlShrubHerbCov7 As Control = PELTALIN.ClassLibrary.WinControls.MethodEntryControls.DataEntryControl.GetAttributeBox(metharowShrubHerb7, My.Application.CurrentPELTALINDataInstance, PELTALIN.ClassLibrary.WinControls.MethodEntryControls.MethodDataEntryLauncher.AttributeType.MethodAttribute, _PDInfoMetricMethodBindingSource, My.Application.gbl_RegistrationUnitGUID)
            ctrlShrubHerbCov7.Dock = DockStyle.Top
            ' It is added behind covers 5 and 6.
            pnlShrubHerbCov2.Controls.Add(ctrlShrubHerbCov7)
            ' Brought to the front, it docks under cover 6.
            ctrlShrubHerbCov7.BringToFront()
            'Shrubs Herbs Cover8
            Dim metharowShrubHerb8 As PELTALIN.DataAccessModule.ProtocolManagerDataAccess.PMDataSet.MethodAttributeRow = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.MethodAttribute.FindByMethodAtt_GUID(New Guid("0B35B8C1-A3AE-4842-882F-F7985F78D0E6"))
            ' Shrub and herb cover 8 closes pnlShrubHerbCov2 at four rows, matching
            ' pnlShrubHerbCov1.
            Dim ctrlShrubHerbCov8 As Control = PELTALIN.ClassLibrary.WinControls.MethodEntryControls.DataEntryControl.GetAttributeBox(metharowShrubHerb8, My.Application.CurrentPELTALINDataInstance, PELTALIN.ClassLibrary.WinControls.MethodEntryControls.MethodDataEntryLauncher.AttributeType.MethodAttribute, _PDInfoMetricMethodBindingSource, My.Application.gbl_RegistrationUnitGUID)
            ctrlShrubHerbCov8.Dock = DockStyle.Top
            ' This is the fourth field in pnlShrubHerbCov2.
            pnlShrubHerbCov2.Controls.Add(ctrlShrubHerbCov8)
            ' pnlShrubHerbCov2 now shows covers 5 to 8 from the top.
            ctrlShrubHerbCov8.BringToFront()

            'Vegetative Composition1
            Dim metharowVegComp1 As PELTALIN.DataAccessModule.ProtocolManagerDataAccess.PMDataSet.MethodAttributeRow = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.MethodAttribute.FindByMethodAtt_GUID(New Guid("EA2019BF-8813-40C7-AD51-48760D1631C0"))
            ' Vegetative composition 1 to 4 fill pnlVegComp1, and 5 to 8 fill pnlVegComp2.
            Dim ctrlVegComp1 As Control = PELTALIN.ClassLibrary.WinControls.MethodEntryControls.DataEntryControl.GetAttributeBox(metharowVegComp1, My.Application.CurrentPELTALINDataInstance, PELTALIN.ClassLibrary.WinControls.MethodEntryControls.MethodDataEntryLauncher.AttributeType.MethodAttribute, _PDInfoMetricMethodBindingSource, My.Application.gbl_RegistrationUnitGUID)
            ' Vegetative composition 1 is bound through the method source like every field from
            ' the geology section on.
            ctrlVegComp1.Dock = DockStyle.Top
            ' This is the first field placed in pnlVegComp1, so it becomes the top row there.
            pnlVegComp1.Controls.Add(ctrlVegComp1)
            ' It holds index 0 of pnlVegComp1 until composition 2 is brought in front of it.
            ctrlVegComp1.BringToFront()
            'Vegetative Composition2
            Dim metharowVegComp2 As PELTALIN.DataAccessModule.ProtocolManagerDataAccess.PMDataSet.MethodAttributeRow = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.MethodAttribute.FindByMethodAtt_GUID(New Guid("3E76865F-F25B-42D3-BDCA-E08FE1210D1B"))
            ' Vegetative composition 2 is the second field in pnlVegComp1.
            Dim ctrlVegComp2 As Control = PELTALIN.ClassLibrary.WinControls.MethodEntryControls.DataEntryControl.GetAttributeBox(metharowVegComp2, My.Application.CurrentPELTALINDataInstance, PELTALIN.ClassLibrary.WinControls.MethodEntryControls.MethodDataEntryLauncher.AttributeType.MethodAttribute, _PDInfoMetricMethodBindingSource, My.Application.gbl_RegistrationUnitGUID)
            ctrlVegComp2.Dock = DockStyle.Top
            ' It is added behind composition 1.
            pnlVegComp1.Controls.Add(ctrlVegComp2)
            ' Brought to the front, it docks under composition 1.
            ctrlVegComp2.BringToFront()
            'Vegetative Composition3
            Dim metharowVegComp3 As PELTALIN.DataAccessModule.ProtocolManagerDataAccess.PMDataSet.MethodAttributeRow = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.MethodAttribute.FindByMethodAtt_GUID(New Guid("0A02B7DF-24F1-40F4-BE6C-69F3EC35A7E3"))
            ' Vegetative composition 3 is the third field in pnlVegComp1.
            Dim ctrlVegComp3 As Control = PELTALIN.ClassLibrary.WinControls.MethodEntryControls.DataEntryControl.GetAttributeBox(metharowVegComp3, My.Application.CurrentPELTALINDataInstance, PELTALIN.ClassLibrary.WinControls.MethodEntryControls.MethodDataEntryLauncher.AttributeType.MethodAttribute, _PDInfoMetricMethodBindingSource, My.Application.gbl_RegistrationUnitGUID)
            ctrlVegComp3.Dock = DockStyle.Top
            ' It is added behind compositions 1 and 2.
            pnlVegComp1.Controls.Add(ctrlVegComp3)
            ' Brought to the front, it docks under composition 2.
            ctrlVegComp3.BringToFront()
            'Vegetative Composition4
            Dim metharowVegComp4 As PELTALIN.DataAccessModule.ProtocolManagerDataAccess.PMDataSet.MethodAttributeRow = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.MethodAttribute.FindByMethodAtt_GUID(New Guid("7ED3F0AD-A6CA-4C5B-A851-B38709FB1253"))
            ' Vegetative composition 4 is the last field this method adds to pnlVegComp1.
            Dim ctrlVegComp4 As Control = PELTALIN.ClassLibrary.WinControls.MethodEntryControls.DataEntryControl.GetAttributeBox(metharowVegComp4, My.Application.CurrentPELTALINDataInstance, PELTALIN.ClassLibrary.WinControls.MethodEntryControls.MethodDataEntryLauncher.AttributeType.MethodAttribute, _PDInfoMetricMethodBindingSource, My.Application.gbl_RegistrationUnitGUID)
            ctrlVegComp4.Dock = DockStyle.Top
            ' This is the fourth field in pnlVegComp1.
            pnlVegComp1.Controls.Add(ctrlVegComp4)
            ' pnlVegComp1 now shows compositions 1 to 4 from the top.
            ctrlVegComp4.BringToFront()

            'Vegetative Composition5
            Dim metharowVegComp5 As PELTALIN.DataAccessModule.ProtocolManagerDataAccess.PMDataSet.MethodAttributeRow = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.MethodAttribute.FindByMethodAtt_GUID(New Guid("CF2C3436-1CDD-4A2A-8815-12D8216D6B03"))
            ' Vegetative composition 5 starts the second composition column.
            Dim ctrlVegComp5 As Control = PELTALIN.ClassLibrary.WinControls.MethodEntryControls.DataEntryControl.GetAttributeBox(metharowVegComp5, My.Application.CurrentPELTALINDataInstance, PELTALIN.ClassLibrary.WinControls.MethodEntryControls.MethodDataEntryLauncher.AttributeType.MethodAttribute, _PDInfoMetricMethodBindingSource, My.Application.gbl_RegistrationUnitGUID)
            ctrlVegComp5.Dock = DockStyle.Top
            ' As the first field in pnlVegComp2, composition 5 becomes its top row.
            pnlVegComp2.Controls.Add(ctrlVegComp5)
            ' Composition 5 holds index 0 of pnlVegComp2 until composition 6 is brought in front
            ' of it.
            ctrlVegComp5.BringToFront()
            'Vegetative Composition6
            Dim metharowVegComp6 As PELTALIN.DataAccessModule.ProtocolManagerDataAccess.PMDataSet.MethodAttributeRow = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.MethodAttribute.FindByMethodAtt_GUID(New Guid("A3402DF7-94A1-44A9-ABC9-D330DEEFE46D"))
            ' Vegetative composition 6 is the second field in pnlVegComp2.
            Dim ctrlVegComp6 As Control = PELTALIN.ClassLibrary.WinControls.MethodEntryControls.DataEntryControl.GetAttributeBox(metharowVegComp6, My.Application.CurrentPELTALINDataInstance, PELTALIN.ClassLibrary.WinControls.MethodEntryControls.MethodDataEntryLauncher.AttributeType.MethodAttribute, _PDInfoMetricMethodBindingSource, My.Application.gbl_RegistrationUnitGUID)
            ctrlVegComp6.Dock = DockStyle.Top
            ' It is added behind composition 5.
            pnlVegComp2.Controls.Add(ctrlVegComp6)
            ' Brought to the front, it docks under composition 5.
            ctrlVegComp6.BringToFront()
            'Vegetative Composition7
            Dim metharowVegComp7 As PELTALIN.DataAccessModule.ProtocolManagerDataAccess.PMDataSet.MethodAttributeRow = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.MethodAttribute.FindByMethodAtt_GUID(New Guid("12C99B29-6E7E-40F5-94AA-4F02F11AB695"))
            ' Vegetative composition 7 is the third field in pnlVegComp2.
            Dim ctrlVegComp7 As Control = PELTALIN.ClassLibrary.WinControls.MethodEntryControls.DataEntryControl.GetAttributeBox(metharowVegComp7, My.Application.CurrentPELTALINDataInstance, PELTALIN.ClassLibrary.WinControls.MethodEntryControls.MethodDataEntryLauncher.AttributeType.MethodAttribute, _PDInfoMetricMethodBindingSource, My.Application.gbl_RegistrationUnitGUID)
            ctrlVegComp7.Dock = DockStyle.Top
            ' It is added behind compositions 5 and 6.
            pnlVegComp2.Controls.Add(ctrlVegComp7)
            ' Brought to the front, it docks under composition 6.
            ctrlVegComp7.BringToFront()
            'Vegetative Composition8
            Dim metharowVegComp8 As PELTALIN.DataAccessModule.ProtocolManagerDataAccess.PMDataSet.MethodAttributeRow = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.MethodAttribute.FindByMethodAtt_GUID(New Guid("EC95C616-56C1-434F-B28E-9B94E63A273B"))
            ' Vegetative composition 8 is the last field this method adds to pnlVegComp2.
            Dim ctrlVegComp8 As Control = PELTALIN.ClassLibrary.WinControls.MethodEntryControls.DataEntryControl.GetAttributeBox(metharowVegComp8, My.Application.CurrentPELTALINDataInstance, PELTALIN.ClassLibrary.WinControls.MethodEntryControls.MethodDataEntryLauncher.AttributeType.MethodAttribute, _PDInfoMetricMethodBindingSource, My.Application.gbl_RegistrationUnitGUID)
            ctrlVegComp8.Dock = DockStyle.Top
            ' This is the fourth field in pnlVegComp2.
            pnlVegComp2.Controls.Add(ctrlVegComp8)
            ' pnlVegComp2 now shows compositions 5 to 8 from the top.
            ctrlVegComp8.BringToFront()
            'Vegetative Composition9
            Dim metharowVegComp9 As PELTALIN.DataAccessModule.ProtocolManagerDataAccess.PMDataSet.MethodAttributeRow = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.MethodAttribute.FindByMethodAtt_GUID(New Guid("FA217BA4-F8B5-4E77-8D0C-F47AD396111E"))
            ' Vegetative composition 9 is looked up and bound like the other eight, but the Add
            ' below does not put it in either vegetative composition panel.
            Dim ctrlVegComp9 As Control = PELTALIN.ClassLibrary.WinControls.MethodEntryControls.DataEntryControl.GetAttributeBox(metharowVegComp9, My.Application.CurrentPELTALINDataInstance, PELTALIN.ClassLibrary.WinControls.MethodEntryControls.MethodDataEntryLauncher.AttributeType.MethodAttribute, _PDInfoMetricMethodBindingSource, My.Application.gbl_RegistrationUnitGUID)
            ' Top docking, the same as in every other panel.
            ctrlVegComp9.Dock = DockStyle.Top
            ' Composition 9 goes to pnlGroundCov1, not to a composition panel. It is the first
            ' field added there, so it sits above ground cover 1 to 4 in that panel.
            pnlGroundCov1.Controls.Add(ctrlVegComp9)
            ' Composition 9 holds index 0 of pnlGroundCov1 until the first ground cover field is
            ' brought in front of it.
            ctrlVegComp9.BringToFront()


            'GroundCov1
            Dim metharowGroundCov1 As PELTALIN.DataAccessModule.ProtocolManagerDataAccess.PMDataSet.MethodAttributeRow = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.MethodAttribute.FindByMethodAtt_GUID(New Guid("D1FBDA0D-CA1C-4D65-BF70-D61836D7F6DC"))
            ' In this section the control variables run one number lower than their row variables;
            ' for example, metharowGroundCov1 feeds ctrlGroundCov0. Match a control to its
            ' attribute by the row variable passed in, not by the number in the control name.
            Dim ctrlGroundCov0 As Control = PELTALIN.ClassLibrary.WinControls.MethodEntryControls.DataEntryControl.GetAttributeBox(metharowGroundCov1, My.Application.CurrentPELTALINDataInstance, PELTALIN.ClassLibrary.WinControls.MethodEntryControls.MethodDataEntryLauncher.AttributeType.MethodAttribute, _PDInfoMetricMethodBindingSource, My.Application.gbl_RegistrationUnitGUID)
            ' ctrlGroundCov0 holds ground cover 1 and docks below vegetative composition 9.
            ctrlGroundCov0.Dock = DockStyle.Top
            ' This is the second field in pnlGroundCov1.
            pnlGroundCov1.Controls.Add(ctrlGroundCov0)
            ' Brought to the front, it docks under composition 9.
            ctrlGroundCov0.BringToFront()

            'GroundCov2
            Dim metharowGroundCov2 As PELTALIN.DataAccessModule.ProtocolManagerDataAccess.PMDataSet.MethodAttributeRow = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.MethodAttribute.FindByMethodAtt_GUID(New Guid("F9B7A736-97D0-4162-BF2E-114ADD362E5D"))
            ' ctrlGroundCov1 is built from metharowGroundCov2, so it carries ground cover 2.
            Dim ctrlGroundCov1 As Control = PELTALIN.ClassLibrary.WinControls.MethodEntryControls.DataEntryControl.GetAttributeBox(metharowGroundCov2, My.Application.CurrentPELTALINDataInstance, PELTALIN.ClassLibrary.WinControls.MethodEntryControls.MethodDataEntryLauncher.AttributeType.MethodAttribute, _PDInfoMetricMethodBindingSource, My.Application.gbl_RegistrationUnitGUID)
            ctrlGroundCov1.Dock = DockStyle.Top
            ' This is the third field in pnlGroundCov1.
            pnlGroundCov1.Controls.Add(ctrlGroundCov1)
            ' Brought to the front, ground cover 2 docks under ground cover 1.
            ctrlGroundCov1.BringToFront()

            'GroundCov3
            Dim metharowGroundCov3 As PELTALIN.DataAccessModule.ProtocolManagerDataAccess.PMDataSet.MethodAttributeRow = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.MethodAttribute.FindByMethodAtt_GUID(New Guid("6C156A3B-82C7-404C-A7A6-8879D59E757B"))
            ' ctrlGroundCov2 carries ground cover 3.
            Dim ctrlGroundCov2 As Control = PELTALIN.ClassLibrary.WinControls.MethodEntryControls.DataEntryControl.GetAttributeBox(metharowGroundCov3, My.Application.CurrentPELTALINDataInstance, PELTALIN.ClassLibrary.WinControls.MethodEntryControls.MethodDataEntryLauncher.AttributeType.MethodAttribute, _PDInfoMetricMethodBindingSource, My.Application.gbl_RegistrationUnitGUID)
            ctrlGroundCov2.Dock = DockStyle.Top
            ' This is the fourth field in pnlGroundCov1.
            pnlGroundCov1.Controls.Add(ctrlGroundCov2)
            ' Brought to the front, ground cover 3 docks under ground cover 2.
            ctrlGroundCov2.BringToFront()

            'GroundCov4
            Dim metharowGroundCov4 As PELTALIN.DataAccessModule.ProtocolManagerDataAccess.PMDataSet.MethodAttributeRow = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.MethodAttribute.FindByMethodAtt_GUID(New Guid("A92D1FC0-752C-40DD-848A-82582EEF26E0"))
            ' ctrlGroundCov3 carries ground cover 4, the last field this method adds to
            ' pnlGroundCov1.
            Dim ctrlGroundCov3 As Control = PELTALIN.ClassLibrary.WinControls.MethodEntryControls.DataEntryControl.GetAttributeBox(metharowGroundCov4, My.Application.CurrentPELTALINDataInstance, PELTALIN.ClassLibrary.WinControls.MethodEntryControls.MethodDataEntryLauncher.AttributeType.MethodAttribute, _PDInfoMetricMethodBindingSource, My.Application.gbl_RegistrationUnitGUID)
            ctrlGroundCov3.Dock = DockStyle.Top
            ' This is the fifth field in pnlGroundCov1.
            pnlGroundCov1.Controls.Add(ctrlGroundCov3)
            ' pnlGroundCov1 now shows composition 9 and ground cover 1 to 4 from the top.
            ctrlGroundCov3.BringToFront()

            'GroundCov5
            Dim metharowGroundCov5 As PELTALIN.DataAccessModule.ProtocolManagerDataAccess.PMDataSet.MethodAttributeRow = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.MethodAttribute.FindByMethodAtt_GUID(New Guid("9FAF30F4-EF16-4289-ACB3-F0D71B9A9FBB"))
            ' ctrlGroundCov4 is built from metharowGroundCov5, so it is ground cover 5.
            Dim ctrlGroundCov4 As Control = PELTALIN.ClassLibrary.WinControls.MethodEntryControls.DataEntryControl.GetAttributeBox(metharowGroundCov5, My.Application.CurrentPELTALINDataInstance, PELTALIN.ClassLibrary.WinControls.MethodEntryControls.MethodDataEntryLauncher.AttributeType.MethodAttribute, _PDInfoMetricMethodBindingSource, My.Application.gbl_RegistrationUnitGUID)
            ' Top docking before it joins the second ground cover panel.
            ctrlGroundCov4.Dock = DockStyle.Top
            ' Ground cover 5 to 9 go to pnlGroundCov2. pnlGroundCov1 holds the four fields above
            ' plus the one added just before them.
            pnlGroundCov2.Controls.Add(ctrlGroundCov4)
            ' As the first field in pnlGroundCov2, ground cover 5 is its top row.
            ctrlGroundCov4.BringToFront()

            'GroundCov6
            Dim metharowGroundCov6 As PELTALIN.DataAccessModule.ProtocolManagerDataAccess.PMDataSet.MethodAttributeRow = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.MethodAttribute.FindByMethodAtt_GUID(New Guid("F998CD59-BCFE-40F6-BA2C-246100805838"))
            ' ctrlGroundCov5 carries ground cover 6.
            Dim ctrlGroundCov5 As Control = PELTALIN.ClassLibrary.WinControls.MethodEntryControls.DataEntryControl.GetAttributeBox(metharowGroundCov6, My.Application.CurrentPELTALINDataInstance, PELTALIN.ClassLibrary.WinControls.MethodEntryControls.MethodDataEntryLauncher.AttributeType.MethodAttribute, _PDInfoMetricMethodBindingSource, My.Application.gbl_RegistrationUnitGUID)
            ctrlGroundCov5.Dock = DockStyle.Top
            ' This is the second field in pnlGroundCov2.
            pnlGroundCov2.Controls.Add(ctrlGroundCov5)
            ' Brought to the front, ground cover 6 docks under ground cover 5.
            ctrlGroundCov5.BringToFront()

            'GroundCov7
            Dim metharowGroundCov7 As PELTALIN.DataAccessModule.ProtocolManagerDataAccess.PMDataSet.MethodAttributeRow = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.MethodAttribute.FindByMethodAtt_GUID(New Guid("CAB578E8-A982-46FE-AA34-40DD5943C98B"))
            ' ctrlGroundCov6 carries ground cover 7.
            Dim ctrlGroundCov6 As Control = PELTALIN.ClassLibrary.WinControls.MethodEntryControls.DataEntryControl.GetAttributeBox(metharowGroundCov7, My.Application.CurrentPELTALINDataInstance, PELTALIN.ClassLibrary.WinControls.MethodEntryControls.MethodDataEntryLauncher.AttributeType.MethodAttribute, _PDInfoMetricMethodBindingSource, My.Application.gbl_RegistrationUnitGUID)
            ctrlGroundCov6.Dock = DockStyle.Top
            ' This is the third field in pnlGroundCov2.
            pnlGroundCov2.Controls.Add(ctrlGroundCov6)
            ' Brought to the front, ground cover 7 docks under ground cover 6.
            ctrlGroundCov6.BringToFront()

            'GroundCov8
            Dim metharowGroundCov8 As PELTALIN.DataAccessModule.ProtocolManagerDataAccess.PMDataSet.MethodAttributeRow = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.MethodAttribute.FindByMethodAtt_GUID(New Guid("6B1D5142-0C91-4228-93B7-F5624CD79228"))
            ' ctrlGroundCov7 carries ground cover 8.
            Dim ctrlGroundCov7 As Control = PELTALIN.ClassLibrary.WinControls.MethodEntryControls.DataEntryControl.GetAttributeBox(metharowGroundCov8, My.Application.CurrentPELTALINDataInstance, PELTALIN.ClassLibrary.WinControls.MethodEntryControls.MethodDataEntryLauncher.AttributeType.MethodAttribute, _PDInfoMetricMethodBindingSource, My.Application.gbl_RegistrationUnitGUID)
            ctrlGroundCov7.Dock = DockStyle.Top
            ' This is the fourth field in pnlGroundCov2.
            pnlGroundCov2.Controls.Add(ctrlGroundCov7)
            ' Brought to the front, ground cover 8 docks under ground cover 7.
            ctrlGroundCov7.BringToFront()
            'GroundCov9
            Dim metharowGroundCov9 As PELTALIN.DataAccessModule.ProtocolManagerDataAccess.PMDataSet.MethodAttributeRow = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.MethodAttribute.FindByMethodAtt_GUID(New Guid("25474D17-6882-45B2-8C15-EABA8484E84F"))
            ' ctrlGroundCov8 carries ground cover 9, the last ground cover field.
            Dim ctrlGroundCov8 As Control = PELTALIN.ClassLibrary.WinControls.MethodEntryControls.DataEntryControl.GetAttributeBox(metharowGroundCov9, My.Application.CurrentPELTALINDataInstance, PELTALIN.ClassLibrary.WinControls.MethodEntryControls.MethodDataEntryLauncher.AttributeType.MethodAttribute, _PDInfoMetricMethodBindingSource, My.Application.gbl_RegistrationUnitGUID)
            ctrlGroundCov8.Dock = DockStyle.Top
            ' This is the fifth field in pnlGroundCov2.
            pnlGroundCov2.Controls.Add(ctrlGroundCov8)
            ' pnlGroundCov2 ends with five rows, the same count as pnlGroundCov1.
            ctrlGroundCov8.BringToFront()


            'Fire

            'Fire1
            Dim metharowFire1 As PELTALIN.DataAccessModule.ProtocolManagerDataAccess.PMDataSet.MethodAttributeRow = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.MethodAttribute.FindByMethodAtt_GUID(New Guid("4DD63390-FD15-44E7-BCCD-A596D1FE6799"))
            ' Fire 1 to 6 fill pnlFire1 in code order.
            Dim ctrlfire1 As Control = PELTALIN.ClassLibrary.WinControls.MethodEntryControls.DataEntryControl.GetAttributeBox(metharowFire1, My.Application.CurrentPELTALINDataInstance, PELTALIN.ClassLibrary.WinControls.MethodEntryControls.MethodDataEntryLauncher.AttributeType.MethodAttribute, _PDInfoMetricMethodBindingSource, My.Application.gbl_RegistrationUnitGUID)
            ' Fire 1 is bound through the method source, and its control variable is lower case,
            ' unlike the earlier sections.
            ctrlfire1.Dock = DockStyle.Top
            ' This is the first field placed in pnlFire1, so it becomes the top row there.
            pnlFire1.Controls.Add(ctrlfire1)
            ' Fire 1 holds index 0 of pnlFire1 until fire 2 is brought in front of it.
            ctrlfire1.BringToFront()

            'Fire2
            Dim metharowFire2 As PELTALIN.DataAccessModule.ProtocolManagerDataAccess.PMDataSet.MethodAttributeRow = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.MethodAttribute.FindByMethodAtt_GUID(New Guid("9BEF1413-F82A-4D90-9800-547C1B82262E"))
            ' Fire 2 is the second field in pnlFire1.
            Dim ctrlfire2 As Control = PELTALIN.ClassLibrary.WinControls.MethodEntryControls.DataEntryControl.GetAttributeBox(metharowFire2, My.Application.CurrentPELTALINDataInstance, PELTALIN.ClassLibrary.WinControls.MethodEntryControls.MethodDataEntryLauncher.AttributeType.MethodAttribute, _PDInfoMetricMethodBindingSource, My.Application.gbl_RegistrationUnitGUID)
            ctrlfire2.Dock = DockStyle.Top
            ' It is added behind fire 1.
            pnlFire1.Controls.Add(ctrlfire2)
            ' Brought to the front, fire 2 docks under fire 1.
            ctrlfire2.BringToFront()

            'Fire3
            Dim metharowFire3 As PELTALIN.DataAccessModule.ProtocolManagerDataAccess.PMDataSet.MethodAttributeRow = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.MethodAttribute.FindByMethodAtt_GUID(New Guid("5E5C6AF5-20BF-4CCA-BCF6-5393BBEA0C25"))
            ' Fire 3 is the third field in pnlFire1.
            Dim ctrlfire3 As Control = PELTALIN.ClassLibrary.WinControls.MethodEntryControls.DataEntryControl.GetAttributeBox(metharowFire3, My.Application.CurrentPELTALINDataInstance, PELTALIN.ClassLibrary.WinControls.MethodEntryControls.MethodDataEntryLauncher.AttributeType.MethodAttribute, _PDInfoMetricMethodBindingSource, My.Application.gbl_RegistrationUnitGUID)
            ctrlfire3.Dock = DockStyle.Top
            ' It is added behind fires 1 and 2.
            pnlFire1.Controls.Add(ctrlfire3)
            ' Brought to the front, fire 3 docks under fire 2.
            ctrlfire3.BringToFront()

            'Fire4
            Dim metharowFire4 As PELTALIN.DataAccessModule.ProtocolManagerDataAccess.PMDataSet.MethodAttributeRow = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.MethodAttribute.FindByMethodAtt_GUID(New Guid("FCABB084-6D16-402B-84F6-8A023DE11406"))
            ' Fire 4 is the fourth field in pnlFire1.
            Dim ctrlfire4 As Control = PELTALIN.ClassLibrary.WinControls.MethodEntryControls.DataEntryControl.GetAttributeBox(metharowFire4, My.Application.CurrentPELTALINDataInstance, PELTALIN.ClassLibrary.WinControls.MethodEntryControls.MethodDataEntryLauncher.AttributeType.MethodAttribute, _PDInfoMetricMethodBindingSource, My.Application.gbl_RegistrationUnitGUID)
            ctrlfire4.Dock = DockStyle.Top
            ' It is added behind fires 1 to 3.
            pnlFire1.Controls.Add(ctrlfire4)
            ' Brought to the front, fire 4 docks under fire 3.
            ctrlfire4.BringToFront()

            'Fire5
            Dim metharowFire5 As PELTALIN.DataAccessModule.ProtocolManagerDataAccess.PMDataSet.MethodAttributeRow = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.MethodAttribute.FindByMethodAtt_GUID(New Guid("6804C1D1-E1E3-42D9-B230-10364625938B"))
            ' Fire 5 is the fifth field in pnlFire1.
            Dim ctrlfire5 As Control = PELTALIN.ClassLibrary.WinControls.MethodEntryControls.DataEntryControl.GetAttributeBox(metharowFire5, My.Application.CurrentPELTALINDataInstance, PELTALIN.ClassLibrary.WinControls.MethodEntryControls.MethodDataEntryLauncher.AttributeType.MethodAttribute, _PDInfoMetricMethodBindingSource, My.Application.gbl_RegistrationUnitGUID)
            ctrlfire5.Dock = DockStyle.Top
            ' It is added behind fires 1 to 4.
            pnlFire1.Controls.Add(ctrlfire5)
            ' Brought to the front, fire 5 docks under fire 4.
            ctrlfire5.BringToFront()

            'Fire6
            Dim metharowFire6 As PELTALIN.DataAccessModule.ProtocolManagerDataAccess.PMDataSet.MethodAttributeRow = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.MethodAttribute.FindByMethodAtt_GUID(New Guid("39CD8C4D-036F-485F-8B26-9FF0CB779C81"))
            ' Fire 6 is the sixth and last field in pnlFire1. pnlFire1 holds six rows, where each
            ' geology panel holds four.
            Dim ctrlfire6 As Control = PELTALIN.ClassLibrary.WinControls.MethodEntryControls.DataEntryControl.GetAttributeBox(metharowFire6, My.Application.CurrentPELTALINDataInstance, PELTALIN.ClassLibrary.WinControls.MethodEntryControls.MethodDataEntryLauncher.AttributeType.MethodAttribute, _PDInfoMetricMethodBindingSource, My.Application.gbl_RegistrationUnitGUID)
            ctrlfire6.Dock = DockStyle.Top
            ' This is the sixth field in pnlFire1.
            pnlFire1.Controls.Add(ctrlfire6)
            ' pnlFire1 now shows fires 1 to 6 from the top.
            ctrlfire6.BringToFront()

            'Fire7
            Dim metharowFire7 As PELTALIN.DataAccessModule.ProtocolManagerDataAccess.PMDataSet.MethodAttributeRow = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.MethodAttribute.FindByMethodAtt_GUID(New Guid("BB5BDC2B-0D61-47AD-9394-F75C9F1464FA"))
            ' Fire 7 is bound the same way as fires 1 to 6. Only the panel changes, at the Add a
            ' few lines down.
            Dim ctrlfire7 As Control = PELTALIN.ClassLibrary.WinControls.MethodEntryControls.DataEntryControl.GetAttributeBox(metharowFire7, My.Application.CurrentPELTALINDataInstance, PELTALIN.ClassLibrary.WinControls.MethodEntryControls.MethodDataEntryLauncher.AttributeType.MethodAttribute, _PDInfoMetricMethodBindingSource, My.Application.gbl_RegistrationUnitGUID)
            ' Top docking, as for every other fire field.
            ctrlfire7.Dock = DockStyle.Top
            ' Fire 7 starts pnlFire2. From top to bottom, this panel then receives fire 8, the
            ' fire behaviour photo, surface char, fire severity and fire comments.
            pnlFire2.Controls.Add(ctrlfire7)
            ' Fire 7 becomes the top of pnlFire2 and holds index 0 there until fire 8 is brought
            ' in front of it.
            ctrlfire7.BringToFront()

            'Fire8
            Dim metharowFire8 As PELTALIN.DataAccessModule.ProtocolManagerDataAccess.PMDataSet.MethodAttributeRow = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.MethodAttribute.FindByMethodAtt_GUID(New Guid("26EA4BD3-7929-4DAE-8CF3-17BC8FBDD15C"))
            ' Fire 8 is the second field in pnlFire2.
            Dim ctrlfire8 As Control = PELTALIN.ClassLibrary.WinControls.MethodEntryControls.DataEntryControl.GetAttributeBox(metharowFire8, My.Application.CurrentPELTALINDataInstance, PELTALIN.ClassLibrary.WinControls.MethodEntryControls.MethodDataEntryLauncher.AttributeType.MethodAttribute, _PDInfoMetricMethodBindingSource, My.Application.gbl_RegistrationUnitGUID)
            ctrlfire8.Dock = DockStyle.Top
            ' It is added behind fire 7.
            pnlFire2.Controls.Add(ctrlfire8)
            ' Brought to the front, fire 8 docks under fire 7.
            ctrlfire8.BringToFront()

            'Behavior_Photo The fire Behavior photo is an anomoly
            Dim ctrlPhoto0 As Control = New PELTALIN.ClassLibrary.WinControls.MethodEntryControls.AttributeControls.TextBoxLinkLabelAttributeControl(_PDInfoMetricMethodBindingSource, _
                                                                          My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.MethodAttribute.FindByMethodAtt_GUID(New Guid("66215F08-CB61-40F7-A029-13D6AA874A32")).MethodAtt_FieldName, _
                                                                          My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.MethodAttribute.FindByMethodAtt_GUID(New Guid("66215F08-CB61-40F7-A029-13D6AA874A32")).MethodAtt_Caption, New Guid("66215F08-CB61-40F7-A029-13D6AA874A32"), My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.MethodAttribute)
            ' Like the ten numbered photos below, this field is built with the
            ' TextBoxLinkLabelAttributeControl constructor rather than GetAttributeBox. The same
            ' GUID appears three times in the call, and all three must match. Field name and
            ' caption are read from the row it finds, and the GUID itself is passed as the
            ' attribute key. If the GUID has no row, FindByMethodAtt_GUID returns Nothing and
            ' reading MethodAtt_FieldName throws. That ends Load at the Catch, and every panel
            ' after this one is left without fields.
            ctrlPhoto0.Dock = DockStyle.Top
            ' The photo control is the third field in pnlFire2, after fire 7 and fire 8. Its label
            ' text is changed on the next line, after the control is in the panel and before it is
            ' brought to the front.
            pnlFire2.Controls.Add(ctrlPhoto0)
            ' Controls with a string key returns Nothing when no direct child has that name. This
            ' line therefore depends on the link label inside the control being named
            ' lnklblPhotoID. The text set here is what the photo link shows.
            ctrlPhoto0.Controls("lnklblPhotoID").Text = "Fire Behav. Pic."
            ' The photo control takes index 0 in pnlFire2, which docks it below fire 8.
            ctrlPhoto0.BringToFront()

            'Surface_Char
            Dim metharowSurfaceChar As PELTALIN.DataAccessModule.ProtocolManagerDataAccess.PMDataSet.MethodAttributeRow = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.MethodAttribute.FindByMethodAtt_GUID(New Guid("50187A5C-3556-4500-A621-0CB084FB73D6"))
            ' Surface char goes back to GetAttributeBox. In this method only the photo link
            ' controls and the comments field are built with a constructor.
            Dim ctrlSurfaceChar As Control = PELTALIN.ClassLibrary.WinControls.MethodEntryControls.DataEntryControl.GetAttributeBox(metharowSurfaceChar, My.Application.CurrentPELTALINDataInstance, PELTALIN.ClassLibrary.WinControls.MethodEntryControls.MethodDataEntryLauncher.AttributeType.MethodAttribute, _PDInfoMetricMethodBindingSource, My.Application.gbl_RegistrationUnitGUID)
            ' Top docking, as for the other pnlFire2 rows.
            ctrlSurfaceChar.Dock = DockStyle.Top
            ' This is the fourth field in pnlFire2.
            pnlFire2.Controls.Add(ctrlSurfaceChar)
            ' Brought to the front, surface char docks under the fire behaviour photo.
            ctrlSurfaceChar.BringToFront()

            'Fire Sever
            Dim metharowFireSever As PELTALIN.DataAccessModule.ProtocolManagerDataAccess.PMDataSet.MethodAttributeRow = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.MethodAttribute.FindByMethodAtt_GUID(New Guid("C2D43681-DC14-4B90-B132-6C961A77A66F"))
            ' Fire severity is the fifth field in pnlFire2.
            Dim ctrlFireSeverity As Control = PELTALIN.ClassLibrary.WinControls.MethodEntryControls.DataEntryControl.GetAttributeBox(metharowFireSever, My.Application.CurrentPELTALINDataInstance, PELTALIN.ClassLibrary.WinControls.MethodEntryControls.MethodDataEntryLauncher.AttributeType.MethodAttribute, _PDInfoMetricMethodBindingSource, My.Application.gbl_RegistrationUnitGUID)
            ctrlFireSeverity.Dock = DockStyle.Top
            ' It is added behind the four pnlFire2 fields already placed.
            pnlFire2.Controls.Add(ctrlFireSeverity)
            ' Brought to the front, fire severity docks under surface char.
            ctrlFireSeverity.BringToFront()

            'Fire Comments
            Dim metharowFireComments As PELTALIN.DataAccessModule.ProtocolManagerDataAccess.PMDataSet.MethodAttributeRow = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.MethodAttribute.FindByMethodAtt_GUID(New Guid("089c98ec-25c6-4538-91a8-015f6a2d734d"))
            ' Fire comments is the sixth and last field in pnlFire2. It is built with
            ' GetAttributeBox, unlike the comments field at the end of this method.
            Dim ctrlFireComments As Control = PELTALIN.ClassLibrary.WinControls.MethodEntryControls.DataEntryControl.GetAttributeBox(metharowFireComments, My.Application.CurrentPELTALINDataInstance, PELTALIN.ClassLibrary.WinControls.MethodEntryControls.MethodDataEntryLauncher.AttributeType.MethodAttribute, _PDInfoMetricMethodBindingSource, My.Application.gbl_RegistrationUnitGUID)
            ctrlFireComments.Dock = DockStyle.Top
            ' This is the sixth field in pnlFire2.
            pnlFire2.Controls.Add(ctrlFireComments)
            ' pnlFire2 now shows fire 7, fire 8, the behaviour photo, surface char, fire severity
            ' and fire comments from the top.
            ctrlFireComments.BringToFront()

            'PHOTOS 1-5
            Dim ctrlPhoto1 As Control = New PELTALIN.ClassLibrary.WinControls.MethodEntryControls.AttributeControls.TextBoxLinkLabelAttributeControl(_PDInfoMetricMethodBindingSource, _
                                                                          My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.MethodAttribute.FindByMethodAtt_GUID(New Guid("C788AA84-27E4-4FB8-9AAE-A560118D73C4")).MethodAtt_FieldName, _
                                                                          My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.MethodAttribute.FindByMethodAtt_GUID(New Guid("C788AA84-27E4-4FB8-9AAE-A560118D73C4")).MethodAtt_Caption, New Guid("C788AA84-27E4-4FB8-9AAE-A560118D73C4"), My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.MethodAttribute)
            ' Each numbered photo takes three rows: the photo link, then its description, then its
            ' azimuth. BringToFront keeps them in that order. Photos 1 to 5 fill pnlPhoto1 and
            ' photos 6 to 10 fill pnlPhoto2. The photo link is built with the constructor, with
            ' the GUID passed three times, and all three must be the same GUID.
            ctrlPhoto1.Dock = DockStyle.Top
            ' Photo 1's link is the first field placed in pnlPhoto1.
            pnlPhoto1.Controls.Add(ctrlPhoto1)
            ' The label text is set after the control is added. It relies on the same
            ' lnklblPhotoID child name as the fire behaviour photo.
            ctrlPhoto1.Controls("lnklblPhotoID").Text = "Photo 1"
            ' Photo 1's link takes index 0 of pnlPhoto1. Because it was added first, it ends at
            ' the top of that panel once the later rows are brought in front of it.
            ctrlPhoto1.BringToFront()

            ' Description and azimuth fields go through GetAttributeBox with the method binding
            ' source and 1. The FindBy result is passed inline, so a GUID with no row reaches
            ' GetAttributeBox as Nothing.
            Dim ctrlPhoto1desc As Control = PELTALIN.ClassLibrary.WinControls.MethodEntryControls.DataEntryControl.GetAttributeBox( _
                            My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.MethodAttribute.FindByMethodAtt_GUID(New Guid("057CE73F-86D5-4907-B911-F670AA74FB1E")), _
                            My.Application.CurrentPELTALINDataInstance, PELTALIN.ClassLibrary.WinControls.MethodEntryControls.MethodDataEntryLauncher.AttributeType.MethodAttribute, _PDInfoMetricMethodBindingSource, My.Application.gbl_RegistrationUnitGUID)
            ' The description row follows its photo link directly, with Dock set before the Add as
            ' everywhere else.
            ctrlPhoto1desc.Dock = DockStyle.Top
            ' This is the second row of pnlPhoto1, under the photo 1 link.
            pnlPhoto1.Controls.Add(ctrlPhoto1desc)
            ' Brought to the front, the description docks under its link.
            ctrlPhoto1desc.BringToFront()

            ' Photo 1 azimuth. Its row lookup is written inline in the argument list, so no row
            ' variable exists for it in this method.
            Dim ctrlPhoto1azi As Control = PELTALIN.ClassLibrary.WinControls.MethodEntryControls.DataEntryControl.GetAttributeBox( _
                            My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.MethodAttribute.FindByMethodAtt_GUID(New Guid("2fa2f37c-83b6-4d1e-a722-35bac3a1bfc8")), _
                            My.Application.CurrentPELTALINDataInstance, PELTALIN.ClassLibrary.WinControls.MethodEntryControls.MethodDataEntryLauncher.AttributeType.MethodAttribute, _PDInfoMetricMethodBindingSource, My.Application.gbl_RegistrationUnitGUID)
            ' Top docking, as for the description above it.
            ctrlPhoto1azi.Dock = DockStyle.Top
            ' This is the third row of pnlPhoto1 and closes photo 1's group of three.
            pnlPhoto1.Controls.Add(ctrlPhoto1azi)
            ' After this call the pnlPhoto1 rows from the top are photo 1's link, description and
            ' azimuth.
            ctrlPhoto1azi.BringToFront()

            ' Photo 2 follows the azimuth of photo 1 in pnlPhoto1. Moving any of these three-row
            ' groups means moving all three rows together to keep the link, description and
            ' azimuth adjacent.
            Dim ctrlPhoto2 As Control = New PELTALIN.ClassLibrary.WinControls.MethodEntryControls.AttributeControls.TextBoxLinkLabelAttributeControl(_PDInfoMetricMethodBindingSource, _
                                                                          My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.MethodAttribute.FindByMethodAtt_GUID(New Guid("2789A361-7198-4BC1-B89E-4A354EDECD81")).MethodAtt_FieldName, _
                                                                          My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.MethodAttribute.FindByMethodAtt_GUID(New Guid("2789A361-7198-4BC1-B89E-4A354EDECD81")).MethodAtt_Caption, New Guid("2789A361-7198-4BC1-B89E-4A354EDECD81"), My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.MethodAttribute)
            ' Photo 2's link. The constructor performs two separate lookups for the same GUID, one
            ' for the field name and one for the caption.
            ctrlPhoto2.Dock = DockStyle.Top
            ' This is the fourth row of pnlPhoto1.
            pnlPhoto1.Controls.Add(ctrlPhoto2)
            ' Each photo block sets its own literal label text, Photo 2 here. The number is not
            ' computed from anything.
            ctrlPhoto2.Controls("lnklblPhotoID").Text = "Photo 2"
            ' Brought to the front, photo 2's link docks under photo 1's azimuth.
            ctrlPhoto2.BringToFront()

            ' Photo 2 description, the fifth row of pnlPhoto1.
            Dim ctrlPhoto2desc As Control = PELTALIN.ClassLibrary.WinControls.MethodEntryControls.DataEntryControl.GetAttributeBox( _
                            My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.MethodAttribute.FindByMethodAtt_GUID(New Guid("06F26E35-4420-49B4-8794-B43843E548F1")), _
                            My.Application.CurrentPELTALINDataInstance, PELTALIN.ClassLibrary.WinControls.MethodEntryControls.MethodDataEntryLauncher.AttributeType.MethodAttribute, _PDInfoMetricMethodBindingSource, My.Application.gbl_RegistrationUnitGUID)
            ' Top docking, as for the link above.
            ctrlPhoto2desc.Dock = DockStyle.Top
            ' It is added behind the photo 2 link.
            pnlPhoto1.Controls.Add(ctrlPhoto2desc)
            ' Brought to the front, it docks under photo 2's link.
            ctrlPhoto2desc.BringToFront()

            ' Photo 2 azimuth, the sixth row of pnlPhoto1.
            Dim ctrlPhoto2azi As Control = PELTALIN.ClassLibrary.WinControls.MethodEntryControls.DataEntryControl.GetAttributeBox( _
                            My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.MethodAttribute.FindByMethodAtt_GUID(New Guid("378fa620-f2ec-405c-a1fe-5d137b1fd310")), _
                            My.Application.CurrentPELTALINDataInstance, PELTALIN.ClassLibrary.WinControls.MethodEntryControls.MethodDataEntryLauncher.AttributeType.MethodAttribute, _PDInfoMetricMethodBindingSource, My.Application.gbl_RegistrationUnitGUID)
            ' Top docking, as for the description above.
            ctrlPhoto2azi.Dock = DockStyle.Top
            ' It is added behind photo 2's description.
            pnlPhoto1.Controls.Add(ctrlPhoto2azi)
            ' Brought to the front, it docks under that description.
            ctrlPhoto2azi.BringToFront()


            ' Photo 3's link, the seventh row of pnlPhoto1, built with the same constructor and
            ' arguments as the other photo links.
            Dim ctrlPhoto3 As Control = New PELTALIN.ClassLibrary.WinControls.MethodEntryControls.AttributeControls.TextBoxLinkLabelAttributeControl(_PDInfoMetricMethodBindingSource, _
                                                                          My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.MethodAttribute.FindByMethodAtt_GUID(New Guid("50B27683-CC79-44BD-B3A9-FB5C25976946")).MethodAtt_FieldName, _
                                                                          My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.MethodAttribute.FindByMethodAtt_GUID(New Guid("50B27683-CC79-44BD-B3A9-FB5C25976946")).MethodAtt_Caption, New Guid("50B27683-CC79-44BD-B3A9-FB5C25976946"), My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.MethodAttribute)
            ' Top docking before the Add.
            ctrlPhoto3.Dock = DockStyle.Top
            ' It is added behind photo 2's azimuth.
            pnlPhoto1.Controls.Add(ctrlPhoto3)
            ' The label text set here is Photo 3.
            ctrlPhoto3.Controls("lnklblPhotoID").Text = "Photo 3"
            ' Rows seven to nine of pnlPhoto1 belong to photo 3, starting with this link.
            ctrlPhoto3.BringToFront()

            'Photo#3,desc,Azi
            Dim ctrlPhoto3desc As Control = PELTALIN.ClassLibrary.WinControls.MethodEntryControls.DataEntryControl.GetAttributeBox( _
                            My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.MethodAttribute.FindByMethodAtt_GUID(New Guid("3A1E4315-5C67-4FE4-9B0C-D7A5D6E32040")), _
                            My.Application.CurrentPELTALINDataInstance, PELTALIN.ClassLibrary.WinControls.MethodEntryControls.MethodDataEntryLauncher.AttributeType.MethodAttribute, _PDInfoMetricMethodBindingSource, My.Application.gbl_RegistrationUnitGUID)
            ' Photo 3 description is the eighth row of pnlPhoto1.
            ctrlPhoto3desc.Dock = DockStyle.Top
            ' It is added behind photo 3's link.
            pnlPhoto1.Controls.Add(ctrlPhoto3desc)
            ' Brought to the front, it docks under that link.
            ctrlPhoto3desc.BringToFront()


            ' Photo 3 azimuth, the ninth row of pnlPhoto1.
            Dim ctrlPhoto3azi As Control = PELTALIN.ClassLibrary.WinControls.MethodEntryControls.DataEntryControl.GetAttributeBox( _
                            My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.MethodAttribute.FindByMethodAtt_GUID(New Guid("4a1a38e7-d634-4fbb-8520-690cec0b2d53")), _
                            My.Application.CurrentPELTALINDataInstance, PELTALIN.ClassLibrary.WinControls.MethodEntryControls.MethodDataEntryLauncher.AttributeType.MethodAttribute, _PDInfoMetricMethodBindingSource, My.Application.gbl_RegistrationUnitGUID)
            ' Top docking before the Add.
            ctrlPhoto3azi.Dock = DockStyle.Top
            ' It is added behind photo 3's description.
            pnlPhoto1.Controls.Add(ctrlPhoto3azi)
            ' Brought to the front, it closes photo 3's group of three.
            ctrlPhoto3azi.BringToFront()


            ' Photo 4's link, the tenth row of pnlPhoto1.
            Dim ctrlPhoto4 As Control = New PELTALIN.ClassLibrary.WinControls.MethodEntryControls.AttributeControls.TextBoxLinkLabelAttributeControl(_PDInfoMetricMethodBindingSource, _
                                                                          My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.MethodAttribute.FindByMethodAtt_GUID(New Guid("A8FC3989-EDDE-47A4-AB1A-E5FFC9B30EE9")).MethodAtt_FieldName, _
                                                                          My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.MethodAttribute.FindByMethodAtt_GUID(New Guid("A8FC3989-EDDE-47A4-AB1A-E5FFC9B30EE9")).MethodAtt_Caption, New Guid("A8FC3989-EDDE-47A4-AB1A-E5FFC9B30EE9"), My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.MethodAttribute)
            ' Top docking before the Add.
            ctrlPhoto4.Dock = DockStyle.Top
            ' It is added behind photo 3's azimuth.
            pnlPhoto1.Controls.Add(ctrlPhoto4)
            ' The label text set here is Photo 4.
            ctrlPhoto4.Controls("lnklblPhotoID").Text = "Photo 4"
            ' Brought to the front, photo 4's link docks under photo 3's azimuth.
            ctrlPhoto4.BringToFront()

            'Photo#4desc, Azi
            Dim ctrlPhoto4desc As Control = PELTALIN.ClassLibrary.WinControls.MethodEntryControls.DataEntryControl.GetAttributeBox( _
                            My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.MethodAttribute.FindByMethodAtt_GUID(New Guid("BC2CB0EA-654E-4B67-A273-A0527C22FDD1")), _
                            My.Application.CurrentPELTALINDataInstance, PELTALIN.ClassLibrary.WinControls.MethodEntryControls.MethodDataEntryLauncher.AttributeType.MethodAttribute, _PDInfoMetricMethodBindingSource, My.Application.gbl_RegistrationUnitGUID)
            ' Photo 4 description, the eleventh row of pnlPhoto1.
            ctrlPhoto4desc.Dock = DockStyle.Top
            ' It is added behind photo 4's link.
            pnlPhoto1.Controls.Add(ctrlPhoto4desc)
            ' Brought to the front, it docks under that link.
            ctrlPhoto4desc.BringToFront()


            ' Photo 4 azimuth, the twelfth row of pnlPhoto1.
            Dim ctrlPhoto4azi As Control = PELTALIN.ClassLibrary.WinControls.MethodEntryControls.DataEntryControl.GetAttributeBox( _
                            My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.MethodAttribute.FindByMethodAtt_GUID(New Guid("a4f686e5-8345-4580-a05e-ae22949b657f")), _
                            My.Application.CurrentPELTALINDataInstance, PELTALIN.ClassLibrary.WinControls.MethodEntryControls.MethodDataEntryLauncher.AttributeType.MethodAttribute, _PDInfoMetricMethodBindingSource, My.Application.gbl_RegistrationUnitGUID)
            ' Top docking before the Add.
            ctrlPhoto4azi.Dock = DockStyle.Top
            ' It is added behind photo 4's description.
            pnlPhoto1.Controls.Add(ctrlPhoto4azi)
            ' Brought to the front, it closes photo 4's group.
            ctrlPhoto4azi.BringToFront()


            ' Photo 5's link, the thirteenth row of pnlPhoto1.
            Dim ctrlPhoto5 As Control = New PELTALIN.ClassLibrary.WinControls.MethodEntryControls.AttributeControls.TextBoxLinkLabelAttributeControl(_PDInfoMetricMethodBindingSource, _
                                                                          My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.MethodAttribute.FindByMethodAtt_GUID(New Guid("D75DC13B-2C1F-498A-B607-DBEA4E927C71")).MethodAtt_FieldName, _
                                                                          My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.MethodAttribute.FindByMethodAtt_GUID(New Guid("D75DC13B-2C1F-498A-B607-DBEA4E927C71")).MethodAtt_Caption, New Guid("D75DC13B-2C1F-498A-B607-DBEA4E927C71"), My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.MethodAttribute)
            ' Top docking before the Add.
            ctrlPhoto5.Dock = DockStyle.Top
            ' It is added behind photo 4's azimuth.
            pnlPhoto1.Controls.Add(ctrlPhoto5)
            ' The label text set here is Photo 5.
            ctrlPhoto5.Controls("lnklblPhotoID").Text = "Photo 5"
            ' Brought to the front, photo 5's link docks under photo 4's azimuth.
            ctrlPhoto5.BringToFront()

            'Photo#5desc, Azi
            Dim ctrlPhoto5desc As Control = PELTALIN.ClassLibrary.WinControls.MethodEntryControls.DataEntryControl.GetAttributeBox( _
                            My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.MethodAttribute.FindByMethodAtt_GUID(New Guid("E63A4812-417E-490C-9DD1-A5F4BD068B43")), _
                            My.Application.CurrentPELTALINDataInstance, PELTALIN.ClassLibrary.WinControls.MethodEntryControls.MethodDataEntryLauncher.AttributeType.MethodAttribute, _PDInfoMetricMethodBindingSource, My.Application.gbl_RegistrationUnitGUID)
            ' Photo 5 description, the fourteenth row of pnlPhoto1.
            ctrlPhoto5desc.Dock = DockStyle.Top
            ' It is added behind photo 5's link.
            pnlPhoto1.Controls.Add(ctrlPhoto5desc)
            ' Brought to the front, it docks under that link.
            ctrlPhoto5desc.BringToFront()


            ' Photo 5 azimuth is the fifteenth and last row of pnlPhoto1: five photos of three
            ' rows each.
            Dim ctrlPhoto5azi As Control = PELTALIN.ClassLibrary.WinControls.MethodEntryControls.DataEntryControl.GetAttributeBox( _
                            My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.MethodAttribute.FindByMethodAtt_GUID(New Guid("f9e16a88-7555-42bc-8bc5-eba218dc9e8f")), _
                            My.Application.CurrentPELTALINDataInstance, PELTALIN.ClassLibrary.WinControls.MethodEntryControls.MethodDataEntryLauncher.AttributeType.MethodAttribute, _PDInfoMetricMethodBindingSource, My.Application.gbl_RegistrationUnitGUID)
            ' Top docking before the Add.
            ctrlPhoto5azi.Dock = DockStyle.Top
            ' It is added behind photo 5's description.
            pnlPhoto1.Controls.Add(ctrlPhoto5azi)
            ' pnlPhoto1 is complete after this call, with photo 5's azimuth at the bottom.
            ctrlPhoto5azi.BringToFront()

            'PHOTOS 6-10

            Dim ctrlPhoto6 As Control = New PELTALIN.ClassLibrary.WinControls.MethodEntryControls.AttributeControls.TextBoxLinkLabelAttributeControl(_PDInfoMetricMethodBindingSource, _
                                                                          My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.MethodAttribute.FindByMethodAtt_GUID(New Guid("C37116ED-2C2C-4C30-9CBC-3AEC689A0E8E")).MethodAtt_FieldName, _
                                                                          My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.MethodAttribute.FindByMethodAtt_GUID(New Guid("C37116ED-2C2C-4C30-9CBC-3AEC689A0E8E")).MethodAtt_Caption, New Guid("C37116ED-2C2C-4C30-9CBC-3AEC689A0E8E"), My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.MethodAttribute)
            ' Top docking before photo 6's link joins pnlPhoto2.
            ctrlPhoto6.Dock = DockStyle.Top
            ' Photo 6 is the first field in pnlPhoto2. The second photo column starts here and
            ' runs through photo 10.
            pnlPhoto2.Controls.Add(ctrlPhoto6)
            ' The label text set here is Photo 6. The lookup by name depends on the same
            ' lnklblPhotoID child as the links in pnlPhoto1.
            ctrlPhoto6.Controls("lnklblPhotoID").Text = "Photo 6"
            ' Photo 6's link takes index 0 of pnlPhoto2. As the first field there, it ends at the
            ' top.
            ctrlPhoto6.BringToFront()


            ' Photo 6 description, the second row of pnlPhoto2.
            Dim ctrlPhoto6desc As Control = PELTALIN.ClassLibrary.WinControls.MethodEntryControls.DataEntryControl.GetAttributeBox( _
                            My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.MethodAttribute.FindByMethodAtt_GUID(New Guid("EAC24237-2266-4B78-B199-DBE4D5B55201")), _
                            My.Application.CurrentPELTALINDataInstance, PELTALIN.ClassLibrary.WinControls.MethodEntryControls.MethodDataEntryLauncher.AttributeType.MethodAttribute, _PDInfoMetricMethodBindingSource, My.Application.gbl_RegistrationUnitGUID)
            ' Top docking before the Add.
            ctrlPhoto6desc.Dock = DockStyle.Top
            ' It is added behind photo 6's link.
            pnlPhoto2.Controls.Add(ctrlPhoto6desc)
            ' Brought to the front, it docks under that link.
            ctrlPhoto6desc.BringToFront()


            ' Photo 6 azimuth, the third row of pnlPhoto2.
            Dim ctrlPhoto6azi As Control = PELTALIN.ClassLibrary.WinControls.MethodEntryControls.DataEntryControl.GetAttributeBox( _
                            My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.MethodAttribute.FindByMethodAtt_GUID(New Guid("7887ce4b-d463-427d-9e47-64ba8dce0507")), _
                            My.Application.CurrentPELTALINDataInstance, PELTALIN.ClassLibrary.WinControls.MethodEntryControls.MethodDataEntryLauncher.AttributeType.MethodAttribute, _PDInfoMetricMethodBindingSource, My.Application.gbl_RegistrationUnitGUID)
            ' Top docking before the Add.
            ctrlPhoto6azi.Dock = DockStyle.Top
            ' It is added behind photo 6's description.
            pnlPhoto2.Controls.Add(ctrlPhoto6azi)
            ' Brought to the front, it closes photo 6's group of three.
            ctrlPhoto6azi.BringToFront()

            ' Photo 7's link, the fourth row of pnlPhoto2, built from the same constructor with
            ' its GUID given three times.
            Dim ctrlPhoto7 As Control = New PELTALIN.ClassLibrary.WinControls.MethodEntryControls.AttributeControls.TextBoxLinkLabelAttributeControl(_PDInfoMetricMethodBindingSource, _
                                                                          My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.MethodAttribute.FindByMethodAtt_GUID(New Guid("ACFD7B44-4C0F-4614-8F96-2D590D89AAB7")).MethodAtt_FieldName, _
                                                                          My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.MethodAttribute.FindByMethodAtt_GUID(New Guid("ACFD7B44-4C0F-4614-8F96-2D590D89AAB7")).MethodAtt_Caption, New Guid("ACFD7B44-4C0F-4614-8F96-2D590D89AAB7"), My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.MethodAttribute)
            ' Top docking before the Add.
            ctrlPhoto7.Dock = DockStyle.Top
            ' It is added behind photo 6's azimuth.
            pnlPhoto2.Controls.Add(ctrlPhoto7)
            ' The label text set here is Photo 7.
            ctrlPhoto7.Controls("lnklblPhotoID").Text = "Photo 7"
            ' Brought to the front, photo 7's link docks under photo 6's azimuth.
            ctrlPhoto7.BringToFront()

            'Photo 7
            Dim ctrlPhoto7desc As Control = PELTALIN.ClassLibrary.WinControls.MethodEntryControls.DataEntryControl.GetAttributeBox( _
                            My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.MethodAttribute.FindByMethodAtt_GUID(New Guid("E612129A-F943-409E-AA16-0D16FEEB82D2")), _
                            My.Application.CurrentPELTALINDataInstance, PELTALIN.ClassLibrary.WinControls.MethodEntryControls.MethodDataEntryLauncher.AttributeType.MethodAttribute, _PDInfoMetricMethodBindingSource, My.Application.gbl_RegistrationUnitGUID)
            ' Photo 7 description, the fifth row of pnlPhoto2.
            ctrlPhoto7desc.Dock = DockStyle.Top
            ' It is added behind photo 7's link.
            pnlPhoto2.Controls.Add(ctrlPhoto7desc)
            ' Brought to the front, it docks under that link.
            ctrlPhoto7desc.BringToFront()


            ' Photo 7 azimuth, the sixth row of pnlPhoto2.
            Dim ctrlPhoto7azi As Control = PELTALIN.ClassLibrary.WinControls.MethodEntryControls.DataEntryControl.GetAttributeBox( _
                            My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.MethodAttribute.FindByMethodAtt_GUID(New Guid("76db1db9-cadf-4dbc-a4d1-0ef6e484119b")), _
                            My.Application.CurrentPELTALINDataInstance, PELTALIN.ClassLibrary.WinControls.MethodEntryControls.MethodDataEntryLauncher.AttributeType.MethodAttribute, _PDInfoMetricMethodBindingSource, My.Application.gbl_RegistrationUnitGUID)
            ' Top docking before the Add.
            ctrlPhoto7azi.Dock = DockStyle.Top
            ' It is added behind photo 7's description.
            pnlPhoto2.Controls.Add(ctrlPhoto7azi)
            ' Brought to the front, it closes photo 7's group.
            ctrlPhoto7azi.BringToFront()


            ' Photo 8's link, the seventh row of pnlPhoto2.
            Dim ctrlPhoto8 As Control = New PELTALIN.ClassLibrary.WinControls.MethodEntryControls.AttributeControls.TextBoxLinkLabelAttributeControl(_PDInfoMetricMethodBindingSource, _
                                                                          My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.MethodAttribute.FindByMethodAtt_GUID(New Guid("0D150458-3B69-4FE1-8206-C99395FCEFC7")).MethodAtt_FieldName, _
                                                                          My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.MethodAttribute.FindByMethodAtt_GUID(New Guid("0D150458-3B69-4FE1-8206-C99395FCEFC7")).MethodAtt_Caption, New Guid("0D150458-3B69-4FE1-8206-C99395FCEFC7"), My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.MethodAttribute)
            ' Top docking before the Add.
            ctrlPhoto8.Dock = DockStyle.Top
            ' It is added behind photo 7's azimuth.
            pnlPhoto2.Controls.Add(ctrlPhoto8)
            ' The label text set here is Photo 8.
            ctrlPhoto8.Controls("lnklblPhotoID").Text = "Photo 8"
            ' Brought to the front, photo 8's link docks under photo 7's azimuth.
            ctrlPhoto8.BringToFront()


            ' Photo 8 description, the eighth row of pnlPhoto2.
            Dim ctrlPhoto8desc As Control = PELTALIN.ClassLibrary.WinControls.MethodEntryControls.DataEntryControl.GetAttributeBox( _
                            My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.MethodAttribute.FindByMethodAtt_GUID(New Guid("72E9C50B-06D3-49C0-8C25-23F22295A86A")), _
                            My.Application.CurrentPELTALINDataInstance, PELTALIN.ClassLibrary.WinControls.MethodEntryControls.MethodDataEntryLauncher.AttributeType.MethodAttribute, _PDInfoMetricMethodBindingSource, My.Application.gbl_RegistrationUnitGUID)
            ' Top docking before the Add.
            ctrlPhoto8desc.Dock = DockStyle.Top
            ' It is added behind photo 8's link.
            pnlPhoto2.Controls.Add(ctrlPhoto8desc)
            ' Brought to the front, it docks under that link.
            ctrlPhoto8desc.BringToFront()

            'photo8desc,azi
            Dim ctrlPhoto8azi As Control = PELTALIN.ClassLibrary.WinControls.MethodEntryControls.DataEntryControl.GetAttributeBox( _
                            My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.MethodAttribute.FindByMethodAtt_GUID(New Guid("50822b3e-e5c2-4f6d-86bd-ab820a95ab06")), _
                            My.Application.CurrentPELTALINDataInstance, PELTALIN.ClassLibrary.WinControls.MethodEntryControls.MethodDataEntryLauncher.AttributeType.MethodAttribute, _PDInfoMetricMethodBindingSource, My.Application.gbl_RegistrationUnitGUID)
            ' Photo 8 azimuth, the ninth row of pnlPhoto2.
            ctrlPhoto8azi.Dock = DockStyle.Top
            ' It is added behind photo 8's description.
            pnlPhoto2.Controls.Add(ctrlPhoto8azi)
            ' Brought to the front, it closes photo 8's group.
            ctrlPhoto8azi.BringToFront()


            ' Photo 9 is added like the others. Its two following fields both go to pnlPhoto2
            ' directly below it, in the order created.
            Dim ctrlPhoto9 As Control = New PELTALIN.ClassLibrary.WinControls.MethodEntryControls.AttributeControls.TextBoxLinkLabelAttributeControl(_PDInfoMetricMethodBindingSource, _
                                                                          My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.MethodAttribute.FindByMethodAtt_GUID(New Guid("635D6BA8-293E-4572-A51A-DE0BAFD1ADD1")).MethodAtt_FieldName, _
                                                                          My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.MethodAttribute.FindByMethodAtt_GUID(New Guid("635D6BA8-293E-4572-A51A-DE0BAFD1ADD1")).MethodAtt_Caption, New Guid("635D6BA8-293E-4572-A51A-DE0BAFD1ADD1"), My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.MethodAttribute)
            ' Photo 9's link is the tenth row of pnlPhoto2.
            ctrlPhoto9.Dock = DockStyle.Top
            ' It is added behind photo 8's azimuth.
            pnlPhoto2.Controls.Add(ctrlPhoto9)
            ' The label text set here is Photo 9.
            ctrlPhoto9.Controls("lnklblPhotoID").Text = "Photo 9"
            ' Brought to the front, photo 9's link docks under photo 8's azimuth.
            ctrlPhoto9.BringToFront()


            ' This first field after photo 9's link is the eleventh row of pnlPhoto2.
            Dim ctrlPhoto9desc As Control = PELTALIN.ClassLibrary.WinControls.MethodEntryControls.DataEntryControl.GetAttributeBox( _
                            My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.MethodAttribute.FindByMethodAtt_GUID(New Guid("AA5DEC2D-CA8A-44E4-A5C4-45DF3C046FAE")), _
                            My.Application.CurrentPELTALINDataInstance, PELTALIN.ClassLibrary.WinControls.MethodEntryControls.MethodDataEntryLauncher.AttributeType.MethodAttribute, _PDInfoMetricMethodBindingSource, My.Application.gbl_RegistrationUnitGUID)
            ' Top docking before the Add.
            ctrlPhoto9desc.Dock = DockStyle.Top
            ' It is added behind photo 9's link.
            pnlPhoto2.Controls.Add(ctrlPhoto9desc)
            ' Brought to the front, it docks under that link.
            ctrlPhoto9desc.BringToFront()

            ' Assigning a new control to this variable does not remove the earlier control from
            ' pnlPhoto2. That control is already in the panel's collection and stays there. This
            ' one docks directly below it.
            ctrlPhoto9desc = PELTALIN.ClassLibrary.WinControls.MethodEntryControls.DataEntryControl.GetAttributeBox( _
                           My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.MethodAttribute.FindByMethodAtt_GUID(New Guid("fd511a35-c1f2-4dd4-a4ae-756b7bc0d481")), _
                           My.Application.CurrentPELTALINDataInstance, PELTALIN.ClassLibrary.WinControls.MethodEntryControls.MethodDataEntryLauncher.AttributeType.MethodAttribute, _PDInfoMetricMethodBindingSource, My.Application.gbl_RegistrationUnitGUID)
            ' The second field uses its own GUID and becomes the twelfth row of pnlPhoto2. It is
            ' the third row of photo 9's group, the position the other photos give to their
            ' azimuth.
            ctrlPhoto9desc.Dock = DockStyle.Top
            ' It is added behind the field created just before it under the same variable.
            pnlPhoto2.Controls.Add(ctrlPhoto9desc)
            ' Brought to the front, it closes photo 9's group.
            ctrlPhoto9desc.BringToFront()

            'Photo10
            Dim ctrlPhoto10 As Control = New PELTALIN.ClassLibrary.WinControls.MethodEntryControls.AttributeControls.TextBoxLinkLabelAttributeControl(_PDInfoMetricMethodBindingSource, _
                                                                          My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.MethodAttribute.FindByMethodAtt_GUID(New Guid("B73D3EBA-330D-4C31-A58A-A1100060D747")).MethodAtt_FieldName, _
                                                                          My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.MethodAttribute.FindByMethodAtt_GUID(New Guid("B73D3EBA-330D-4C31-A58A-A1100060D747")).MethodAtt_Caption, New Guid("B73D3EBA-330D-4C31-A58A-A1100060D747"), My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.MethodAttribute)
            ' Top docking before photo 10's link joins pnlPhoto2.
            ctrlPhoto10.Dock = DockStyle.Top
            ' Photo 10's link is the thirteenth row of pnlPhoto2.
            pnlPhoto2.Controls.Add(ctrlPhoto10)
            ' The label text set here is Photo 10.
            ctrlPhoto10.Controls("lnklblPhotoID").Text = "Photo 10"
            ' Brought to the front, photo 10's link docks under the last field of photo 9's group.
            ctrlPhoto10.BringToFront()


            ' Photo 10 description, the fourteenth row of pnlPhoto2.
            Dim ctrlPhoto10desc As Control = PELTALIN.ClassLibrary.WinControls.MethodEntryControls.DataEntryControl.GetAttributeBox( _
                            My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.MethodAttribute.FindByMethodAtt_GUID(New Guid("DB76AEB7-CF12-499C-9D89-171B2D4523EB")), _
                            My.Application.CurrentPELTALINDataInstance, PELTALIN.ClassLibrary.WinControls.MethodEntryControls.MethodDataEntryLauncher.AttributeType.MethodAttribute, _PDInfoMetricMethodBindingSource, My.Application.gbl_RegistrationUnitGUID)
            ' Top docking before the Add.
            ctrlPhoto10desc.Dock = DockStyle.Top
            ' It is added behind photo 10's link.
            pnlPhoto2.Controls.Add(ctrlPhoto10desc)
            ' Brought to the front, it docks under that link.
            ctrlPhoto10desc.BringToFront()

            ' Photo 10 azimuth. pnlPhoto2 then has fifteen rows, the same count as pnlPhoto1.
            Dim ctrlPhoto10azi As Control = PELTALIN.ClassLibrary.WinControls.MethodEntryControls.DataEntryControl.GetAttributeBox( _
                            My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.MethodAttribute.FindByMethodAtt_GUID(New Guid("8be97aae-d95d-471b-8c66-f394f841ddff")), _
                            My.Application.CurrentPELTALINDataInstance, PELTALIN.ClassLibrary.WinControls.MethodEntryControls.MethodDataEntryLauncher.AttributeType.MethodAttribute, _PDInfoMetricMethodBindingSource, My.Application.gbl_RegistrationUnitGUID)
            ' Top docking before the Add.
            ctrlPhoto10azi.Dock = DockStyle.Top
            ' It is added behind photo 10's description.
            pnlPhoto2.Controls.Add(ctrlPhoto10azi)
            ' pnlPhoto2 is complete after this call, with photo 10's azimuth at the bottom.
            ctrlPhoto10azi.BringToFront()

            'UVAR1
            Dim UVAR1_Attribute As PELTALIN.DataAccessModule.ProtocolManagerDataAccess.PMDataSet.MethodAttributeRow = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.MethodAttribute.FindByMethodAtt_GUID(New Guid("65228A88-D143-4857-97D6-F8C3317C0E84"))
            ' User variables 1 and 2 go to pnlUVar1 and user variable 3 goes to pnlUVar2. All
            ' three are method attributes on the method binding source.
            Dim ctrlUVAR1 As Control = PELTALIN.ClassLibrary.WinControls.MethodEntryControls.DataEntryControl.GetAttributeBox(UVAR1_Attribute, My.Application.CurrentPELTALINDataInstance, PELTALIN.ClassLibrary.WinControls.MethodEntryControls.MethodDataEntryLauncher.AttributeType.MethodAttribute, _PDInfoMetricMethodBindingSource, My.Application.gbl_RegistrationUnitGUID)
            ' User variable 1 is the first field placed in pnlUVar1, so it becomes the top row
            ' there.
            ctrlUVAR1.Dock = DockStyle.Top
            ' It holds index 0 of pnlUVar1 until user variable 2 is brought in front of it.
            pnlUVar1.Controls.Add(ctrlUVAR1)
            ctrlUVAR1.BringToFront()
            'UVAR2
            Dim UVAR2_Attribute As PELTALIN.DataAccessModule.ProtocolManagerDataAccess.PMDataSet.MethodAttributeRow = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.MethodAttribute.FindByMethodAtt_GUID(New Guid("18DC32F9-E719-4567-B849-B2C4FC292C48"))
            ' User variable 2 is the second and last field in pnlUVar1.
            Dim ctrlUVAR2 As Control = PELTALIN.ClassLibrary.WinControls.MethodEntryControls.DataEntryControl.GetAttributeBox(UVAR2_Attribute, My.Application.CurrentPELTALINDataInstance, PELTALIN.ClassLibrary.WinControls.MethodEntryControls.MethodDataEntryLauncher.AttributeType.MethodAttribute, _PDInfoMetricMethodBindingSource, My.Application.gbl_RegistrationUnitGUID)
            ' Top docking before the Add.
            ctrlUVAR2.Dock = DockStyle.Top
            ' It is added behind user variable 1.
            pnlUVar1.Controls.Add(ctrlUVAR2)
            ' Brought to the front, user variable 2 docks under user variable 1.
            ctrlUVAR2.BringToFront()

            'UVAR3
            Dim UVAR3_Attribute As PELTALIN.DataAccessModule.ProtocolManagerDataAccess.PMDataSet.MethodAttributeRow = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.MethodAttribute.FindByMethodAtt_GUID(New Guid("B8E2AF43-D202-421F-B8CA-2B59D7F186DE"))
            ' User variable 3 is the only field this method adds to pnlUVar2.
            Dim ctrlUVAR3 As Control = PELTALIN.ClassLibrary.WinControls.MethodEntryControls.DataEntryControl.GetAttributeBox(UVAR3_Attribute, My.Application.CurrentPELTALINDataInstance, PELTALIN.ClassLibrary.WinControls.MethodEntryControls.MethodDataEntryLauncher.AttributeType.MethodAttribute, _PDInfoMetricMethodBindingSource, My.Application.gbl_RegistrationUnitGUID)
            ' Top docking, though it is the only field this method puts in that panel.
            ctrlUVAR3.Dock = DockStyle.Top
            ' pnlUVar2 receives this single field.
            pnlUVar2.Controls.Add(ctrlUVAR3)
            ' Brought to the front of pnlUVar2, where no other field from this method competes for
            ' order.
            ctrlUVAR3.BringToFront()

            'Comments
            Dim ctrlComments As Control = New PELTALIN.ClassLibrary.WinControls.MethodEntryControls.AttributeControls.RichTextBoxAttributeControl(_PDInfoMetricMethodBindingSource, _
                                                                         My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.MethodAttribute.FindByMethodAtt_GUID(New Guid("7306C44B-E468-4F46-831B-F3FEE2B5EFAE")).MethodAtt_FieldName, _
                                                                         My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.MethodAttribute.FindByMethodAtt_GUID(New Guid("7306C44B-E468-4F46-831B-F3FEE2B5EFAE")).MethodAtt_Caption, New Guid("7306C44B-E468-4F46-831B-F3FEE2B5EFAE"), My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.MethodAttribute)
            ' Fill makes the rich text box take all of the pnlComments client area left over by
            ' any edge-docked siblings. BringToFront puts it at the front so it is docked last,
            ' after any such siblings.
            ctrlComments.Dock = DockStyle.Fill
            ' This is the only field this method adds to pnlComments, and the only one built with
            ' RichTextBoxAttributeControl. Like the photo links, it reads its field name and
            ' caption from the row found for its GUID, so a GUID with no row throws before this
            ' Add is reached.
            pnlComments.Controls.Add(ctrlComments)
            ctrlComments.BringToFront()
            ' Hides the caption label inside the comments control. The lookup by name returns
            ' Nothing if no child is called lblAttributeCaption, so that child name must stay as
            ' it is.
            ctrlComments.Controls("lblAttributeCaption").Visible = False

            'AddDataTable with collect refrence
            MyBase.AddDataTable(_PDInfoMetricTableAdapter.MethodAttributeDataTable)
            ' The method table is registered first, then the sample table, both from the same
            ' adapter whose tables were given to the binding sources near the start. HasChanges in
            ' the editing code commits pending edits and then returns what MyBase.HasChanges
            ' reports.
            MyBase.AddDataTable(_PDInfoMetricTableAdapter.SampleAttributeDataTable)

            ' Called last, after both tables have been added to the base control. An exception
            ' anywhere above skips this call.
            ShowErrors()


        Catch ex As Exception
            ' Any exception while building ends the method here. Controls already added stay in
            ' their panels, the remaining fields are not created, and the two data tables are not
            ' added to the base control.
            PELTALIN.ErrorModule.ExceptionHandling.LogExceptionInFormLoad(ex, False)
        End Try

    End Sub
End Class
End Namespace
