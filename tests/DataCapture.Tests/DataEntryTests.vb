Imports PELTALIN.ClassLibrary.WinControls.MethodEntryControls
Imports PELTALIN.DataAccessModule.PELTALINDataAccess
Imports PELTALIN.DataAccessModule.ProtocolManagerDataAccess
Imports PELTALIN.DataCapture.WinControls.BaseControls
Imports Xunit
Imports App = PELTALIN.DataCapture.My.MyApplication

''' <summary>
''' The Data Entry area on a small local project: a visit whose protocol holds one method is
''' opened as the area opens it, rows are entered in the method's grid and saved, and opened again.
''' </summary>
Public Class DataEntryTests

    ''' <summary>
    ''' A production protocol with one multi-record method (Index, Height, Comment; Visited per
    ''' sample), saved to the project file as a protocol import saves it, and given to the visit.
    ''' </summary>
    Private Shared Sub AddProtocol(ByVal visit As PELTALINDataSet.SampleEventRow)
        ' All protocol rows below go into the in-memory protocol dataset of the current project's
        ' data instance; none of them reaches the project file until UpdateEntireDataset further
        ' down.
        Dim pm As PMDataSet = App.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet
        ' Turning constraint checks off lets the rows go in whatever keys they point to;
        ' Method_Shape_GUID and each data-level GUID are fresh values with no matching row added
        ' here.
        pm.EnforceConstraints = False
        ' One unit row, shared by every attribute below through its LU_Unit_GUID.
        Dim unit = pm.LU_Unit.AddLU_UnitRow(Guid.NewGuid(), "None", "", "", "", "", "")
        Dim protocol = pm.Protocol.NewProtocolRow()
        protocol.Protocol_GUID = Guid.NewGuid() : protocol.Protocol_Name = "Test Protocol" : protocol.Protocol_Production = True : protocol.Protocol_Retired = False
        pm.Protocol.AddProtocolRow(protocol)
        Dim method = pm.Method.NewMethodRow()
        ' Method_ID 1 is repeated in the link row and in each attribute's Method_ID field, next to
        ' the method GUID.
        method.Method_GUID = Guid.NewGuid() : method.Method_Shape_GUID = Guid.NewGuid() : method.Method_Name = "Test Method" : method.Method_ID = 1
        ' SingleRecord False makes this a method with many records per visit; the tests expect
        ' such a method to open as a grid of rows.
        method.Method_SingleRecord = False : method.Method_Production = True : method.Method_Retired = False
        pm.Method.AddMethodRow(method)
        ' This many-to-many row is what puts the method in the protocol.
        Dim link = pm.MM_Protocol_Method.NewMM_Protocol_MethodRow()
        link.MM_Protocol_GUID = protocol.Protocol_GUID : link.MM_Method_GUID = method.Method_GUID : link.MM_Method_ID = 1
        pm.MM_Protocol_Method.AddMM_Protocol_MethodRow(link)
        ' Each entry is a field name and a data-type GUID joined by a bar; the loop splits each
        ' one at the bar and uses the entry's position in the array as the field's order.
        Dim fields = {"Index|6d218207-f099-4061-b051-6e30108f0e70", "Height|8afa371f-6e79-44e2-aa53-a07d8c4e4bc9", "Comment|575c7c4c-a734-4fb7-bc5b-84344741b9f2", "Visited|429a3dd5-ffc9-48a9-9598-0a6abbc37e1c"}
        ' Index 3, Visited, becomes a sample attribute, and indexes 0 to 2 become method
        ' attributes, so Height at index 1 gets MethodAtt_Order 1 and MethodAtt_ID 2.
        For order As Integer = 0 To fields.Length - 1
            Dim name As String = fields(order).Split("|"c)(0), dataType As New Guid(fields(order).Split("|"c)(1))
            ' A data type already present under that GUID is reused rather than added again, since
            ' a second row with the same key would be a duplicate.
            If pm.LU_DataType.FindByLU_DataType_GUID(dataType) Is Nothing Then pm.LU_DataType.AddLU_DataTypeRow(dataType, name, "", False, False, False, False, False)
            If name = "Visited" Then
                Dim sampleField = pm.SampleAttribute.NewSampleAttributeRow()
                sampleField.SampleAtt_GUID = Guid.NewGuid() : sampleField.SampleAtt_Method_GUID = method.Method_GUID : sampleField.SampleAtt_Method_ID = 1
                ' The sample attribute is numbered on its own, so it takes order 0 and ID 1
                ' however far down the array Visited sits.
                sampleField.SampleAtt_FieldName = name : sampleField.SampleAtt_Caption = name : sampleField.SampleAtt_Order = 0 : sampleField.SampleAtt_ID = 1
                sampleField.SampleAtt_DataType_GUID = dataType : sampleField.SampleAtt_Unit_GUID = unit.LU_Unit_GUID : sampleField.SampleAtt_Visible = True : sampleField.SampleAtt_AllowNull = True
                sampleField.SampleAtt_ReadOnly = False : sampleField.SampleAtt_LimitToList = False : sampleField.SampleAtt_DataLevel_GUID = Guid.NewGuid()
                pm.SampleAttribute.AddSampleAttributeRow(sampleField)
            Else
                Dim field = pm.MethodAttribute.NewMethodAttributeRow()
                field.MethodAtt_GUID = Guid.NewGuid() : field.MethodAtt_Method_GUID = method.Method_GUID : field.MethodAtt_Method_ID = 1
                ' MethodAtt_Order is the array position and MethodAtt_ID is one more, so the three
                ' method fields get IDs 1, 2 and 3.
                field.MethodAtt_FieldName = name : field.MethodAtt_Caption = name : field.MethodAtt_Order = order : field.MethodAtt_ID = order + 1
                field.MethodAtt_DataType_GUID = dataType : field.MethodAtt_Unit_GUID = unit.LU_Unit_GUID : field.MethodAtt_Visible = True : field.MethodAtt_AllowNull = True
                field.MethodAtt_Rolldown = False : field.MethodAtt_LimitToList = False : field.MethodAtt_DataLevel_GUID = Guid.NewGuid()
                pm.MethodAttribute.AddMethodAttributeRow(field)
            End If
        Next
        ' The protocol dataset is written to the project file first, and the structure step after
        ' it must return 0; only then is the visit given the protocol.
        App.CurrentPELTALINDataInstance.ProtocolDataInstance.UpdateEntireDataset()
        Assert.Equal(0, App.CurrentPELTALINDataInstance.InitializeDatabaseProtocolStructure())
        ' The link between visit and protocol is a row of the project dataset, not of the protocol
        ' dataset, so UpdateDatabase saves it rather than UpdateEntireDataset.
        App.CurrentPELTALINDataInstance.DataSet.MM_SampleEvent_Protocol.AddMM_SampleEvent_ProtocolRow(visit, protocol.Protocol_GUID)
        Assert.True(App.CurrentPELTALINDataInstance.UpdateDatabase())
    End Sub

    ''' <summary>
    ''' The visit opened in the Data Entry pane as a click on its tree node opens it, on a shown form;
    ''' a message the job shows is closed as the user's OK closes it.
    ''' </summary>
    Private Shared Function OpenVisit(ByVal visit As PELTALINDataSet.SampleEventRow) As DataEntry_SingleMethodEntryControl
        ' Each call makes a fresh detail pane on a fresh form; the form's "host" tag keeps
        ' AnsweringMessages from closing it.
        Dim detail As New DataCaptureDetail With {.Dock = DockStyle.Fill}
        Dim host As New Form With {.Tag = "host"}
        host.Controls.Add(detail)
        host.Show()
        ' EditElement must report True for the visit.
        Assert.True(detail.EditElement(visit))
        ' DoEvents lets the messages queued by showing the form and opening the visit run before
        ' the control tree is searched.
        Application.DoEvents()
        ' Single fails the test unless exactly one single-method entry control is found anywhere
        ' under the pane.
        Return Descendants(detail).OfType(Of DataEntry_SingleMethodEntryControl)().Single()
    End Function

    ''' <summary>
    ''' Walks the control tree depth first, each child followed by all of its own descendants, so
    ''' the result is every control below the parent but not the parent itself. The sequence is
    ''' lazy: controls are read when it is enumerated, not when it is made.
    ''' </summary>
    Friend Shared Function Descendants(ByVal parent As Control) As IEnumerable(Of Control)
        Return parent.Controls.Cast(Of Control)().SelectMany(Function(child) {child}.Concat(Descendants(child)))
    End Function

    Private Shared Function GridRows(ByVal entry As DataEntry_SingleMethodEntryControl) As BindingSource
        ' The entry must hold exactly one grid, and that grid must be bound through a
        ' BindingSource; any other kind of data source fails the cast.
        Return CType(Descendants(entry).OfType(Of DataGridView)().Single().DataSource, BindingSource)
    End Function

    ''' <summary>Runs the job, closing each message it shows as the user's OK does.</summary>
    Private Shared Sub AnsweringMessages(ByVal job As Action)
        ' A Forms timer ticks only while the UI thread pumps messages, so its ticks arrive while
        ' the job waits in a modal dialog or in Application.DoEvents; ending the Using disposes
        ' the timer, which stops them.
        Using user As New Timer With {.Interval = 200}
            AddHandler user.Tick, Sub()
                                      ' Every 200 ms the form opened last is taken as the one in
                                      ' front and closed unless it is tagged "host", so test
                                      ' windows carry that tag to stay open.
                                      Dim top As Form = Application.OpenForms(Application.OpenForms.Count - 1)
                                      If Not "host".Equals(top.Tag) Then top.Close()
                                  End Sub
            user.Start()
            ' The job runs on this thread; the timer only closes the forms it leaves open.
            job()
        End Using
    End Sub

    <Fact>
    Public Sub RowsEnteredInAMethodOfTheVisitsProtocol_AreSavedAndComeBackWhenTheVisitIsOpenedAgain()
        ' The whole enter, save and reopen sequence runs with messages answered, so no message box
        ' can block it.
        AnsweringMessages(AddressOf EnterSaveAndReopen)
    End Sub

    <Fact>
    Public Sub DataEntryArea_ShowsAProjectUnitAddedInAnotherAreaWhenItIsChosen()
        AnsweringMessages(
            Sub()
                Dim visit As PELTALINDataSet.SampleEventRow = Nothing
                ' NewProject fills visit through its ByRef argument, and the project dataset is
                ' reached through the visit's table.
                Dim data As PELTALINDataSet = AnalysisTests.NewProject(visit).Table.DataSet
                ' Tagged "host" so the message timer leaves the main window open.
                Using mainWindow As New PELTALIN.DataCapture.WinForms.DataCaptureBase With {.Tag = "host"}
                    mainWindow.Show()
                    ' The data capture tab is chosen before the unit is added, so the area already
                    ' exists when the unit appears elsewhere.
                    mainWindow.mainNavigationbar.SelectedTab = mainWindow.nvpDataCapture
                    mainWindow.mainNavigationbar.SelectedIndex = 0
                    ' The new unit goes only into the in-memory dataset, under the first
                    ' registration unit; nothing is saved.
                    Dim projectUnit = data.ProjectUnit.NewProjectUnitRow()
                    projectUnit.ProjectUnit_GUID = Guid.NewGuid() : projectUnit.ProjectUnit_RegistrationUnitGUID = data.RegistrationUnit(0).RegistrationUnit_GUID : projectUnit.ProjectUnit_Name = "Burn 8"
                    data.ProjectUnit.AddProjectUnitRow(projectUnit)
                    ' Choosing the tab again is the step after which the tree is expected to list
                    ' the new unit.
                    mainWindow.mainNavigationbar.SelectedTab = mainWindow.nvpDataCapture
                    ' Node texts are compared as a sequence, so the tree must hold exactly these
                    ' two top nodes, Burn 7 first.
                    Assert.Equal({"Burn 7", "Burn 8"}, mainWindow.uctDataCaptureMaster.ProjectNavigationTree.Nodes.Cast(Of TreeNode)().Select(Function(node) node.Text))
                    mainWindow.Close()
                End Using
            End Sub)
    End Sub

    Private Shared Sub EnterSaveAndReopen()
        Dim visit As PELTALINDataSet.SampleEventRow = Nothing
        ' NewProject sets visit through its ByRef argument; its return value is not needed here.
        AnalysisTests.NewProject(visit)
        ' The level the start-up gives the user of a local project file.
        App.gbl_UserAccessLevel = PELTALIN.Utilities.UserAccessLevel.Administrator
        AddProtocol(visit)
        Dim entry = OpenVisit(visit)
        ' The entry control sits on a tab page titled with its method's name.
        Assert.Equal("Test Method", CType(entry.Parent, TabPage).Text)
        ' A visit just opened must not count as changed.
        Assert.False(entry.HasChanges())

        Dim table = CType(GridRows(entry).DataSource, DataTable)
        ' Each pair is a Height and a Comment; Index is left empty. The rows go straight into the
        ' table the grid is bound to.
        For Each values In {New Object() {12.5, "first"}, New Object() {3.25, "second"}}
            Dim row As DataRow = table.NewRow()
            row("Height") = values(0) : row("Comment") = values(1)
            table.Rows.Add(row)
        Next
        ' Three parents up from the entry (tab page, tab control, then builder) is the builder
        ' whose change check and save are used here.
        Dim builder = CType(entry.Parent.Parent.Parent, PELTALIN.ClassLibrary.WinControls.AbstractBuilderControl)
        Assert.True(builder.HasChanges())
        Assert.True(builder.Save_Changes())
        ' Closing the form ends this view of the visit before the data is read again.
        entry.FindForm().Close()

        ' Opened again from a new instance of the project file.
        App.CurrentPELTALINDataInstance = DataInstanceFactory.GetFactory(DatabaseInstanceType.SQLCE).CreateNew(New SqlCEDatabaseInfoObject(App.CurrentPELTALINDataInstance.DatabaseName), App.CurrentPELTALINDataInstance.DataSet.RegistrationUnit(0), True)
        ' The visit is looked up again by GUID, since the old row belongs to the replaced dataset.
        Dim again = OpenVisit(App.CurrentPELTALINDataInstance.DataSet.SampleEvent.FindBySampleEvent_GUID(visit.SampleEvent_GUID))
        ' Each row becomes Comment=Height, e.g. "first=12.5"; the number's text follows the
        ' current culture's decimal separator.
        Dim saved = GridRows(again).List.Cast(Of DataRowView)().Select(Function(r) r("Comment").ToString() & "=" & r("Height").ToString())
        ' No empty row from the grid's row for new records is stored with them.
        Assert.Equal({"first=12.5", "second=3.25"}, saved)
        again.FindForm().Close()
    End Sub

    ''' <summary>
    ''' Data\sample.pmd (the protocols the dedicated tabs are made for) imported as Project
    ''' Management, Utilities, Import Protocols imports it: the file named in its dialog, Yes to its
    ''' question. The visit is given the named protocols.
    ''' </summary>
    Friend Shared Sub ImportSampleProtocols(ByVal visit As PELTALINDataSet.SampleEventRow, ByVal ParamArray protocols As String())
        ' The sample file is looked for in a Data folder next to the test assembly.
        Dim file As String = IO.Path.Combine(IO.Path.GetDirectoryName(GetType(DataEntryTests).Assembly.Location), "Data", "sample.pmd")
        Using host As New Form
            ' The Project Management pane is shown on the host form; AsUser answers each form the
            ' menu command opens with the function below.
            Dim master = ProjectManagementTests.ShowPane(host)
            ProjectManagementTests.AsUser(host,
                Function(f)
                    Dim all = Descendants(f).ToList()
                    ' The file dialog is told apart by its editable combo box: the path is typed
                    ' there and Open clicked, while any other form gets Yes.
                    Dim name = all.OfType(Of ComboBox)().FirstOrDefault(Function(c) c.DropDownStyle = ComboBoxStyle.DropDown)
                    If name IsNot Nothing Then name.Text = file
                    Dim button = all.OfType(Of Button)().FirstOrDefault(Function(b) b.Text.Replace("&", "") = If(name Is Nothing, "Yes", "Open"))
                    If button IsNot Nothing Then button.PerformClick()
                    ' Returning False leaves a form with neither button for AsUser to handle.
                    Return button IsNot Nothing
                End Function,
                Sub() ProjectManagementTests.ClickMenu(master, "Utilities", "Import Protocols"))
        End Using
        Dim data As PELTALINDataSet = App.CurrentPELTALINDataInstance.DataSet
        ' Protocols are matched by name, so a name missing from the imported file links nothing
        ' and raises no error.
        For Each protocol In App.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.Protocol.Where(Function(p) protocols.Contains(p.Protocol_Name))
            data.MM_SampleEvent_Protocol.AddMM_SampleEvent_ProtocolRow(visit, protocol.Protocol_GUID)
        Next
        ' The links are saved so that a later reopen sees them.
        Assert.True(App.CurrentPELTALINDataInstance.UpdateDatabase())
    End Sub

    ''' <summary>The visit opened in the Data Entry pane, with the tab of the given entry control chosen.</summary>
    Friend Shared Function OpenTab(Of T As Control)(ByVal visit As PELTALINDataSet.SampleEventRow) As T
        Dim detail As New DataCaptureDetail With {.Dock = DockStyle.Fill}
        Dim host As New Form With {.Tag = "host"}
        host.Controls.Add(detail)
        host.Show()
        ' The visit is found by GUID in whichever dataset is current, so this works after
        ' ReopenProject has replaced the data instance.
        Assert.True(detail.EditElement(App.CurrentPELTALINDataInstance.DataSet.SampleEvent.FindBySampleEvent_GUID(visit.SampleEvent_GUID)))
        Return ChooseTab(Of T)(host)
    End Function

    Private Shared Function ChooseTab(Of T As Control)(ByVal host As Form) As T
        ' Exactly one control of type T must be on the form; its parent is a tab page, and that
        ' page's parent is the tab control.
        Dim entry = Descendants(host).OfType(Of T)().Single()
        CType(entry.Parent.Parent, TabControl).SelectedTab = CType(entry.Parent, TabPage)
        ' DoEvents lets the tab change and anything it sets off run before the control is used.
        Application.DoEvents()
        Return entry
    End Function

    ''' <summary>The project file read again, as the next start of the program reads it.</summary>
    Friend Shared Sub ReopenProject()
        ' Unlike the rebuild in EnterSaveAndReopen, this one takes the database info and the
        ' registration unit from the program's globals.
        App.CurrentPELTALINDataInstance = DataInstanceFactory.GetFactory(DatabaseInstanceType.SQLCE).CreateNew(App.gbl_SqlDatabaseInfoObject, App.gbl_RegistrationUnitRow, True)
    End Sub

    ''' <summary>Saves the tab with its SAVE button, closes the visit and opens it again from the project file.</summary>
    Private Shared Function SavedAndReopened(Of T As PELTALIN.ClassLibrary.WinControls.AbstractBuilderControl)(ByVal entry As T, ByVal visit As PELTALINDataSet.SampleEventRow) As T
        ' HasChanges False after the click shows the save left nothing pending.
        ProjectManagementTests.ClickMenu(entry, "SAVE")
        Assert.False(entry.HasChanges())
        entry.FindForm().Close()
        ReopenProject()
        ' The control returned is a new instance on a new form, read from the reopened project.
        Return OpenTab(Of T)(visit)
    End Function

    ''' <summary>The box of the attribute with the given field name.</summary>
    Private Shared Function Box(ByVal entry As Control, ByVal field As String) As Control
        ' The attribute control is chosen by SetFieldName, which must match exactly one; its
        ' BoundControl is the editor the user types in.
        Return Descendants(entry).OfType(Of PELTALIN.ClassLibrary.WinControls.MethodEntryControls.AttributeControls.AbstractAttributeControl)().Single(Function(b) b.SetFieldName = field).BoundControl
    End Function

    ''' <summary>Enters the box (which starts the record) and types the text into it.</summary>
    Private Shared Sub TypeInto(ByVal entry As Control, ByVal field As String, ByVal text As String)
        ' Focus comes first and DoEvents lets its handling run before any text arrives; the box is
        ' looked up afresh for each step.
        Box(entry, field).Focus()
        Application.DoEvents()
        ProjectManagementTests.Type(Box(entry, field), text)
    End Sub

    Private Shared Function GridTable(ByVal panel As Control) As DataTable
        ' The grid's BindingSource must wrap a DataTable; the table itself is returned so that
        ' tests can add rows to it.
        Return CType(CType(Descendants(panel).OfType(Of DataGridView)().Single().DataSource, BindingSource).DataSource, DataTable)
    End Function

    ''' <summary>The rows of the grid in the panel, each as its fields' values joined by "=".</summary>
    Private Shared Function ShownRows(ByVal panel As Control, ByVal ParamArray fields As String()) As IEnumerable(Of String)
        ' Rows are read through the table's default view, so deleted rows are left out and the
        ' view's sort and filter apply. For Num and Note, a row holding 1 and pine gives "1=pine",
        ' and a null value gives an empty part.
        Return GridTable(panel).DefaultView.Cast(Of DataRowView)().Select(Function(r) String.Join("=", fields.Select(Function(f) r(f).ToString())))
    End Function

    <Fact>
    Public Sub TreeDataTab_OfALocalProject_SavesTwoTreesThatShowWhenTheVisitIsOpenedAgain()
        ' NewProject with a unit and a visit must give exactly one visit, which Single checks.
        Dim visit = ProjectManagementTests.NewProject(withUnit:=True, withVisit:=True).SampleEvent.Single()
        ImportSampleProtocols(visit, "Tree Data")
        AnsweringMessages(
            Sub()
                Dim trees = OpenTab(Of PELTALIN.DataCapture.WinControls.DataEntry.DataEntry_TreeDataProtocolMethodEntryControl)(visit)
                Dim table = GridTable(trees.pnlIndividuals)
                ' Two trees are added straight into the Individuals grid's table, each with a Num
                ' and a Note.
                For Each values In {New Object() {1, "pine"}, New Object() {2, "fir"}}
                    Dim row As DataRow = table.NewRow()
                    row("Num") = values(0) : row("Note") = values(1)
                    table.Rows.Add(row)
                Next
                Dim again = SavedAndReopened(trees, visit)
                ' The sequence is compared in order, so the trees must come back in the order they
                ' were entered.
                Assert.Equal({"1=pine", "2=fir"}, ShownRows(again.pnlIndividuals, "Num", "Note"))
                again.FindForm().Close()
            End Sub)
    End Sub

    <Fact>
    Public Sub PlotDescription_ValuesSaved_ShowWhenTheVisitIsOpenedAgain_AndItClosesWithoutErrors()
        Dim visit = ProjectManagementTests.NewProject(withUnit:=True, withVisit:=True).SampleEvent.Single()
        ' The visit also holds Fixed Area Logs, whose tab is never shown.
        ImportSampleProtocols(visit, "Plot Description", "Fixed Area Logs")
        AnsweringMessages(
            Sub()
                Dim plot = OpenTab(Of PELTALIN.DataCapture.WinControls.DataEntry.DataEntry_PlotDescriptionProtocolEntryControl)(visit)
                ' A field of the visit (sample attribute) and one of the plot's description (method attribute).
                TypeInto(plot, "F_76EC7B1F", "North slope")
                ' Both values are typed before one save, so a single SAVE must store both the
                ' sample-level value and the method-level value.
                TypeInto(plot, "F_BFD0AC86", "Granite")
                Dim again = SavedAndReopened(plot, visit)
                Assert.Equal("North slope", Box(again, "F_76EC7B1F").Text)
                Assert.Equal("Granite", Box(again, "F_BFD0AC86").Text)
                ' Visited was never ticked, yet after the save the box is expected to be checked
                ' and to read Yes.
                Assert.True(again.chkVisited.Checked)
                Assert.Equal("Yes", again.chkVisited.Text)
                ' The error log is read before closing, so that only what the close adds to it is
                ' checked.
                Dim logged As String = SpeciesTests.LoggedErrors()
                again.FindForm().Close()
                ' Cutting at the earlier length keeps only the new part of the log.
                Assert.DoesNotContain("An error has occurred", SpeciesTests.LoggedErrors().Substring(logged.Length))
            End Sub)
    End Sub

    <Fact>
    Public Sub PhotosAndFixedAreaLogs_SavedRows_ShowWhenTheVisitIsOpened()
        Dim visit = ProjectManagementTests.NewProject(withUnit:=True, withVisit:=True).SampleEvent.Single()
        ImportSampleProtocols(visit, "Photos", "Fixed Area Logs")
        ' A CWD fuel constant set, a photo and two logs that use the set, saved as the fuel constants
        ' builder and the two tabs save them.
        App.CurrentPELTALINDataInstance.DataSet.FuelConstants_CWD.AddFuelConstants_CWDRow("Default", 0.4, 0.4, 0.4, 0.4, 0.3)
        ' The fuel constant set must be in the database before the log rows that name it are
        ' saved.
        Assert.True(App.CurrentPELTALINDataInstance.UpdateFuelConstantsCWD())
        Dim pm = App.CurrentPELTALINDataInstance.ProtocolDataInstance
        ' Each triple is a method name, a column and the value stored there: one photo with a
        ' caption field and two log rows with a note.
        For Each values In {New Object() {"Photos", "F_9FCA90A2", "Looking north"}, New Object() {"Fixed Area Logs", "Note", "charred"}, New Object() {"Fixed Area Logs", "Note", "sound"}}
            Dim method = pm.DataSet.Method.Single(Function(m) m.Method_Name = CStr(values(0)))
            ' The factory gives a table adapter for this method and visit; rows are added to its
            ' method-attribute table and stored with updateDataTables.
            Dim adapter = App.CurrentPELTALINDataInstance.DataTableFactory.GetDataTableTableAdapter(pm, method, visit, App.CurrentPELTALINDataInstance)
            Dim row As DataRow = adapter.MethodAttributeDataTable.NewRow()
            row(CStr(values(1))) = values(2)
            ' Only a table with the CWDFuConSt column gets the "Default" set, which leaves the
            ' photo row without one.
            If adapter.MethodAttributeDataTable.Columns.Contains("CWDFuConSt") Then row("CWDFuConSt") = "Default"
            adapter.MethodAttributeDataTable.Rows.Add(row)
            Assert.True(adapter.updateDataTables())
        Next
        AnsweringMessages(
            Sub()
                Dim photos = OpenTab(Of PELTALIN.DataCapture.WinControls.DataEntry.DataEntry_PhotoProtocolEntryControl)(visit)
                Assert.Equal("Looking north", Box(photos, "F_9FCA90A2").Text)
                ' Both tabs are on the form the Photos tab opened, so the logs tab is chosen there
                ' without opening the visit again.
                Dim logs = ChooseTab(Of PELTALIN.DataCapture.WinControls.DataEntry.DataEntry_FALogsProtocolEntryControl)(photos.FindForm())
                ' Each log shows as set=note, e.g. "Default=charred".
                Assert.Equal({"Default=charred", "Default=sound"}, ShownRows(logs.pnlSurfaceFuelsVegMethAttr, "CWDFuConSt", "Note"))
                photos.FindForm().Close()
            End Sub)
    End Sub

    <Fact>
    Public Sub CopyFromPreviousVisit_GivesTheNewVisitTheProtocolItsSampleRowAndTrees()
        Dim data = ProjectManagementTests.NewProject(withUnit:=True, withVisit:=True)
        Dim previous = data.SampleEvent.Single()
        ImportSampleProtocols(previous, "Tree Data")
        ' Two trees of the previous visit, saved as its Tree Data tab saves them.
        Dim pm = App.CurrentPELTALINDataInstance.ProtocolDataInstance
        ' The trees go in the method named "Tree Data - Individual", which comes with the imported
        ' Tree Data protocol.
        Dim individuals = pm.DataSet.Method.Single(Function(m) m.Method_Name = "Tree Data - Individual")
        Dim trees = App.CurrentPELTALINDataInstance.DataTableFactory.GetDataTableTableAdapter(pm, individuals, previous, App.CurrentPELTALINDataInstance)
        ' Only Num is set on each tree row.
        For Each tree As Integer In {1, 2}
            Dim row As DataRow = trees.MethodAttributeDataTable.NewRow()
            row("Num") = tree
            trees.MethodAttributeDataTable.Rows.Add(row)
        Next
        Assert.True(trees.updateDataTables())

        Using host As New Form
            Dim master = ProjectManagementTests.ShowPane(host)
            ' The first top node is cast to a project unit node, and CheckNode runs on it before
            ' its Plot 1 child is selected.
            Dim unitNode = CType(master.trvProjectNavigation.Nodes(0), PELTALIN.DataCapture.WinControls.TreeNodes.ProjectUnitNode)
            unitNode.CheckNode()
            master.trvProjectNavigation.SelectedNode = unitNode.Nodes.Cast(Of TreeNode).Single(Function(n) n.Text = "Plot 1")
            ' The new visit is made under Plot 1 from the New menu, and its builder is taken from
            ' the detail pane.
            ProjectManagementTests.ClickMenu(master, "New", "Sample Event")
            Dim visit = CType(ProjectManagementTests.Detail(master).BuilderControl, PELTALIN.DataCapture.WinControls.SampleEvent.SampleEvents_Builder)
            ' The first monitoring status named PostBurn among the combo's items is chosen.
            visit.cboAssignedMonitoringStatus.SelectedItem = visit.cboAssignedMonitoringStatus.Items.OfType(Of PELTALINDataSet.MonitoringStatusRow).First(Function(i) i.MonitoringStatus_Name = "PostBurn")
            Dim messages = ProjectManagementTests.AsUser(host,
                Function(f)
                    ' The previous-visits dialog must list exactly one visit; its radio button is
                    ' chosen and OK clicked. Any other form gets Yes if it has that button.
                    Dim visits = TryCast(f, PELTALIN.DataCapture.PreviousSampleEvents)
                    If visits IsNot Nothing Then
                        visits.pnlSampleEvents.Controls.OfType(Of RadioButton)().Single().PerformClick()
                        visits.Controls.OfType(Of Button)().Single(Function(b) b.Text = "OK").PerformClick()
                        Return True
                    End If
                    Dim yes = f.Controls.OfType(Of Button).FirstOrDefault(Function(b) b.Text.Replace("&", "") = "Yes")
                    If yes IsNot Nothing Then yes.PerformClick()
                    Return yes IsNot Nothing
                End Function,
                Sub() ProjectManagementTests.ClickMenu(visit, "Copy Protocol/Tree Data From Previous Visit"))
            Assert.Empty(messages)
        End Using

        ' The project file is read again, so the checks see what was stored rather than the
        ' in-memory copy.
        ReopenProject()
        Dim saved As PELTALINDataSet = App.CurrentPELTALINDataInstance.DataSet
        ' Exactly two visits must exist; the copy is the one whose GUID differs from the previous
        ' visit's.
        Dim copy = saved.SampleEvent.Single(Function(v) v.SampleEvent_GUID <> previous.SampleEvent_GUID)
        ' Protocol names are looked up in the protocol instance taken before the reopen.
        Assert.Equal({"Tree Data"}, saved.MM_SampleEvent_Protocol.Where(Function(l) l.MM_SampleEvent_GUID = copy.SampleEvent_GUID).Select(Function(l) pm.DataSet.Protocol.FindByProtocol_GUID(l.MM_Protocol_GUID).Protocol_Name))
        Dim copied = App.CurrentPELTALINDataInstance.DataTableFactory.GetDataTableTableAdapter(App.CurrentPELTALINDataInstance.ProtocolDataInstance, individuals, copy, App.CurrentPELTALINDataInstance)
        ' The copy must have exactly one sample row for the individuals method.
        Assert.Equal(1, copied.SampleAttributeDataTable.Rows.Count)
        ' The tree numbers are sorted first, so only the set 1 and 2 is checked, not the order
        ' they were stored in.
        Assert.Equal({1, 2}, copied.MethodAttributeDataTable.Rows.Cast(Of DataRow)().Select(Function(r) CInt(r("Num"))).OrderBy(Function(n) n))
    End Sub

    <Fact>
    Public Sub TreeDataTab_VisitWhoseStoredVisitedIsNull_SavesTheTreesEnteredThere()
        Dim visit = ProjectManagementTests.NewProject(withUnit:=True, withVisit:=True).SampleEvent.Single()
        ImportSampleProtocols(visit, "Tree Data")
        ' The sample row with Visited null is stored before the tab opens, so the tab starts from
        ' that row.
        SaveSampleRowVisitedNull(visit, "Tree Data - Individual")
        AnsweringMessages(
            Sub()
                Dim trees = OpenTab(Of PELTALIN.DataCapture.WinControls.DataEntry.DataEntry_TreeDataProtocolMethodEntryControl)(visit)
                ' One tree, Num 1 and Note pine, goes straight into the Individuals table.
                Dim row As DataRow = GridTable(trees.pnlIndividuals).NewRow()
                row("Num") = 1 : row("Note") = "pine"
                GridTable(trees.pnlIndividuals).Rows.Add(row)
                Dim again = SavedAndReopened(trees, visit)
                Assert.Equal({"1=pine"}, ShownRows(again.pnlIndividuals, "Num", "Note"))
                again.FindForm().Close()
            End Sub)
    End Sub

    <Fact>
    Public Sub MethodWithoutASingleRecordSetting_OpensWithItsGridOfRecords()
        AnsweringMessages(
            Sub()
                Dim visit As PELTALINDataSet.SampleEventRow = Nothing
                AnalysisTests.NewProject(visit)
                App.gbl_UserAccessLevel = PELTALIN.Utilities.UserAccessLevel.Administrator
                AddProtocol(visit)
                ' A protocol whose method leaves the single-record setting empty.
                App.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.Method.Single(Function(m) m.Method_Name = "Test Method").SetMethod_SingleRecordNull()
                Dim entry = OpenVisit(visit)
                ' Exactly one grid must be under the entry.
                Assert.Single(Descendants(entry).OfType(Of DataGridView)())
                entry.FindForm().Close()
            End Sub)
    End Sub

    <Fact>
    Public Sub SampleFieldWithoutACaption_IsShownWithTheVisit()
        AnsweringMessages(
            Sub()
                Dim visit As PELTALINDataSet.SampleEventRow = Nothing
                AnalysisTests.NewProject(visit)
                App.gbl_UserAccessLevel = PELTALIN.Utilities.UserAccessLevel.Administrator
                AddProtocol(visit)
                ' As in the single-record case, the caption is emptied only in memory, after the
                ' save.
                App.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.SampleAttribute.Single(Function(a) a.SampleAtt_FieldName = "Visited").SetSampleAtt_CaptionNull()
                Dim entry = OpenVisit(visit)
                ' Visited, a sample attribute, must still get an attribute control whose editor is
                ' a check box.
                Assert.IsAssignableFrom(Of CheckBox)(Box(entry, "Visited"))
                entry.FindForm().Close()
            End Sub)
    End Sub

    ''' <summary>The visit's sample row of the method saved with Visited empty, which its tab shows as Null.</summary>
    Friend Shared Sub SaveSampleRowVisitedNull(ByVal visit As PELTALINDataSet.SampleEventRow, ByVal methodName As String)
        Dim pm = App.CurrentPELTALINDataInstance.ProtocolDataInstance
        Dim method = pm.DataSet.Method.Single(Function(m) m.Method_Name = methodName)
        ' The adapter is the one the factory gives for this method and visit.
        Dim adapter = App.CurrentPELTALINDataInstance.DataTableFactory.GetDataTableTableAdapter(pm, method, visit, App.CurrentPELTALINDataInstance)
        Dim row As DataRow = adapter.SampleAttributeDataTable.NewRow()
        ' Only Visited is set, to DBNull; every other column of the row keeps its default.
        row("Visited") = DBNull.Value
        adapter.SampleAttributeDataTable.Rows.Add(row)
        ' The row must be stored, so that the tab opened next reads Visited as null.
        Assert.True(adapter.updateDataTables())
    End Sub

    <Fact>
    Public Sub PlotDescription_OfAVisitStoredWithVisitedNull_SavesAValueTypedIn()
        Dim visit = ProjectManagementTests.NewProject(withUnit:=True, withVisit:=True).SampleEvent.Single()
        ImportSampleProtocols(visit, "Plot Description")
        SaveSampleRowVisitedNull(visit, "Plot Description")
        AnsweringMessages(
            Sub()
                Dim plot = OpenTab(Of PELTALIN.DataCapture.WinControls.DataEntry.DataEntry_PlotDescriptionProtocolEntryControl)(visit)
                ' The stored null shows as the text Null before anything is typed.
                Assert.Equal("Null", plot.chkVisited.Text)
                TypeInto(plot, "F_BFD0AC86", "Granite")
                Dim again = SavedAndReopened(plot, visit)
                Assert.Equal("Granite", Box(again, "F_BFD0AC86").Text)
                ' After a method-level value is saved, Visited is expected to read Yes.
                Assert.Equal("Yes", again.chkVisited.Text)
                again.FindForm().Close()
            End Sub)
    End Sub

    <Fact>
    Public Sub FixedAreaLogs_OfAVisitStoredWithVisitedNull_SavesALogEnteredInIt()
        Dim visit = ProjectManagementTests.NewProject(withUnit:=True, withVisit:=True).SampleEvent.Single()
        ImportSampleProtocols(visit, "Fixed Area Logs")
        ' The log row entered below names the "Default" set, so that set is saved first.
        App.CurrentPELTALINDataInstance.DataSet.FuelConstants_CWD.AddFuelConstants_CWDRow("Default", 0.4, 0.4, 0.4, 0.4, 0.3)
        Assert.True(App.CurrentPELTALINDataInstance.UpdateFuelConstantsCWD())
        SaveSampleRowVisitedNull(visit, "Fixed Area Logs")
        AnsweringMessages(
            Sub()
                Dim logs = OpenTab(Of PELTALIN.DataCapture.WinControls.DataEntry.DataEntry_FALogsProtocolEntryControl)(visit)
                Assert.Equal("Null", logs.chkVisited.Text)
                Dim table = GridTable(logs.pnlSurfaceFuelsVegMethAttr)
                Dim row As DataRow = table.NewRow()
                ' One log row is added straight into the panel's grid table.
                row("CWDFuConSt") = "Default" : row("Note") = "charred"
                table.Rows.Add(row)
                Dim again = SavedAndReopened(logs, visit)
                Assert.Equal({"Default=charred"}, ShownRows(again.pnlSurfaceFuelsVegMethAttr, "CWDFuConSt", "Note"))
                Assert.Equal("Yes", again.chkVisited.Text)
                again.FindForm().Close()
            End Sub)
    End Sub

    <Fact>
    Public Sub DataEntry_LeavingAVisitWithUnsavedChanges_TellsTheUserToSaveOrCancelFirst()
        Dim visit = ProjectManagementTests.NewProject(withUnit:=True, withVisit:=True).SampleEvent.Single()
        ImportSampleProtocols(visit, "Plot Description")
        Dim plot = OpenTab(Of PELTALIN.DataCapture.WinControls.DataEntry.DataEntry_PlotDescriptionProtocolEntryControl)(visit)
        TypeInto(plot, "F_BFD0AC86", "Granite")
        Dim detail = Descendants(plot.FindForm()).OfType(Of DataCaptureDetail)().Single()
        ' left starts True, so the False asserted below can only come from VerifySwitch's result.
        Dim left As Boolean = True
        ' The answer function returns False for every form, so it answers none of them; the
        ' message text is expected among what AsUser returns.
        Dim messages = ProjectManagementTests.AsUser(plot.FindForm(), Function(f) False, Sub() left = detail.VerifySwitch())
        Assert.Equal({"You must save or cancel changes first"}, messages)
        Assert.False(left)
        ' The visit still holds the unsaved change, so the form is closed with messages answered.
        AnsweringMessages(Sub() plot.FindForm().Close())
    End Sub

    <Fact>
    Public Sub DeleteVisit_RefusedByTheDatabase_StaysAnUnsavedChange()
        ' Both are declared outside the lambda so that the steps after it can use the visit and
        ' entry it opened.
        Dim visit As PELTALINDataSet.SampleEventRow = Nothing
        Dim entry As DataEntry_SingleMethodEntryControl = Nothing
        AnsweringMessages(
            Sub()
                AnalysisTests.NewProject(visit)
                App.gbl_UserAccessLevel = PELTALIN.Utilities.UserAccessLevel.Administrator
                AddProtocol(visit)
                entry = OpenVisit(visit)
                Dim table = CType(GridRows(entry).DataSource, DataTable)
                Dim row As DataRow = table.NewRow()
                row("Height") = 12.5 : row("Comment") = "first"
                table.Rows.Add(row)
                ' The row must be stored before there is anything for the database to refuse to
                ' delete.
                Assert.True(entry.Save_Changes())
            End Sub)
        ' The database refuses to delete the method's rows.
        Dim name As String = CType(GridRows(entry).DataSource, DataTable).TableName
        ' The trigger goes on the table named after the grid's DataTable and aborts each DELETE on
        ' it with the message refused.
        Assert.True(App.CurrentPELTALINDataInstance.ExecuteSQLAgainstDatabase("CREATE TRIGGER RefuseDelete BEFORE DELETE ON [" & name & "] BEGIN SELECT RAISE(ABORT, 'refused'); END", App.CurrentPELTALINDataInstance.ConnectionString))
        ProjectManagementTests.AsUser(entry.FindForm(),
            Function(f)
                ' The error form is found by its title and closed through Invoke, which runs Close
                ' on the thread that owns the form's handle; any other form gets Yes if it has
                ' that button.
                If f.Text = "PELTALIN Error" Then f.Invoke(New MethodInvoker(AddressOf f.Close)) : Return True
                Dim yes = f.Controls.OfType(Of Button).FirstOrDefault(Function(b) b.Text.Replace("&", "") = "Yes")
                If yes IsNot Nothing Then yes.PerformClick()
                Return yes IsNot Nothing
            End Function,
            Sub() ProjectManagementTests.ClickMenu(entry, "DELETE VISIT"))
        ProjectManagementTests.ClosingTheErrorBox()
        ' The deletion that was not stored is still a change the user is asked about.
        Assert.True(entry.HasChanges())
        ' Closing runs with messages answered, so any question about the kept change cannot block
        ' the test.
        AnsweringMessages(Sub() entry.FindForm().Close())
    End Sub

End Class
