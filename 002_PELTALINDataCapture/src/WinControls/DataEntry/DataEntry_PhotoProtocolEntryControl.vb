' Builds a data-entry panel for one protocol method on one sample event. It has a Visited check
' box, three sample attribute fields and twenty groups of photo fields. The constructor only keeps
' the sample event row and the connection. Load then finds the protocol and method rows by fixed
' GUIDs and gets an adapter from the data table factory that holds a sample attribute table and a
' method attribute table. Every generated control is bound to one of two binding sources over
' those tables, and edits reach the tables through EndEdit before Save_Changes checks access and
' errors and calls updateDataTables. Load must run before any toolbar or check box handler,
' because they all use the adapter and binding sources that only Load creates.
Imports PELTALIN.DataAccessModule.PELTALINDataAccess
Imports PELTALIN.DataAccessModule.PELTALINDataAccess.DataTableTableAdapter
Imports PELTALIN.ClassLibrary.WinControls.MethodEntryControls
Imports PELTALIN.ClassLibrary.WinControls.MethodEntryControls.MethodDataEntryLauncher
Imports AttributeType = PELTALIN.ClassLibrary.WinControls.MethodEntryControls.MethodDataEntryLauncher.AttributeType
Imports PELTALIN.ErrorModule.ExceptionHandling
Imports PELTALIN.DataAccessModule.ProtocolManagerDataAccess
Imports PELTALIN.DataAccessModule.ProtocolManagerDataAccess.PMDataSet
Imports PELTALIN.ClassLibrary.WinControls.MethodEntryControls.AttributeControls
Imports PELTALIN.ClassLibrary.WinControls.MethodEntryControls.DataEntryControl

Namespace WinControls.DataEntry
''' <summary>
''' Derives from AbstractBuilderControl and overrides EndEdit, CurrentEditRow, Delete_Records,
''' Save_Changes and HasChanges. The base class gets a new empty DataSet from the constructor and
''' the two adapter tables from Load through AddDataTable.
''' </summary>
Public Class DataEntry_PhotoProtocolEntryControl

    Inherits PELTALIN.ClassLibrary.WinControls.AbstractBuilderControl


    ''' <summary>
    ''' Sample event the data belongs to, set once in the constructor. Load passes it to the data
    ''' table factory so the adapter builds tables for this event.
    ''' </summary>
    Private _SampleEventRow As PELTALIN.DataAccessModule.PELTALINDataAccess.PELTALINDataSet.SampleEventRow
    ''' <summary>
    ''' Protocol row found by fixed GUID in Load. Its Protocol_Name titles the error dialogs in
    ''' Save_Changes, and CurrentEditRow returns it. It stays Nothing until Load runs, or if the
    ''' GUID is not in the protocol table.
    ''' </summary>
    Private _ProtocolRow As PMDataSet.ProtocolRow
    ''' <summary>
    ''' Adapter from the data table factory that owns SampleAttributeDataTable and
    ''' MethodAttributeDataTable. Every binding source, save, delete and error check in this class
    ''' goes through it, so Load must set it before any handler runs.
    ''' </summary>
    Private _PhotoTableAdapter As DataTableTableAdapter
    ''' <summary>
    ''' Method row found by fixed GUID in Load and passed to the factory to choose which method's
    ''' tables the adapter builds.
    ''' </summary>
    Private _PhotoMethodRow As PMDataSet.MethodRow

    ''' <summary>
    ''' Connection supplied to the constructor and kept for the life of the control.
    ''' </summary>
    Private _Connection As IDbConnection


    ''' <summary>
    ''' Only stores the sample event row and the connection and styles the toolbar. Protocol rows,
    ''' the adapter, the binding sources and all attribute controls are built in Load, because they
    ''' depend on My.Application.CurrentPELTALINDataInstance.
    ''' </summary>
    Public Sub New(ByVal SampleElementRow As PELTALINDataSet.SampleEventRow, ByVal connection As IDbConnection)

        ' The base class gets a new, empty DataSet here. The tables this control edits are handed
        ' to the base later, through AddDataTable at the end of Load.
        MyBase.New(New DataSet)
        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        ' A failure while storing state or styling the toolbar is logged but not rethrown, so
        ' construction still finishes and Load still runs.
        Try
            _SampleEventRow = SampleElementRow
            _Connection = connection

            'Add an event handler for the common AbstractBuilderControl CancelChanges operation
            AddHandler CancelChanges, AddressOf OnCancelChanges

            'Get the toolbar button for starting data collection off of the main toolbar and then disable it (make it invisible)
            btnBeginCollection.Visible = False

            'Set the font style of the user assigned method control buttons
            mnbSave.Font = New Font(FontFamily.GenericSansSerif, 8.25, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
            mnbCancel.Font = New Font(FontFamily.GenericSansSerif, 8.25, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
            mnbDelete.Font = New Font(FontFamily.GenericSansSerif, 8.25, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
            btnClearMethod.Font = New Font(FontFamily.GenericSansSerif, 8.25, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
            ' The four separator labels get a larger plain font, while the four buttons above get
            ' bold 8.25 point text.
            lblMainToolBarSeparator1.Font = New Font(FontFamily.GenericSansSerif, 11)
            lblMainToolBarSeparator2.Font = New Font(FontFamily.GenericSansSerif, 11)
            lblMainToolBarSeparator3.Font = New Font(FontFamily.GenericSansSerif, 11)
            lblMainToolBarSeparator4.Font = New Font(FontFamily.GenericSansSerif, 11)

        Catch ex As Exception
            'Log the Exception
            PELTALIN.ErrorModule.ExceptionHandling.LogExceptionInFormNew(ex, False)
        End Try
    End Sub
    ''' <summary>
    ''' Builds the whole data-entry surface when the control loads. The order of steps matters: the
    ''' protocol and method rows must exist before the factory call, the adapter before the binding
    ''' sources, and the binding sources before any control is bound to them. Any exception stops
    ''' the build at that point and is logged. The remaining controls, the AddDataTable calls and
    ''' ShowErrors are then skipped.
    ''' </summary>
    Private Sub DataEntry_SingleMethodEntryControl_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Reused for each of the three sample attribute lookups below.
        Dim _SampleAttRow As PMDataSet.SampleAttributeRow

        ' Holds each sample control only long enough to dock it and add it to the panel. It is
        ' reassigned for every sample attribute.
        Dim _SampleAttControl As System.Windows.Forms.Control

        ' Reused for all sixty method attribute controls: twenty link-label controls and forty
        ' attribute boxes.
        Dim _MethodAttControl As System.Windows.Forms.Control

        ' The GUIDs in this block are fixed keys into the protocol data set. If a key is missing,
        ' Find returns Nothing and the next use of the result throws into the Catch below.
        Try
            'Get Protocol row
            _ProtocolRow = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.Protocol.FindByProtocol_GUID(New Guid("388ae003-1738-46c0-b1b1-440bdbc197dd"))

            'Get Method row
            _PhotoMethodRow = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.Method.FindByMethod_GUID(New Guid("4615b42e-7b0c-4a74-a430-81f0d80f1fd1"))

            'Get the table adapter for this data table
            _PhotoTableAdapter = My.Application.CurrentPELTALINDataInstance.DataTableFactory.GetDataTableTableAdapter(My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance, _PhotoMethodRow, _SampleEventRow, My.Application.CurrentPELTALINDataInstance)

            'Add an event handler to the datatable table adapter BeginCollection event
            AddHandler _PhotoTableAdapter.BeginCollection, AddressOf _DataTableTableAdapter_BeginCollection

            'Create a new bindingsource for the sample data table
            _PhotoSampleBindingSource = New System.Windows.Forms.BindingSource

            'Add an event handler for the binding source BindingComplete event
            AddHandler _PhotoSampleBindingSource.BindingComplete, AddressOf BindingSource_BindingComplete

            'set the bindingsource datasource
            _PhotoSampleBindingSource.DataSource = _PhotoTableAdapter.SampleAttributeDataTable

            'set the bindingsource datamember
            _PhotoSampleBindingSource.DataMember = ""

            'Create a new bindingsource for the method data table
            _PhotoMethodBindingSource = New System.Windows.Forms.BindingSource
            'Add an event handler for the binding source BindingComplete  event
            AddHandler _PhotoMethodBindingSource.BindingComplete, AddressOf BindingSource_BindingComplete

            'set the bindingsource datasource
            _PhotoMethodBindingSource.DataSource = _PhotoTableAdapter.MethodAttributeDataTable

            'set the bindingsource datamember
            _PhotoMethodBindingSource.DataMember = ""

            'If there are records in the sample table set the start collection checked property to true
            If _PhotoTableAdapter.SampleAttributeDataTable.Rows.Count > 0 Then
                ' A sample row that already exists for this event means collection has begun, so
                ' the toolbar button starts checked. With no rows, the button keeps the state it
                ' was given at design time.
                btnBeginCollection.Checked = True
            End If


            'Retrieve the Photo_Num_Photos Sample Attribute Row from the database
            _SampleAttRow = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.SampleAttribute.FindBySampleAtt_GUID(New Guid("370ec226-1dd2-4536-a0b3-d2d32d2e5adb")) 'Sample Att_GUID here
            ' Sample attributes are built as Custom attribute boxes bound to the sample binding
            ' source. Every control in this method is docked to the top of pnlPhotoData and then
            ' brought to the front. WinForms docks controls in reverse z-order, so each
            ' BringToFront places the newest control below the ones already added. As a result,
            ' the panel shows the controls from top to bottom in the order the code adds them.
            _SampleAttControl = GetAttributeBox(_SampleAttRow, My.Application.CurrentPELTALINDataInstance, AttributeType.Custom, _PhotoSampleBindingSource, My.Application.gbl_RegistrationUnitGUID(), Nothing)
            _SampleAttControl.Dock = DockStyle.Top
            pnlPhotoData.Controls.Add(_SampleAttControl)
            ' BringToFront after Add changes the child order of pnlPhotoData. Without it, the
            ' on-screen order of everything added here would be reversed.
            _SampleAttControl.BringToFront()

            ' Second sample attribute, shown directly below the first because of the dock and
            ' BringToFront steps.
            _SampleAttRow = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.SampleAttribute.FindBySampleAtt_GUID(New Guid("fc265135-8c24-45d7-aab5-d79383e3e89b")) 'Sample Att_GUID here
            _SampleAttControl = GetAttributeBox(_SampleAttRow, My.Application.CurrentPELTALINDataInstance, AttributeType.Custom, _PhotoSampleBindingSource, My.Application.gbl_RegistrationUnitGUID(), Nothing)
            _SampleAttControl.Dock = DockStyle.Top
            pnlPhotoData.Controls.Add(_SampleAttControl)
            _SampleAttControl.BringToFront()

            ' Third and last sample attribute. All the method attribute controls that follow stack
            ' below it.
            _SampleAttRow = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.SampleAttribute.FindBySampleAtt_GUID(New Guid("b30ead7c-51b8-4da4-985a-bc635143d5ae")) 'Sample Att_GUID here
            _SampleAttControl = GetAttributeBox(_SampleAttRow, My.Application.CurrentPELTALINDataInstance, AttributeType.Custom, _PhotoSampleBindingSource, My.Application.gbl_RegistrationUnitGUID(), Nothing)
            _SampleAttControl.Dock = DockStyle.Top
            pnlPhotoData.Controls.Add(_SampleAttControl)
            _SampleAttControl.BringToFront()


            ' First of twenty photo groups. Each group is one TextBoxLinkLabelAttributeControl for
            ' the group's photo field, followed by two ordinary attribute boxes, all bound to the
            ' method binding source. The link-label control gets its field name and caption by
            ' looking up the same MethodAttribute GUID twice. If that GUID is missing, Find
            ' returns Nothing, reading MethodAtt_FieldName throws, and Load ends.
            _MethodAttControl = New TextBoxLinkLabelAttributeControl(_PhotoMethodBindingSource, My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.MethodAttribute.FindByMethodAtt_GUID(New Guid("5feca2fe-10a6-4235-a3bc-d799f85fd037")).MethodAtt_FieldName, My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.MethodAttribute.FindByMethodAtt_GUID(New Guid("5feca2fe-10a6-4235-a3bc-d799f85fd037")).MethodAtt_Caption, New Guid("5feca2fe-10a6-4235-a3bc-d799f85fd037"), My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.MethodAttribute)
            _MethodAttControl.Dock = DockStyle.Top
            pnlPhotoData.Controls.Add(_MethodAttControl)
            ' Relabels the child named lnklblPhotoID so the group shows its number, here Photo 1.
            ' If there is no child with that name, Controls.Item returns Nothing and this
            ' assignment throws, which also ends Load.
            _MethodAttControl.Controls.Item("lnklblPhotoID").Text = "Photo 1"
            _MethodAttControl.BringToFront()


            ' Method attributes use AttributeType.MethodAttribute and the method binding source,
            ' unlike the Custom sample boxes above. The registration unit GUID and the final
            ' Nothing are passed the same way for every box.
            _MethodAttControl = GetAttributeBox(My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.MethodAttribute.FindByMethodAtt_GUID(New Guid("9fca90a2-9612-49b8-af73-40f5260b2cb0")), My.Application.CurrentPELTALINDataInstance, AttributeType.MethodAttribute, _PhotoMethodBindingSource, My.Application.gbl_RegistrationUnitGUID(), Nothing) 'Method Att_GUID here
            _MethodAttControl.Dock = DockStyle.Top
            pnlPhotoData.Controls.Add(_MethodAttControl)
            _MethodAttControl.BringToFront()

            ' Second attribute box of the Photo 1 group. Every group ends with two such boxes
            ' before the next link-label control.
            _MethodAttControl = GetAttributeBox(My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.MethodAttribute.FindByMethodAtt_GUID(New Guid("dbc27009-7d7d-4c98-8a2c-afc44b3209d7")), My.Application.CurrentPELTALINDataInstance, AttributeType.MethodAttribute, _PhotoMethodBindingSource, My.Application.gbl_RegistrationUnitGUID(), Nothing) 'Method Att_GUID here
            _MethodAttControl.Dock = DockStyle.Top
            pnlPhotoData.Controls.Add(_MethodAttControl)
            _MethodAttControl.BringToFront()


            ' The Photo 2 group repeats the Photo 1 pattern with its own three GUIDs and its own
            ' label text.
            _MethodAttControl = New TextBoxLinkLabelAttributeControl(_PhotoMethodBindingSource, My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.MethodAttribute.FindByMethodAtt_GUID(New Guid("8e45ef24-0b05-4303-97fd-160eee59df1f")).MethodAtt_FieldName, My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.MethodAttribute.FindByMethodAtt_GUID(New Guid("8e45ef24-0b05-4303-97fd-160eee59df1f")).MethodAtt_Caption, New Guid("8e45ef24-0b05-4303-97fd-160eee59df1f"), My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.MethodAttribute)
            _MethodAttControl.Dock = DockStyle.Top
            pnlPhotoData.Controls.Add(_MethodAttControl)
            ' This hard-coded number is the only thing that tells the groups apart on screen. Keep
            ' it in step with the group's position if groups are reordered or removed.
            _MethodAttControl.Controls.Item("lnklblPhotoID").Text = "Photo 2"
            _MethodAttControl.BringToFront()


            _MethodAttControl = GetAttributeBox(My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.MethodAttribute.FindByMethodAtt_GUID(New Guid("fe350729-9791-4f21-b3b5-5d71fe8eb45b")), My.Application.CurrentPELTALINDataInstance, AttributeType.MethodAttribute, _PhotoMethodBindingSource, My.Application.gbl_RegistrationUnitGUID(), Nothing) 'Method Att_GUID here
            _MethodAttControl.Dock = DockStyle.Top
            pnlPhotoData.Controls.Add(_MethodAttControl)
            _MethodAttControl.BringToFront()

            _MethodAttControl = GetAttributeBox(My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.MethodAttribute.FindByMethodAtt_GUID(New Guid("221fba76-4a5a-4e8f-b4d1-8cce5076f655")), My.Application.CurrentPELTALINDataInstance, AttributeType.MethodAttribute, _PhotoMethodBindingSource, My.Application.gbl_RegistrationUnitGUID(), Nothing) 'Method Att_GUID here
            _MethodAttControl.Dock = DockStyle.Top
            pnlPhotoData.Controls.Add(_MethodAttControl)
            _MethodAttControl.BringToFront()


            ' In the link-label control, the caption comes from the protocol table, so it follows
            ' the protocol data, while the Photo 3 text below is fixed in code.
            _MethodAttControl = New TextBoxLinkLabelAttributeControl(_PhotoMethodBindingSource, My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.MethodAttribute.FindByMethodAtt_GUID(New Guid("2ea82766-f2bb-4d7e-b1c6-62627fffff7f")).MethodAtt_FieldName, My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.MethodAttribute.FindByMethodAtt_GUID(New Guid("2ea82766-f2bb-4d7e-b1c6-62627fffff7f")).MethodAtt_Caption, New Guid("2ea82766-f2bb-4d7e-b1c6-62627fffff7f"), My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.MethodAttribute)
            _MethodAttControl.Dock = DockStyle.Top
            pnlPhotoData.Controls.Add(_MethodAttControl)
            _MethodAttControl.Controls.Item("lnklblPhotoID").Text = "Photo 3"
            _MethodAttControl.BringToFront()


            _MethodAttControl = GetAttributeBox(My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.MethodAttribute.FindByMethodAtt_GUID(New Guid("0d1bccd4-9435-48aa-9c46-46facea0a2de")), My.Application.CurrentPELTALINDataInstance, AttributeType.MethodAttribute, _PhotoMethodBindingSource, My.Application.gbl_RegistrationUnitGUID(), Nothing) 'Method Att_GUID here
            _MethodAttControl.Dock = DockStyle.Top
            pnlPhotoData.Controls.Add(_MethodAttControl)
            _MethodAttControl.BringToFront()

            _MethodAttControl = GetAttributeBox(My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.MethodAttribute.FindByMethodAtt_GUID(New Guid("89df9072-8467-4d9f-943a-002ea893ef89")), My.Application.CurrentPELTALINDataInstance, AttributeType.MethodAttribute, _PhotoMethodBindingSource, My.Application.gbl_RegistrationUnitGUID(), Nothing) 'Method Att_GUID here
            _MethodAttControl.Dock = DockStyle.Top
            pnlPhotoData.Controls.Add(_MethodAttControl)
            _MethodAttControl.BringToFront()


            _MethodAttControl = New TextBoxLinkLabelAttributeControl(_PhotoMethodBindingSource, My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.MethodAttribute.FindByMethodAtt_GUID(New Guid("3719e2e4-ff4a-4cd8-8a32-684776516d10")).MethodAtt_FieldName, My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.MethodAttribute.FindByMethodAtt_GUID(New Guid("3719e2e4-ff4a-4cd8-8a32-684776516d10")).MethodAtt_Caption, New Guid("3719e2e4-ff4a-4cd8-8a32-684776516d10"), My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.MethodAttribute)
            _MethodAttControl.Dock = DockStyle.Top
            pnlPhotoData.Controls.Add(_MethodAttControl)
            _MethodAttControl.Controls.Item("lnklblPhotoID").Text = "Photo 4"
            _MethodAttControl.BringToFront()

            _MethodAttControl = GetAttributeBox(My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.MethodAttribute.FindByMethodAtt_GUID(New Guid("2ad5aadf-aa83-4939-bf45-572306407f55")), My.Application.CurrentPELTALINDataInstance, AttributeType.MethodAttribute, _PhotoMethodBindingSource, My.Application.gbl_RegistrationUnitGUID(), Nothing) 'Method Att_GUID here
            _MethodAttControl.Dock = DockStyle.Top
            pnlPhotoData.Controls.Add(_MethodAttControl)
            _MethodAttControl.BringToFront()

            _MethodAttControl = GetAttributeBox(My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.MethodAttribute.FindByMethodAtt_GUID(New Guid("a9b800c6-ec22-49b4-844e-6f2b6cc11dcc")), My.Application.CurrentPELTALINDataInstance, AttributeType.MethodAttribute, _PhotoMethodBindingSource, My.Application.gbl_RegistrationUnitGUID(), Nothing) 'Method Att_GUID here
            _MethodAttControl.Dock = DockStyle.Top
            pnlPhotoData.Controls.Add(_MethodAttControl)
            _MethodAttControl.BringToFront()


            ' From here on, each group still stacks below the previous one, so Photo 5 appears
            ' under the Photo 4 boxes.
            _MethodAttControl = New TextBoxLinkLabelAttributeControl(_PhotoMethodBindingSource, My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.MethodAttribute.FindByMethodAtt_GUID(New Guid("1227b564-61cc-4f6f-8528-43bd1ee502fc")).MethodAtt_FieldName, My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.MethodAttribute.FindByMethodAtt_GUID(New Guid("1227b564-61cc-4f6f-8528-43bd1ee502fc")).MethodAtt_Caption, New Guid("1227b564-61cc-4f6f-8528-43bd1ee502fc"), My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.MethodAttribute)
            _MethodAttControl.Dock = DockStyle.Top
            pnlPhotoData.Controls.Add(_MethodAttControl)
            _MethodAttControl.Controls.Item("lnklblPhotoID").Text = "Photo 5"
            _MethodAttControl.BringToFront()


            _MethodAttControl = GetAttributeBox(My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.MethodAttribute.FindByMethodAtt_GUID(New Guid("35f4ca72-db15-4f7d-aa6b-de02d6f47f15")), My.Application.CurrentPELTALINDataInstance, AttributeType.MethodAttribute, _PhotoMethodBindingSource, My.Application.gbl_RegistrationUnitGUID(), Nothing) 'Method Att_GUID here
            _MethodAttControl.Dock = DockStyle.Top
            pnlPhotoData.Controls.Add(_MethodAttControl)
            _MethodAttControl.BringToFront()

            _MethodAttControl = GetAttributeBox(My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.MethodAttribute.FindByMethodAtt_GUID(New Guid("7ff64c72-b5e7-4d75-abe0-64167e850bca ")), My.Application.CurrentPELTALINDataInstance, AttributeType.MethodAttribute, _PhotoMethodBindingSource, My.Application.gbl_RegistrationUnitGUID(), Nothing) 'Method Att_GUID here
            _MethodAttControl.Dock = DockStyle.Top
            pnlPhotoData.Controls.Add(_MethodAttControl)
            _MethodAttControl.BringToFront()


            _MethodAttControl = New TextBoxLinkLabelAttributeControl(_PhotoMethodBindingSource, My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.MethodAttribute.FindByMethodAtt_GUID(New Guid("6e22e35d-a4f1-415c-abfe-c7543fc2312a")).MethodAtt_FieldName, My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.MethodAttribute.FindByMethodAtt_GUID(New Guid("6e22e35d-a4f1-415c-abfe-c7543fc2312a")).MethodAtt_Caption, New Guid("6e22e35d-a4f1-415c-abfe-c7543fc2312a"), My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.MethodAttribute)
            _MethodAttControl.Dock = DockStyle.Top
            pnlPhotoData.Controls.Add(_MethodAttControl)
            _MethodAttControl.Controls.Item("lnklblPhotoID").Text = "Photo 6"
            _MethodAttControl.BringToFront()


            _MethodAttControl = GetAttributeBox(My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.MethodAttribute.FindByMethodAtt_GUID(New Guid("26b5671a-317b-40f0-bca2-0e4dda9184da")), My.Application.CurrentPELTALINDataInstance, AttributeType.MethodAttribute, _PhotoMethodBindingSource, My.Application.gbl_RegistrationUnitGUID(), Nothing) 'Method Att_GUID here
            _MethodAttControl.Dock = DockStyle.Top
            pnlPhotoData.Controls.Add(_MethodAttControl)
            _MethodAttControl.BringToFront()

            _MethodAttControl = GetAttributeBox(My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.MethodAttribute.FindByMethodAtt_GUID(New Guid("51789749-480d-4411-b769-bbd42b032a6e")), My.Application.CurrentPELTALINDataInstance, AttributeType.MethodAttribute, _PhotoMethodBindingSource, My.Application.gbl_RegistrationUnitGUID(), Nothing) 'Method Att_GUID here
            _MethodAttControl.Dock = DockStyle.Top
            pnlPhotoData.Controls.Add(_MethodAttControl)
            _MethodAttControl.BringToFront()


            _MethodAttControl = New TextBoxLinkLabelAttributeControl(_PhotoMethodBindingSource, My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.MethodAttribute.FindByMethodAtt_GUID(New Guid("8b4a31df-7a95-4928-9620-652965faf2ed")).MethodAtt_FieldName, My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.MethodAttribute.FindByMethodAtt_GUID(New Guid("8b4a31df-7a95-4928-9620-652965faf2ed")).MethodAtt_Caption, New Guid("8b4a31df-7a95-4928-9620-652965faf2ed"), My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.MethodAttribute)
            _MethodAttControl.Dock = DockStyle.Top
            pnlPhotoData.Controls.Add(_MethodAttControl)
            _MethodAttControl.Controls.Item("lnklblPhotoID").Text = "Photo 7"
            _MethodAttControl.BringToFront()


            _MethodAttControl = GetAttributeBox(My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.MethodAttribute.FindByMethodAtt_GUID(New Guid("7caea830-efaf-4823-abef-1501cf357c71")), My.Application.CurrentPELTALINDataInstance, AttributeType.MethodAttribute, _PhotoMethodBindingSource, My.Application.gbl_RegistrationUnitGUID(), Nothing) 'Method Att_GUID here
            _MethodAttControl.Dock = DockStyle.Top
            pnlPhotoData.Controls.Add(_MethodAttControl)
            _MethodAttControl.BringToFront()

            _MethodAttControl = GetAttributeBox(My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.MethodAttribute.FindByMethodAtt_GUID(New Guid("f51e47c7-d707-4b1b-aa86-53ab9b1680f3")), My.Application.CurrentPELTALINDataInstance, AttributeType.MethodAttribute, _PhotoMethodBindingSource, My.Application.gbl_RegistrationUnitGUID(), Nothing) 'Method Att_GUID here
            _MethodAttControl.Dock = DockStyle.Top
            pnlPhotoData.Controls.Add(_MethodAttControl)
            _MethodAttControl.BringToFront()


            _MethodAttControl = New TextBoxLinkLabelAttributeControl(_PhotoMethodBindingSource, My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.MethodAttribute.FindByMethodAtt_GUID(New Guid("6d830b3d-af60-42e7-bc45-db0ff0c754ad")).MethodAtt_FieldName, My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.MethodAttribute.FindByMethodAtt_GUID(New Guid("6d830b3d-af60-42e7-bc45-db0ff0c754ad")).MethodAtt_Caption, New Guid("6d830b3d-af60-42e7-bc45-db0ff0c754ad"), My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.MethodAttribute)
            _MethodAttControl.Dock = DockStyle.Top
            pnlPhotoData.Controls.Add(_MethodAttControl)
            _MethodAttControl.Controls.Item("lnklblPhotoID").Text = "Photo 8"
            _MethodAttControl.BringToFront()


            _MethodAttControl = GetAttributeBox(My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.MethodAttribute.FindByMethodAtt_GUID(New Guid("012a7e7e-a2b9-43dd-b49c-9a3f4f1e7ce4")), My.Application.CurrentPELTALINDataInstance, AttributeType.MethodAttribute, _PhotoMethodBindingSource, My.Application.gbl_RegistrationUnitGUID(), Nothing) 'Method Att_GUID here
            _MethodAttControl.Dock = DockStyle.Top
            pnlPhotoData.Controls.Add(_MethodAttControl)
            _MethodAttControl.BringToFront()

            _MethodAttControl = GetAttributeBox(My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.MethodAttribute.FindByMethodAtt_GUID(New Guid("9027d5c5-cf38-4c39-a146-45bfd4bbce5f")), My.Application.CurrentPELTALINDataInstance, AttributeType.MethodAttribute, _PhotoMethodBindingSource, My.Application.gbl_RegistrationUnitGUID(), Nothing) 'Method Att_GUID here
            _MethodAttControl.Dock = DockStyle.Top
            pnlPhotoData.Controls.Add(_MethodAttControl)
            _MethodAttControl.BringToFront()


            _MethodAttControl = New TextBoxLinkLabelAttributeControl(_PhotoMethodBindingSource, My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.MethodAttribute.FindByMethodAtt_GUID(New Guid("dfd3b897-797d-41f2-809b-183ff7c07d7f")).MethodAtt_FieldName, My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.MethodAttribute.FindByMethodAtt_GUID(New Guid("dfd3b897-797d-41f2-809b-183ff7c07d7f")).MethodAtt_Caption, New Guid("dfd3b897-797d-41f2-809b-183ff7c07d7f"), My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.MethodAttribute)
            _MethodAttControl.Dock = DockStyle.Top
            pnlPhotoData.Controls.Add(_MethodAttControl)
            _MethodAttControl.Controls.Item("lnklblPhotoID").Text = "Photo 9"
            _MethodAttControl.BringToFront()


            _MethodAttControl = GetAttributeBox(My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.MethodAttribute.FindByMethodAtt_GUID(New Guid("8d99e08f-0196-4564-a83d-23f5440b4123")), My.Application.CurrentPELTALINDataInstance, AttributeType.MethodAttribute, _PhotoMethodBindingSource, My.Application.gbl_RegistrationUnitGUID(), Nothing) 'Method Att_GUID here
            _MethodAttControl.Dock = DockStyle.Top
            pnlPhotoData.Controls.Add(_MethodAttControl)
            _MethodAttControl.BringToFront()

            _MethodAttControl = GetAttributeBox(My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.MethodAttribute.FindByMethodAtt_GUID(New Guid("55fad42e-6612-4a77-831b-2bfe59227732")), My.Application.CurrentPELTALINDataInstance, AttributeType.MethodAttribute, _PhotoMethodBindingSource, My.Application.gbl_RegistrationUnitGUID(), Nothing) 'Method Att_GUID here
            _MethodAttControl.Dock = DockStyle.Top
            pnlPhotoData.Controls.Add(_MethodAttControl)
            _MethodAttControl.BringToFront()


            _MethodAttControl = New TextBoxLinkLabelAttributeControl(_PhotoMethodBindingSource, My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.MethodAttribute.FindByMethodAtt_GUID(New Guid("55123105-61b7-4bcf-bf86-4bca9aabcf3a")).MethodAtt_FieldName, My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.MethodAttribute.FindByMethodAtt_GUID(New Guid("55123105-61b7-4bcf-bf86-4bca9aabcf3a")).MethodAtt_Caption, New Guid("55123105-61b7-4bcf-bf86-4bca9aabcf3a"), My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.MethodAttribute)
            _MethodAttControl.Dock = DockStyle.Top
            pnlPhotoData.Controls.Add(_MethodAttControl)
            _MethodAttControl.Controls.Item("lnklblPhotoID").Text = "Photo 10"
            _MethodAttControl.BringToFront()


            _MethodAttControl = GetAttributeBox(My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.MethodAttribute.FindByMethodAtt_GUID(New Guid("ea1fcefb-0628-481d-894b-06ceebb3361e")), My.Application.CurrentPELTALINDataInstance, AttributeType.MethodAttribute, _PhotoMethodBindingSource, My.Application.gbl_RegistrationUnitGUID(), Nothing) 'Method Att_GUID here
            _MethodAttControl.Dock = DockStyle.Top
            pnlPhotoData.Controls.Add(_MethodAttControl)
            _MethodAttControl.BringToFront()

            _MethodAttControl = GetAttributeBox(My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.MethodAttribute.FindByMethodAtt_GUID(New Guid("dc44bb32-5d2f-4b00-91cd-7155794ad519")), My.Application.CurrentPELTALINDataInstance, AttributeType.MethodAttribute, _PhotoMethodBindingSource, My.Application.gbl_RegistrationUnitGUID(), Nothing) 'Method Att_GUID here
            _MethodAttControl.Dock = DockStyle.Top
            pnlPhotoData.Controls.Add(_MethodAttControl)
            _MethodAttControl.BringToFront()

            ' From Photo 11 on, the GUID literals are upper case. The Guid string constructor
            ' ignores case, so these match the table keys just as the lower-case ones do.
            _MethodAttControl = New TextBoxLinkLabelAttributeControl(_PhotoMethodBindingSource, My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.MethodAttribute.FindByMethodAtt_GUID(New Guid("CC3D96FB-2F0A-4880-836F-A370DC64822E")).MethodAtt_FieldName, My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.MethodAttribute.FindByMethodAtt_GUID(New Guid("CC3D96FB-2F0A-4880-836F-A370DC64822E")).MethodAtt_Caption, New Guid("CC3D96FB-2F0A-4880-836F-A370DC64822E"), My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.MethodAttribute)
            _MethodAttControl.Dock = DockStyle.Top
            pnlPhotoData.Controls.Add(_MethodAttControl)
            _MethodAttControl.Controls.Item("lnklblPhotoID").Text = "Photo 11"
            _MethodAttControl.BringToFront()


            _MethodAttControl = GetAttributeBox(My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.MethodAttribute.FindByMethodAtt_GUID(New Guid("6ECBD3A8-6C84-4B7A-BEC8-732DEB92A3D3")), My.Application.CurrentPELTALINDataInstance, AttributeType.MethodAttribute, _PhotoMethodBindingSource, My.Application.gbl_RegistrationUnitGUID(), Nothing) 'Method Att_GUID here
            _MethodAttControl.Dock = DockStyle.Top
            pnlPhotoData.Controls.Add(_MethodAttControl)
            _MethodAttControl.BringToFront()

            _MethodAttControl = GetAttributeBox(My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.MethodAttribute.FindByMethodAtt_GUID(New Guid("7E721BBE-3F36-4495-814D-ECE1AEBA28DA")), My.Application.CurrentPELTALINDataInstance, AttributeType.MethodAttribute, _PhotoMethodBindingSource, My.Application.gbl_RegistrationUnitGUID(), Nothing) 'Method Att_GUID here
            _MethodAttControl.Dock = DockStyle.Top
            pnlPhotoData.Controls.Add(_MethodAttControl)
            _MethodAttControl.BringToFront()


            _MethodAttControl = New TextBoxLinkLabelAttributeControl(_PhotoMethodBindingSource, My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.MethodAttribute.FindByMethodAtt_GUID(New Guid("74195D7E-8711-47CF-A03D-8589BDFEF3BB")).MethodAtt_FieldName, My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.MethodAttribute.FindByMethodAtt_GUID(New Guid("74195D7E-8711-47CF-A03D-8589BDFEF3BB")).MethodAtt_Caption, New Guid("74195D7E-8711-47CF-A03D-8589BDFEF3BB"), My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.MethodAttribute)
            _MethodAttControl.Dock = DockStyle.Top
            pnlPhotoData.Controls.Add(_MethodAttControl)
            _MethodAttControl.Controls.Item("lnklblPhotoID").Text = "Photo 12"
            _MethodAttControl.BringToFront()


            _MethodAttControl = GetAttributeBox(My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.MethodAttribute.FindByMethodAtt_GUID(New Guid("3BCA1C8E-79F3-4C15-B6D6-D30BAA5B24F2")), My.Application.CurrentPELTALINDataInstance, AttributeType.MethodAttribute, _PhotoMethodBindingSource, My.Application.gbl_RegistrationUnitGUID(), Nothing) 'Method Att_GUID here
            _MethodAttControl.Dock = DockStyle.Top
            pnlPhotoData.Controls.Add(_MethodAttControl)
            _MethodAttControl.BringToFront()

            _MethodAttControl = GetAttributeBox(My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.MethodAttribute.FindByMethodAtt_GUID(New Guid("C41E32FF-E32D-49EE-A030-AB50D6727375")), My.Application.CurrentPELTALINDataInstance, AttributeType.MethodAttribute, _PhotoMethodBindingSource, My.Application.gbl_RegistrationUnitGUID(), Nothing) 'Method Att_GUID here
            _MethodAttControl.Dock = DockStyle.Top
            pnlPhotoData.Controls.Add(_MethodAttControl)
            _MethodAttControl.BringToFront()


            _MethodAttControl = New TextBoxLinkLabelAttributeControl(_PhotoMethodBindingSource, My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.MethodAttribute.FindByMethodAtt_GUID(New Guid("34F27DC1-84A2-4186-AE32-5735240684EA")).MethodAtt_FieldName, My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.MethodAttribute.FindByMethodAtt_GUID(New Guid("34F27DC1-84A2-4186-AE32-5735240684EA")).MethodAtt_Caption, New Guid("34F27DC1-84A2-4186-AE32-5735240684EA"), My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.MethodAttribute)
            _MethodAttControl.Dock = DockStyle.Top
            pnlPhotoData.Controls.Add(_MethodAttControl)
            _MethodAttControl.Controls.Item("lnklblPhotoID").Text = "Photo 13"
            _MethodAttControl.BringToFront()


            _MethodAttControl = GetAttributeBox(My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.MethodAttribute.FindByMethodAtt_GUID(New Guid("C8F48385-1F49-4334-8E6D-3F4585B3FF11")), My.Application.CurrentPELTALINDataInstance, AttributeType.MethodAttribute, _PhotoMethodBindingSource, My.Application.gbl_RegistrationUnitGUID(), Nothing) 'Method Att_GUID here
            _MethodAttControl.Dock = DockStyle.Top
            pnlPhotoData.Controls.Add(_MethodAttControl)
            _MethodAttControl.BringToFront()

            _MethodAttControl = GetAttributeBox(My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.MethodAttribute.FindByMethodAtt_GUID(New Guid("4951C03A-A9DA-4155-9DCA-7BC2B64A5F03")), My.Application.CurrentPELTALINDataInstance, AttributeType.MethodAttribute, _PhotoMethodBindingSource, My.Application.gbl_RegistrationUnitGUID(), Nothing) 'Method Att_GUID here
            _MethodAttControl.Dock = DockStyle.Top
            pnlPhotoData.Controls.Add(_MethodAttControl)
            _MethodAttControl.BringToFront()


            ' The Photo 14 group has the same three-control pattern as the others: one link-label
            ' control, then two attribute boxes.
            _MethodAttControl = New TextBoxLinkLabelAttributeControl(_PhotoMethodBindingSource, My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.MethodAttribute.FindByMethodAtt_GUID(New Guid("150E6F5D-F6BE-423F-921B-283819526F79")).MethodAtt_FieldName, My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.MethodAttribute.FindByMethodAtt_GUID(New Guid("150E6F5D-F6BE-423F-921B-283819526F79")).MethodAtt_Caption, New Guid("150E6F5D-F6BE-423F-921B-283819526F79"), My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.MethodAttribute)
            _MethodAttControl.Dock = DockStyle.Top
            pnlPhotoData.Controls.Add(_MethodAttControl)
            _MethodAttControl.Controls.Item("lnklblPhotoID").Text = "Photo 14"
            _MethodAttControl.BringToFront()

            _MethodAttControl = GetAttributeBox(My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.MethodAttribute.FindByMethodAtt_GUID(New Guid("7DF31F40-FCD9-4509-9CF4-08C60EEB6A2D")), My.Application.CurrentPELTALINDataInstance, AttributeType.MethodAttribute, _PhotoMethodBindingSource, My.Application.gbl_RegistrationUnitGUID(), Nothing) 'Method Att_GUID here
            _MethodAttControl.Dock = DockStyle.Top
            pnlPhotoData.Controls.Add(_MethodAttControl)
            _MethodAttControl.BringToFront()


            _MethodAttControl = GetAttributeBox(My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.MethodAttribute.FindByMethodAtt_GUID(New Guid("9C6B8E7F-CE12-46E1-A514-69DB86FFA2F5")), My.Application.CurrentPELTALINDataInstance, AttributeType.MethodAttribute, _PhotoMethodBindingSource, My.Application.gbl_RegistrationUnitGUID(), Nothing) 'Method Att_GUID here
            _MethodAttControl.Dock = DockStyle.Top
            pnlPhotoData.Controls.Add(_MethodAttControl)
            _MethodAttControl.BringToFront()


            _MethodAttControl = New TextBoxLinkLabelAttributeControl(_PhotoMethodBindingSource, My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.MethodAttribute.FindByMethodAtt_GUID(New Guid("6E60E90F-6F08-4697-8749-551ED98086D9")).MethodAtt_FieldName, My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.MethodAttribute.FindByMethodAtt_GUID(New Guid("6E60E90F-6F08-4697-8749-551ED98086D9")).MethodAtt_Caption, New Guid("6E60E90F-6F08-4697-8749-551ED98086D9"), My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.MethodAttribute)
            _MethodAttControl.Dock = DockStyle.Top
            pnlPhotoData.Controls.Add(_MethodAttControl)
            _MethodAttControl.Controls.Item("lnklblPhotoID").Text = "Photo 15"
            _MethodAttControl.BringToFront()


            _MethodAttControl = GetAttributeBox(My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.MethodAttribute.FindByMethodAtt_GUID(New Guid("9F412AB1-F24F-4A2A-BF00-16DB9CAD3E97")), My.Application.CurrentPELTALINDataInstance, AttributeType.MethodAttribute, _PhotoMethodBindingSource, My.Application.gbl_RegistrationUnitGUID(), Nothing) 'Method Att_GUID here
            _MethodAttControl.Dock = DockStyle.Top
            pnlPhotoData.Controls.Add(_MethodAttControl)
            _MethodAttControl.BringToFront()

            _MethodAttControl = GetAttributeBox(My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.MethodAttribute.FindByMethodAtt_GUID(New Guid("E0A980B4-8C07-4AEC-A8C4-1559ED7E7E09")), My.Application.CurrentPELTALINDataInstance, AttributeType.MethodAttribute, _PhotoMethodBindingSource, My.Application.gbl_RegistrationUnitGUID(), Nothing) 'Method Att_GUID here
            _MethodAttControl.Dock = DockStyle.Top
            pnlPhotoData.Controls.Add(_MethodAttControl)
            _MethodAttControl.BringToFront()


            _MethodAttControl = New TextBoxLinkLabelAttributeControl(_PhotoMethodBindingSource, My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.MethodAttribute.FindByMethodAtt_GUID(New Guid("370996FA-40BD-47F1-B62D-D06B1847360C")).MethodAtt_FieldName, My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.MethodAttribute.FindByMethodAtt_GUID(New Guid("370996FA-40BD-47F1-B62D-D06B1847360C")).MethodAtt_Caption, New Guid("370996FA-40BD-47F1-B62D-D06B1847360C"), My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.MethodAttribute)
            _MethodAttControl.Dock = DockStyle.Top
            pnlPhotoData.Controls.Add(_MethodAttControl)
            _MethodAttControl.Controls.Item("lnklblPhotoID").Text = "Photo 16"
            _MethodAttControl.BringToFront()


            _MethodAttControl = GetAttributeBox(My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.MethodAttribute.FindByMethodAtt_GUID(New Guid("69A06DF0-D259-4801-B7C0-1FF2B2DCA9F8")), My.Application.CurrentPELTALINDataInstance, AttributeType.MethodAttribute, _PhotoMethodBindingSource, My.Application.gbl_RegistrationUnitGUID(), Nothing) 'Method Att_GUID here
            _MethodAttControl.Dock = DockStyle.Top
            pnlPhotoData.Controls.Add(_MethodAttControl)
            _MethodAttControl.BringToFront()

            _MethodAttControl = GetAttributeBox(My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.MethodAttribute.FindByMethodAtt_GUID(New Guid("96D5099D-1320-4767-AB21-90F2A5C34619")), My.Application.CurrentPELTALINDataInstance, AttributeType.MethodAttribute, _PhotoMethodBindingSource, My.Application.gbl_RegistrationUnitGUID(), Nothing) 'Method Att_GUID here
            _MethodAttControl.Dock = DockStyle.Top
            pnlPhotoData.Controls.Add(_MethodAttControl)
            _MethodAttControl.BringToFront()


            _MethodAttControl = New TextBoxLinkLabelAttributeControl(_PhotoMethodBindingSource, My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.MethodAttribute.FindByMethodAtt_GUID(New Guid("21A9420F-9900-48A1-AFE0-FB47E7ED099B")).MethodAtt_FieldName, My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.MethodAttribute.FindByMethodAtt_GUID(New Guid("21A9420F-9900-48A1-AFE0-FB47E7ED099B")).MethodAtt_Caption, New Guid("21A9420F-9900-48A1-AFE0-FB47E7ED099B"), My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.MethodAttribute)
            _MethodAttControl.Dock = DockStyle.Top
            pnlPhotoData.Controls.Add(_MethodAttControl)
            _MethodAttControl.Controls.Item("lnklblPhotoID").Text = "Photo 17"
            _MethodAttControl.BringToFront()


            _MethodAttControl = GetAttributeBox(My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.MethodAttribute.FindByMethodAtt_GUID(New Guid("440D28A4-069F-4177-9C5E-A63F2E6EC526")), My.Application.CurrentPELTALINDataInstance, AttributeType.MethodAttribute, _PhotoMethodBindingSource, My.Application.gbl_RegistrationUnitGUID(), Nothing) 'Method Att_GUID here
            _MethodAttControl.Dock = DockStyle.Top
            pnlPhotoData.Controls.Add(_MethodAttControl)
            _MethodAttControl.BringToFront()

            _MethodAttControl = GetAttributeBox(My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.MethodAttribute.FindByMethodAtt_GUID(New Guid("3B54ABC5-0BDE-4249-9DE8-0FD07DEFED63")), My.Application.CurrentPELTALINDataInstance, AttributeType.MethodAttribute, _PhotoMethodBindingSource, My.Application.gbl_RegistrationUnitGUID(), Nothing) 'Method Att_GUID here
            _MethodAttControl.Dock = DockStyle.Top
            pnlPhotoData.Controls.Add(_MethodAttControl)
            _MethodAttControl.BringToFront()


            _MethodAttControl = New TextBoxLinkLabelAttributeControl(_PhotoMethodBindingSource, My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.MethodAttribute.FindByMethodAtt_GUID(New Guid("B1B48142-050C-4894-90FD-DAA44209BE2C")).MethodAtt_FieldName, My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.MethodAttribute.FindByMethodAtt_GUID(New Guid("B1B48142-050C-4894-90FD-DAA44209BE2C")).MethodAtt_Caption, New Guid("B1B48142-050C-4894-90FD-DAA44209BE2C"), My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.MethodAttribute)
            _MethodAttControl.Dock = DockStyle.Top
            pnlPhotoData.Controls.Add(_MethodAttControl)
            _MethodAttControl.Controls.Item("lnklblPhotoID").Text = "Photo 18"
            _MethodAttControl.BringToFront()


            _MethodAttControl = GetAttributeBox(My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.MethodAttribute.FindByMethodAtt_GUID(New Guid("8367E07D-CEC4-40AF-9F51-DA8ACA7EB955")), My.Application.CurrentPELTALINDataInstance, AttributeType.MethodAttribute, _PhotoMethodBindingSource, My.Application.gbl_RegistrationUnitGUID(), Nothing) 'Method Att_GUID here
            _MethodAttControl.Dock = DockStyle.Top
            pnlPhotoData.Controls.Add(_MethodAttControl)
            _MethodAttControl.BringToFront()

            _MethodAttControl = GetAttributeBox(My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.MethodAttribute.FindByMethodAtt_GUID(New Guid("D26BC21D-0524-4B24-9C16-865295F55AD4")), My.Application.CurrentPELTALINDataInstance, AttributeType.MethodAttribute, _PhotoMethodBindingSource, My.Application.gbl_RegistrationUnitGUID(), Nothing) 'Method Att_GUID here
            _MethodAttControl.Dock = DockStyle.Top
            pnlPhotoData.Controls.Add(_MethodAttControl)
            _MethodAttControl.BringToFront()


            _MethodAttControl = New TextBoxLinkLabelAttributeControl(_PhotoMethodBindingSource, My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.MethodAttribute.FindByMethodAtt_GUID(New Guid("17D0A4EE-8D2D-4F72-93FF-0FB712A3992D")).MethodAtt_FieldName, My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.MethodAttribute.FindByMethodAtt_GUID(New Guid("17D0A4EE-8D2D-4F72-93FF-0FB712A3992D")).MethodAtt_Caption, New Guid("17D0A4EE-8D2D-4F72-93FF-0FB712A3992D"), My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.MethodAttribute)
            _MethodAttControl.Dock = DockStyle.Top
            pnlPhotoData.Controls.Add(_MethodAttControl)
            _MethodAttControl.Controls.Item("lnklblPhotoID").Text = "Photo 19"
            _MethodAttControl.BringToFront()


            _MethodAttControl = GetAttributeBox(My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.MethodAttribute.FindByMethodAtt_GUID(New Guid("FF53CB3F-04F7-45DC-A0DE-D8860A2FC677")), My.Application.CurrentPELTALINDataInstance, AttributeType.MethodAttribute, _PhotoMethodBindingSource, My.Application.gbl_RegistrationUnitGUID(), Nothing) 'Method Att_GUID here
            _MethodAttControl.Dock = DockStyle.Top
            pnlPhotoData.Controls.Add(_MethodAttControl)
            _MethodAttControl.BringToFront()

            _MethodAttControl = GetAttributeBox(My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.MethodAttribute.FindByMethodAtt_GUID(New Guid("9820975F-9726-43DA-B1D5-51DE2581E231")), My.Application.CurrentPELTALINDataInstance, AttributeType.MethodAttribute, _PhotoMethodBindingSource, My.Application.gbl_RegistrationUnitGUID(), Nothing) 'Method Att_GUID here
            _MethodAttControl.Dock = DockStyle.Top
            pnlPhotoData.Controls.Add(_MethodAttControl)
            _MethodAttControl.BringToFront()


            ' Last photo group. Photo 20's two boxes below are the last controls added, so they
            ' end up at the bottom of the panel.
            _MethodAttControl = New TextBoxLinkLabelAttributeControl(_PhotoMethodBindingSource, My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.MethodAttribute.FindByMethodAtt_GUID(New Guid("18DCA665-673A-4DDE-9B88-C86FEFCC2C1C")).MethodAtt_FieldName, My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.MethodAttribute.FindByMethodAtt_GUID(New Guid("18DCA665-673A-4DDE-9B88-C86FEFCC2C1C")).MethodAtt_Caption, New Guid("18DCA665-673A-4DDE-9B88-C86FEFCC2C1C"), My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.MethodAttribute)
            _MethodAttControl.Dock = DockStyle.Top
            pnlPhotoData.Controls.Add(_MethodAttControl)
            _MethodAttControl.Controls.Item("lnklblPhotoID").Text = "Photo 20"
            _MethodAttControl.BringToFront()


            _MethodAttControl = GetAttributeBox(My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.MethodAttribute.FindByMethodAtt_GUID(New Guid("9129B7C4-3495-4EAF-A505-0E44B2785B1F")), My.Application.CurrentPELTALINDataInstance, AttributeType.MethodAttribute, _PhotoMethodBindingSource, My.Application.gbl_RegistrationUnitGUID(), Nothing) 'Method Att_GUID here
            _MethodAttControl.Dock = DockStyle.Top
            pnlPhotoData.Controls.Add(_MethodAttControl)
            _MethodAttControl.BringToFront()

            _MethodAttControl = GetAttributeBox(My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.MethodAttribute.FindByMethodAtt_GUID(New Guid("48C1B80C-6C85-4E4B-95D3-3ED1F983074C")), My.Application.CurrentPELTALINDataInstance, AttributeType.MethodAttribute, _PhotoMethodBindingSource, My.Application.gbl_RegistrationUnitGUID(), Nothing) 'Method Att_GUID here
            _MethodAttControl.Dock = DockStyle.Top
            pnlPhotoData.Controls.Add(_MethodAttControl)
            _MethodAttControl.BringToFront()


            ' Both adapter tables reach the inherited AddDataTable only after every control is
            ' bound. If anything earlier in Load throws, the Catch skips these calls, and the base
            ' never receives the tables.
            Me.AddDataTable(_PhotoTableAdapter.MethodAttributeDataTable)
            Me.AddDataTable(_PhotoTableAdapter.SampleAttributeDataTable)

            ' Runs once at the end of Load, so a column error already stored on a loaded sample
            ' row shows beside chkVisited immediately.
            ShowErrors()
        Catch ex As Exception
            'Log the Exception
            PELTALIN.ErrorModule.ExceptionHandling.LogExceptionInFormLoad(ex, False)
        End Try
    End Sub

    ''' <summary>
    ''' Handles BindingComplete for both binding sources; Load attaches it. After each push or pull
    ''' of a bound value, it sets the error provider text on that binding's control to the binding's
    ''' ErrorText. A failed conversion therefore marks the offending control, and the next binding
    ''' of that control replaces the mark with the new text.
    ''' </summary>
    Private Sub BindingSource_BindingComplete(ByVal sender As Object, ByVal e As System.Windows.Forms.BindingCompleteEventArgs)

        Try
            Me.ErrorProvider.SetError(e.Binding.Control, e.ErrorText)

        Catch ex As Exception
            'Log the Exception
            PELTALIN.ErrorModule.ExceptionHandling.LogExceptionInHandler(ex, False)

        End Try
    End Sub

    ''' <summary>
    ''' Mirrors the current sample row's Visited column onto chkVisited whenever the sample list
    ''' changes, for example when rows are added, removed or reset. DBNull shows as Indeterminate;
    ''' any other value is assigned to Checked.
    ''' </summary>
    Private Sub _PhotoSampleBindingSource_ListChanged(ByVal sender As Object, ByVal e As System.ComponentModel.ListChangedEventArgs) Handles _PhotoSampleBindingSource.ListChanged

        ' When the list is empty, Current is Nothing, and the checkbox keeps whatever state it
        ' had.
        ' Mono raises ListChanged before the position is set, when Current throws.
        If _PhotoSampleBindingSource.Position >= 0 AndAlso TypeOf _PhotoSampleBindingSource.Current Is DataRowView Then
            If IsDBNull(CType(_PhotoSampleBindingSource.Current, DataRowView).Item("Visited")) Then
                Me.chkVisited.CheckState = CheckState.Indeterminate
            Else
                ' Setting Checked raises chkVisited's CheckStateChanged, which updates the caption
                ' and ends the edit on the sample binding source.
                Me.chkVisited.Checked = CType(_PhotoSampleBindingSource.Current, DataRowView).Item("Visited")

            End If
        End If
    End Sub


    ''' <summary>
    ''' Does the same mirroring as the ListChanged handler, but on CurrentItemChanged, which fires
    ''' when the current row moves or its values change. There is no Position check, only the
    ''' DataRowView test. With an empty list, Current is Nothing, the test fails, and the check box
    ''' is left as it was.
    ''' </summary>
    Private Sub _PhotoSampleBindingSource_CurrentChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles _PhotoSampleBindingSource.CurrentItemChanged
        If TypeOf _PhotoSampleBindingSource.Current Is DataRowView Then
            If IsDBNull(CType(_PhotoSampleBindingSource.Current, DataRowView).Item("Visited")) Then
                Me.chkVisited.CheckState = CheckState.Indeterminate
            Else
                Me.chkVisited.Checked = CType(_PhotoSampleBindingSource.Current, DataRowView).Item("Visited")

            End If
        End If
    End Sub
    ''' <summary>
    ''' Save button handler. It shows a wait cursor and moves focus to the tbrDetail toolbar, so the
    ''' focused editor validates and pushes its value into the bound row. It then calls Save_Changes
    ''' and ignores the return value. The Finally restores the cursor whether the save succeeds,
    ''' fails or throws.
    ''' </summary>
    Private Sub mnbSave_Activate(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnbSave.Activate
        Dim oldCursor As Cursor
        Try

            'Create a grandularity point for setting the cursor
            oldCursor = Cursor.Current
            Cursor.Current = Cursors.WaitCursor

            'Change focus so that any changed date in theh UI is commited to the databound object
            tbrDetail.Focus()

            ' Save_Changes shows its own dialogs for form errors and for the Reader role, so this
            ' handler shows nothing further.
            Save_Changes()

        Catch ex As Exception
            'Log the Exception
            PELTALIN.ErrorModule.ExceptionHandling.LogExceptionInHandler(ex, False)

        Finally
            Cursor.Current = oldCursor
        End Try
    End Sub

    ''' <summary>
    ''' Cancel button handler. It does the same cursor and focus steps as the save handler, then
    ''' calls the inherited Cancel_Changes. OnCancelChanges, attached to the base's CancelChanges
    ''' event in the constructor, is where the begin-collection button is unchecked after a cancel.
    ''' </summary>
    Private Sub mnbCancel_Activate(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnbCancel.Activate
        Dim oldCursor As Cursor
        Try

            'Create a grandularity point for setting the cursor
            oldCursor = Cursor.Current
            Cursor.Current = Cursors.WaitCursor

            'Change focus so that any changed date in theh UI is commited to the databound object
            tbrDetail.Focus()

            Cancel_Changes()

        Catch ex As Exception
            'Log the Exception
            PELTALIN.ErrorModule.ExceptionHandling.LogExceptionInHandler(ex, False)

        Finally
            Cursor.Current = oldCursor
        End Try
    End Sub
    ''' <summary>
    ''' Delete button handler. It does the same cursor and focus steps, then calls Delete_Records.
    ''' That call only marks the first method attribute row deleted, and the change stays pending
    ''' until a save.
    ''' </summary>
    Private Sub mnbDelete_Activate(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnbDelete.Activate
        Dim oldCursor As Cursor

        Try

            'Create a grandularity point for setting the cursor
            oldCursor = Cursor.Current
            Cursor.Current = Cursors.WaitCursor

            'Change focus so that any changed date in theh UI is commited to the databound object
            tbrDetail.Focus()

            Delete_Records()

        Catch ex As Exception
            'Log the Exception
            PELTALIN.ErrorModule.ExceptionHandling.LogExceptionInHandler(ex, False)

        Finally
            Cursor.Current = oldCursor
        End Try
    End Sub
    ''' <summary>
    ''' Walks the control tree depth first. Each child's own children are visited before the child
    ''' itself is checked, and every DataEntryControl found at any depth gets its EndEdit call. A
    ''' control with no children returns at once.
    ''' </summary>
    Private Sub EndEdits(ByVal iControl As Control)
        Dim CurrentControl As Control

        'Recursively call each control in this controls children to EndEdit()
        For Each CurrentControl In iControl.Controls
            EndEdits(CurrentControl)
            ' A DataEntryControl is ended after its own descendants, so inner editors commit their
            ' values before the outer control does.
            If TypeOf CurrentControl Is DataEntryControl Then
                EndDataEntryEdits(CurrentControl)
            End If
        Next
    End Sub

    ''' <summary>
    ''' Commits pending edits in a fixed order: every nested DataEntryControl first, then the sample
    ''' binding source, then the method binding source. This way, values still held in child editors
    ''' reach the tables before the binding sources close their current rows. HasErrors, HasChanges
    ''' and EndMethodEdit all rely on this running first.
    ''' </summary>
    Protected Overrides Sub EndEdit()
        Try
            'Cycle through the child controls setting them to EndEdit()
            EndEdits(Me)

            'End edit on the _PhotoSampleBindingSource bindingsource
            _PhotoSampleBindingSource.EndEdit()


            'End edit on the _PhotoMethodBindingSource bindingsource
            _PhotoMethodBindingSource.EndEdit()



        Catch ex As Exception
            'Log the Exception
            PELTALIN.ErrorModule.ExceptionHandling.LogExceptionInFunction(ex, False)
        End Try
    End Sub


    ''' <summary>
    ''' Ends the edit on one nested data entry control. A failure is logged here, so the walk in
    ''' EndEdits continues with the next control.
    ''' </summary>
    Private Sub EndDataEntryEdits(ByVal DataEntryControl As PELTALIN.ClassLibrary.WinControls.MethodEntryControls.DataEntryControl)

        Try
            'End edit on the table adapters
            DataEntryControl.EndEdit()

        Catch ex As Exception
            'Log the Exception
            PELTALIN.ErrorModule.ExceptionHandling.LogExceptionInFunction(ex, False)
        End Try
    End Sub

    ''' <summary>
    ''' Toolbar handler for begin collection. When the button is checked and the sample table is
    ''' still empty, one blank row is added so the bound sample controls have a row to write into.
    ''' Unchecking does nothing. A later click while a row is present adds nothing more.
    ''' </summary>
    Private Sub btnBeginCollection_Activate(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnBeginCollection.Activate

        Try
            'Use the checked property as the toggle to display the controls for this method that allow data entry
            If btnBeginCollection.Checked Then
                'Add a blank row to the databound table in the event the user wants to enter data
                If _PhotoTableAdapter.SampleAttributeDataTable.Rows.Count = 0 Then
                    ' NewRow builds a row from the table's schema and defaults. Rows.Add puts it
                    ' in the Added state, so the table now reports a change.
                    _PhotoTableAdapter.SampleAttributeDataTable.Rows.Add(_PhotoTableAdapter.SampleAttributeDataTable.NewRow)
                End If
            End If

        Catch ex As Exception
            'Log the Exception
            PELTALIN.ErrorModule.ExceptionHandling.LogExceptionInHandler(ex, False)
        End Try
    End Sub

    ''' <summary>
    ''' Attached to the adapter's BeginCollection event in Load. When the adapter signals that
    ''' collection has begun, the toolbar button is checked to match. If the button is already
    ''' checked, nothing changes, so repeated events have no further effect.
    ''' </summary>
    Private Sub _DataTableTableAdapter_BeginCollection(ByVal sender As Object, ByVal table As System.Data.DataTable)
        Try
            'Check the begin collection toolbar button when the beginCollection event is fired by the table adapter
            If Not btnBeginCollection.Checked Then
                btnBeginCollection.Checked = True
            End If
        Catch ex As Exception
            'Log the Exception
            PELTALIN.ErrorModule.ExceptionHandling.LogExceptionInFunction(ex, False)
        End Try
    End Sub
    ''' <summary>
    ''' Attached to the inherited CancelChanges event in the constructor. After a cancel, if the
    ''' button is checked but the sample table has zero rows, the button is unchecked. The toolbar
    ''' then no longer shows collection as begun for an event with no sample data.
    ''' </summary>
    Private Sub OnCancelChanges(ByVal sender As Object)

        Try
            'Test if the user has cancelled all their changes, and if so, uncheck the start collection toolbar button
            If btnBeginCollection.Checked And _PhotoTableAdapter.SampleAttributeDataTable.Rows.Count = 0 Then
                btnBeginCollection.Checked = False
            End If
        Catch ex As Exception
            'Log the Exception
            PELTALIN.ErrorModule.ExceptionHandling.LogExceptionInFunction(ex, False)
        End Try
    End Sub



    ''' <summary>
    ''' Copies the Visited column's row error onto chkVisited through the error provider. It visits
    ''' every row in the sample binding source and every column of each row, but acts only on
    ''' Visited. With several rows, the last row's error wins. With no rows, whatever mark
    ''' chkVisited already had stays as it was.
    ''' </summary>
    Private Sub ShowErrors()

        'Show the column error for the Visited sample attribute next to its control
        Dim SampleAttTable As System.Data.DataTable
        Dim SampleAttDRV As DataRowView

        Try

            SampleAttTable = _PhotoTableAdapter.SampleAttributeDataTable


            'Look for column errors in each row of the sample binding source
            For Each SampleAttDRV In _PhotoSampleBindingSource

                ' The columns come from the row's own table, so the loop checks whatever columns
                ' the adapter gave the sample table.
                For Each SampleAttDataColumn As DataColumn In SampleAttDRV.Row.Table.Columns

                    Select Case SampleAttDataColumn.ColumnName

                        Case "Visited"
                            ' Each pass replaces the earlier text for chkVisited, so the mark
                            ' reflects the last row checked.
                            Me.ErrorProvider.SetError(Me.chkVisited, SampleAttDRV.Row.GetColumnError(SampleAttDataColumn))

                        Case Else

                    End Select

                Next
            Next

            'Release Resources
            SampleAttTable = Nothing

        Catch ex As Exception
            'Log the Exception
            PELTALIN.ErrorModule.ExceptionHandling.LogExceptionInFunction(ex, False)
        End Try

    End Sub

    ''' <summary>
    ''' Keeps the check box caption in step with its state (Yes, No or Null). It then ends the
    ''' sample binding source edit so the current row's pending edit is committed immediately.
    ''' </summary>
    Private Sub chkVisited_CheckStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkVisited.CheckStateChanged
        Try

            Select Case chkVisited.CheckState
                Case CheckState.Checked
                    chkVisited.Text = "Yes"
                Case CheckState.Unchecked
                    chkVisited.Text = "No"
                Case CheckState.Indeterminate
                    chkVisited.Text = "Null"
            End Select
            ' Runs on every state change, including changes made from code by the binding source
            ' handlers and by the clear button.
            _PhotoSampleBindingSource.EndEdit()

        Catch ex As Exception
            'Log the Exception
            PELTALIN.ErrorModule.ExceptionHandling.LogExceptionInHandler(ex, False)

        End Try
    End Sub

    ''' <summary>
    ''' On first entry into chkVisited with an empty sample list, AddNew creates a sample row so the
    ''' check box has a row to write Visited into. All three conditions must hold. If a row already
    ''' exists, or Load has not yet created the binding source, nothing is added.
    ''' </summary>
    Private Sub chkVisited_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkVisited.Enter
        Try
            'Cause the binding source to addnew, which adds a new row the sample events table in addition to the begincollection if the user is the first one to enter data
            If _PhotoSampleBindingSource IsNot Nothing AndAlso _PhotoSampleBindingSource.Current Is Nothing AndAlso _PhotoSampleBindingSource.Count = 0 Then
                ' AddNew also makes the new row current, which can raise ListChanged and
                ' CurrentItemChanged and so refresh chkVisited from the new row.
                _PhotoSampleBindingSource.AddNew()
            End If
        Catch ex As Exception
            'Log the Exception
            PELTALIN.ErrorModule.ExceptionHandling.LogExceptionInHandler(ex, False)
        End Try
    End Sub

    ''' <summary>
    ''' Writes the check box state into the current row's Visited column as the control loses focus,
    ''' then refreshes the error mark. With no current row, the write is skipped but ShowErrors
    ''' still runs. e.Cancel is never set, so focus always moves on.
    ''' </summary>
    Private Sub chkVisited_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles chkVisited.Validating
        If _PhotoSampleBindingSource.Current IsNot Nothing Then
            ' Unchecked is stored as False, Checked as True and Indeterminate as DBNull.
            CType(_PhotoSampleBindingSource.Current, DataRowView).Item("Visited") = If(Me.chkVisited.CheckState = CheckState.Indeterminate, CObj(DBNull.Value), CObj(Me.chkVisited.Checked))
        End If
        ShowErrors()
    End Sub

    ''' <summary>
    ''' Once validation has passed, ends the sample edit so the value just written is committed to
    ''' the row.
    ''' </summary>
    Private Sub chkVisited_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkVisited.Validated
        _PhotoSampleBindingSource.EndEdit()
    End Sub

    ''' <summary>
    ''' Returns the protocol row loaded in Load, not any data row being edited. The result is
    ''' Nothing if Load has not run or the protocol GUID was not found.
    ''' </summary>
    Public Overrides ReadOnly Property CurrentEditRow() As System.Data.DataRow
        Get
            'Return the ProtocolRow so the EndEditState() function can verify the current status of the data entry
            Try
                Return Me._ProtocolRow
            Catch ex As Exception
                'Log the Exception
                PELTALIN.ErrorModule.ExceptionHandling.LogExceptionInFunction(ex, False)
            End Try

        End Get
    End Property

    ''' <summary>
    ''' Deletes only the first row of the method attribute table, and only if one exists. Sample
    ''' rows and any further method rows are left untouched. The deletion stays pending in the table
    ''' until the next save. The Count test stops Rows(0) from throwing on an empty table.
    ''' </summary>
    Public Overrides Function Delete_Records() As Boolean
        Try
            'Since the user decided to delete this control from their data - first clear out any methods from their data

            'Delete the method row from the method data table
            If (_PhotoTableAdapter.MethodAttributeDataTable.Rows IsNot Nothing) AndAlso (_PhotoTableAdapter.MethodAttributeDataTable.Rows.Count > 0) Then
                _PhotoTableAdapter.MethodAttributeDataTable.Rows(0).Delete()

            End If

        Catch ex As Exception
            'Log the Exception
            PELTALIN.ErrorModule.ExceptionHandling.LogExceptionInFunction(ex, False)
        End Try
    End Function

    ''' <summary>
    ''' Saves both adapter tables. Only users whose access level is below the Reader value may save;
    ''' anyone else gets the Reader dialog and False. HasErrors then runs EndEdit and the error
    ''' checks, and any error produces a warning titled with the protocol name and a False result.
    ''' Otherwise the sample row's Visited is forced to True if needed, and updateDataTables writes
    ''' both tables with one UTC timestamp. On success, a new save point is set and True is
    ''' returned.
    ''' </summary>
    Public Overrides Function Save_Changes() As Boolean
        Try
            'Check the current UserAccessLevel
            If My.Application.gbl_UserAccessLevel < PELTALINUserRole.Reader Then
                'if the form is valid then submit the changes
                If HasErrors() Then
                    ' The dialog title reads _ProtocolRow.Protocol_Name. If the protocol row is
                    ' Nothing, this line throws into the Catch instead of showing the dialog.
                    MessageBox.Show("The form has errors." + System.Environment.NewLine + "Save cannot be committed until all the errors on the form have been resolved.", _ProtocolRow.Protocol_Name + " has Errors", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Return False
                Else
                    'set event date so we can use it for both data tables
                    Dim eventDate As System.DateTime = System.DateTime.UtcNow
                    ' Marks a single sample row as visited on save. Example: one row in the Added
                    ' or Modified state with Visited DBNull or False gets Visited True. A row
                    ' already True, a Deleted row, an empty table, or a table with two or more
                    ' rows is left alone. The Deleted test comes before Visited is read, because
                    ' reading a deleted row's current value throws, and AndAlso stops evaluation
                    ' there.
                    If _PhotoTableAdapter.SampleAttributeDataTable.Rows.Count = 1 AndAlso _PhotoTableAdapter.SampleAttributeDataTable.Rows(0).RowState <> DataRowState.Deleted AndAlso (IsDBNull(_PhotoTableAdapter.SampleAttributeDataTable.Rows(0)("Visited")) OrElse CType(_PhotoTableAdapter.SampleAttributeDataTable.Rows(0)("Visited"), System.Boolean) = False) Then
                        _PhotoTableAdapter.SampleAttributeDataTable.Rows(0)("Visited") = True
                    End If

                    ' Passes False as the first argument and takes auditing from the
                    ' application-wide flag. A False return is treated as a form error and
                    ' reported with the same dialog as above. The save point moves only on a True
                    ' return.
                    If _PhotoTableAdapter.updateDataTables(False, My.Application.gbl_AuditingEnabled, eventDate) Then
                        SetNewSavePoint()
                        Return True
                    Else
                        MessageBox.Show("The form has errors." + System.Environment.NewLine + "Save cannot be committed until all the errors on the form have been resolved.", _ProtocolRow.Protocol_Name + " has Errors", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        Return False
                    End If
                End If

            Else
                ' Reached when gbl_UserAccessLevel is equal to or above the Reader value.
                MessageBox.Show("Users assigned the Reader role cannot save changes to the database.", "User Assigned Reader Role", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Return False
            End If

        Catch ex As Exception
            'Log the Exception
            PELTALIN.ErrorModule.ExceptionHandling.LogExceptionInFunction(ex, False)
        End Try
    End Function
    ''' <summary>
    ''' Public wrapper around the inherited Start. Exceptions are logged and not passed to the
    ''' caller.
    ''' </summary>
    Public Sub StartTape()
        Try
            Me.Start()
        Catch ex As Exception
            'Log the Exception
            PELTALIN.ErrorModule.ExceptionHandling.LogExceptionInFunction(ex, False)

        End Try
    End Sub

    ''' <summary>
    ''' Public wrapper around the inherited Pause, with the same logging.
    ''' </summary>
    Public Sub PauseTape()
        Try
            Me.Pause()
        Catch ex As Exception
            'Log the Exception
            PELTALIN.ErrorModule.ExceptionHandling.LogExceptionInFunction(ex, False)

        End Try
    End Sub

    ''' <summary>
    ''' Public entry point to the protected EndEdit override, so callers outside the class can
    ''' commit pending control edits. EndEdit already catches its own errors, so this Try only
    ''' catches errors from the call itself.
    ''' </summary>
    Public Sub EndMethodEdit()
        Try
            Me.EndEdit()
        Catch ex As Exception
            'Log the Exception
            PELTALIN.ErrorModule.ExceptionHandling.LogExceptionInFunction(ex, False)
        End Try
    End Sub

    ''' <summary>
    ''' Reports whether either adapter table holds row errors. It first commits pending edits with
    ''' EndEdit and lets the adapter run its own ShowErrors, so errors set by those steps are
    ''' counted. Or evaluates both HasErrors properties, and the result is True if either table has
    ''' errors.
    ''' </summary>
    Public Function HasErrors() As Boolean
        Try

            'Cause the current data entry control to call it's end edit
            EndEdit()

            'Check all cells in all grids for errors
            _PhotoTableAdapter.ShowErrors()

            'Next, verify that the datasets have not been appended with errors using the following syntax, parentDataSet.HasErrrors()
            If _PhotoTableAdapter.SampleAttributeDataTable.HasErrors Or
                _PhotoTableAdapter.MethodAttributeDataTable.HasErrors Then
                Return True
            Else
                Return False
            End If
        Catch ex As Exception
            'Log the Exception
            PELTALIN.ErrorModule.ExceptionHandling.LogExceptionInFunction(ex, False)
        End Try
    End Function
    ''' <summary>
    ''' Commits pending UI edits first, so values still inside editors are counted, then returns the
    ''' inherited HasChanges result as it is.
    ''' </summary>
    Public Overrides Function HasChanges() As Boolean
        Try

            'End edit on the UI so any changes are fully commited to the DataSet
            EndEdit()

            'Test if this form has unsaved changes using the HasChanges() function
            If MyBase.HasChanges() Then
                Return True
            Else
                Return False
            End If

        Catch ex As Exception
            'Log the Exception
            PELTALIN.ErrorModule.ExceptionHandling.LogExceptionInFunction(ex, False)
        End Try
    End Function

    ''' <summary>
    ''' Public wrapper that discards edits through the inherited Cancel_Changes_Without_Dialog,
    ''' without asking the user.
    ''' </summary>
    Public Sub UndoEdits()
        Try
            Cancel_Changes_Without_Dialog()
        Catch ex As Exception
            'Log the Exception
            PELTALIN.ErrorModule.ExceptionHandling.LogExceptionInFunction(ex, False)
        End Try
    End Sub

    ''' <summary>
    ''' Deletes every row of a table, walking from the last index down to zero. Going backwards
    ''' keeps the indexes valid when Delete removes a row outright, as it does for a row that was
    ''' only added. Example: with three rows, i goes from 3 to 2, 1, 0, and removing row 2 never
    ''' shifts rows 1 or 0. An empty table skips the loop.
    ''' </summary>
    Private Sub ClearTable(ByVal table As DataTable)

        Try
            'start at the last row in the table and delete the row
            Dim i As Integer = table.Rows.Count
            Do While i > 0
                i -= 1
                table.Rows(i).Delete()
            Loop
        Catch ex As Exception
            'Log the Exception
            PELTALIN.ErrorModule.ExceptionHandling.LogExceptionInHandler(ex, False)
        End Try
    End Sub

    ''' <summary>
    ''' Clears all method and sample attribute data for this protocol on this sample event, after a
    ''' Yes/No confirmation. Users at or above the Reader value only get the warning. On Yes, both
    ''' tables are cleared, Save_Changes writes the deletions, the begin-collection button is
    ''' unchecked and chkVisited is set to Unchecked.
    ''' </summary>
    Private Sub btnClearMethod_Activate(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClearMethod.Activate
        'Check the current UserAccessLevel
        If My.Application.gbl_UserAccessLevel >= PELTALINUserRole.Reader Then
            MessageBox.Show("Users assigned the Reader role cannot save changes to the database.", "User Assigned Reader Role", MessageBoxButtons.OK, MessageBoxIcon.Warning)

        Else
            Try
                Dim oldCursor As Windows.Forms.Cursor = Windows.Forms.Cursor.Current
                Windows.Forms.Cursor.Current = Cursors.WaitCursor

                'Change focus so that any changed date in the UI is commited to the databound object
                tbrDetail.Focus()

                ' DefaultButton2 makes No the default button, so pressing Enter on the dialog
                ' leaves the data untouched.
                If MsgBox("Are you sure you want to delete all method and sample attributes associated with this protocol on this sample event? Click Yes to permanently delete the method and sample attributes or No to make no change.", MsgBoxStyle.YesNo Or MsgBoxStyle.DefaultButton2, "Delete All Data?") = MsgBoxResult.Yes Then
                    'delete all the rows in the method and sample data tables
                    Me.ClearTable(_PhotoTableAdapter.MethodAttributeDataTable)
                    ' Sample rows are cleared after method rows. Once the sample table is cleared,
                    ' the Visited rule in Save_Changes cannot fire: a loaded row is now Deleted,
                    ' and an added row has been removed, leaving zero rows.
                    Me.ClearTable(_PhotoTableAdapter.SampleAttributeDataTable)


                    ' The steps that follow run whatever Save_Changes returns, but the save point
                    ' is moved only when the update succeeded.
                    Dim saved As Boolean = Me.Save_Changes()
                    ' Runs whether or not the save succeeded, so after a Yes the button always
                    ' shows collection as not begun.
                    btnBeginCollection.Checked = False
                    'sets each row to unchecked because there is no nothing option
                    Me.chkVisited.CheckState = CheckState.Unchecked
                    If saved Then Me.SetNewSavePoint()

                End If


            Catch ex As Exception
                'Log the Exception
                PELTALIN.ErrorModule.ExceptionHandling.LogExceptionInHandler(ex, False)
            End Try
        End If
    End Sub

    Private Sub pnlPDData_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs)
    End Sub

    Private Sub gbxComments_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub



End Class
End Namespace
