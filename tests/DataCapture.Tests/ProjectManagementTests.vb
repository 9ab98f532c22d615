Imports System.IO
Imports PELTALIN.DataAccessModule.PELTALINDataAccess
Imports PELTALIN.DataCapture
Imports PELTALIN.DataCapture.WinControls.BaseControls
Imports PELTALIN.DataCapture.WinControls.TreeNodes
Imports Xunit
Imports App = PELTALIN.DataCapture.My.MyApplication

''' <summary>
''' The jobs of the Project Management area, each started as the user starts it: the
''' administrative-unit dialog, the New and Show menus of the master pane with the Save button of
''' its detail pane, the batch macro plot dialog and the monitoring-status changer.
''' </summary>
Public Class ProjectManagementTests

    ''' <summary>
    ''' A new local project file with one administrative unit, opened as the program opens it;
    ''' withUnit adds project unit "Burn 7" with the statuses "PreBurn" and "PostBurn", and
    ''' withVisit its plot "Plot 1" visited on 2020-07-01 under "PreBurn", all saved.
    ''' </summary>
    Friend Shared Function NewProject(Optional ByVal withUnit As Boolean = False, Optional ByVal withVisit As Boolean = False) As PELTALINDataSet
        ' A fresh file under a GUID name for every call, so no test ever opens a database that an
        ' earlier test or run left behind.
        Dim file As String = Path.Combine(Path.GetTempPath(), "ProjectManagement_" & Guid.NewGuid().ToString("N") & ".sdf")
        Assert.True(SqlCeTools.CreateDatabase(file))
        Dim info As New SqlCEDatabaseInfoObject(file)
        Dim units As New PELTALINDataSet.RegistrationUnitDataTable
        ' The only administrative unit the new file starts with. It is added to a standalone table
        ' and written straight to the file, before any working instance exists.
        Dim unit = units.AddRegistrationUnitRow(Guid.NewGuid(), "Unit", Nothing, Nothing, Nothing, Nothing)
        Dim factory = DataInstanceFactory.GetFactory(DatabaseInstanceType.SQLCE)
        ' A throwaway instance built without a unit writes the unit row. The working instance
        ' built below needs that row already in the file.
        Assert.True(factory.CreateNew(info, Nothing, False).UpdateRegistrationUnit(units, info.ConnectionString))
        ' These application-wide globals are what the program's forms read. Every test calls
        ' NewProject first, so every test starts from its own file and its own globals. The
        ' permissions are worked out from the info object, so the info object is set first.
        App.gbl_SqlDatabaseInfoObject = info
        App.gbl_UserAccessLevel = Permissions.gbl_CheckPermissions(info)
        App.CurrentPELTALINDataInstance = factory.CreateNew(info, unit, True)
        App.gbl_RegistrationUnitGUID = unit.RegistrationUnit_GUID
        ' Single asserts that the loaded set holds exactly the one unit just saved. The global
        ' takes that loaded row, not the row of the local table above.
        App.gbl_RegistrationUnitRow = App.CurrentPELTALINDataInstance.DataSet.RegistrationUnit.Single()
        ' By date is the view every test expects to start with. The Show-menu test changes this
        ' global and sets it back.
        App.gbl_ViewPreference = DataCaptureManagerTools.ViewPreference.View_Period_By_Date
        Dim data As PELTALINDataSet = App.CurrentPELTALINDataInstance.DataSet
        If withUnit Then
            Dim projectUnit = data.ProjectUnit.NewProjectUnitRow()
            projectUnit.ProjectUnit_GUID = Guid.NewGuid() : projectUnit.ProjectUnit_RegistrationUnitGUID = unit.RegistrationUnit_GUID : projectUnit.ProjectUnit_Name = "Burn 7"
            projectUnit.ProjectUnit_DateIn = New Date(2020, 1, 1)
            data.ProjectUnit.AddProjectUnitRow(projectUnit)
            For Each name As String In {"PreBurn", "PostBurn"}
                Dim status = data.MonitoringStatus.NewMonitoringStatusRow()
                status.MonitoringStatus_GUID = Guid.NewGuid() : status.MonitoringStatus_ProjectUnit_GUID = projectUnit.ProjectUnit_GUID
                ' Order takes the row count before the row is added. PreBurn, added first, sees a
                ' count of 0; PostBurn then sees 1.
                status.MonitoringStatus_Prefix = "" : status.MonitoringStatus_Suffix = "" : status.MonitoringStatus_Base = name : status.MonitoringStatus_Name = name : status.MonitoringStatus_Order = data.MonitoringStatus.Count
                data.MonitoringStatus.AddMonitoringStatusRow(status)
            Next
            If withVisit Then
                Dim plot = data.MacroPlot.NewMacroPlotRow()
                plot.MacroPlot_GUID = Guid.NewGuid() : plot.MacroPlot_Name = "Plot 1" : plot.MacroPlot_RegistrationUnit_GUID = unit.RegistrationUnit_GUID : plot.MacroPlot_DateIn = New Date(2020, 1, 1)
                data.MacroPlot.AddMacroPlotRow(plot)
                ' This link row puts the plot under the project unit. The plot's own row only
                ' names the administrative unit.
                data.MM_ProjectUnit_MacroPlot.AddMM_ProjectUnit_MacroPlotRow(projectUnit, plot)
                Dim visit = data.SampleEvent.NewSampleEventRow()
                visit.SampleEvent_GUID = Guid.NewGuid() : visit.SampleEvent_Plot_GUID = plot.MacroPlot_GUID : visit.SampleEvent_Date = New Date(2020, 7, 1)
                data.SampleEvent.AddSampleEventRow(visit)
                ' MonitoringStatus(0) is PreBurn, the first status added above, so the visit
                ' starts under PreBurn.
                data.MM_MonitoringStatus_SampleEvent.AddMM_MonitoringStatus_SampleEventRow(data.MonitoringStatus(0), visit)
            End If
            ' One save writes every row added above. When withUnit is False, nothing is saved,
            ' even if withVisit is True.
            Assert.True(App.CurrentPELTALINDataInstance.UpdateDatabase())
        End If
        ' This is the live set the forms edit. Tests that check what reached the file use Reopened
        ' instead.
        Return data
    End Function

    ''' <summary>The project as another start of the program reads it from the file.</summary>
    Friend Shared Function Reopened() As PELTALINDataSet
        ' A new instance is built from the same globals, so it reads rows back from the file
        ' rather than seeing the live in-memory set. Passing an assertion on it proves a save
        ' happened.
        Return DataInstanceFactory.GetFactory(DatabaseInstanceType.SQLCE).CreateNew(App.gbl_SqlDatabaseInfoObject, App.gbl_RegistrationUnitRow, True).DataSet
    End Function

    ''' <summary>
    ''' Runs body while a user answers the dialogs it opens: answer gets each form on top that is
    ''' not the test's own window; the texts of forms answer leaves open are kept and closed.
    ''' </summary>
    Friend Shared Function AsUser(ByVal own As Form, ByVal answer As Func(Of Form, Boolean), ByVal body As Action) As List(Of String)
        ' Forms that answer refused, each recorded by its message text or caption. An empty list
        ' means no unexpected dialog appeared.
        Dim messages As New List(Of String)
        ' The Tick of this Windows Forms timer runs on the UI thread whenever messages are pumped.
        ' That happens while body shows a modal dialog or calls DoEvents, so the user can answer
        ' dialogs that block body.
        Using user As New Timer With {.Interval = 300}
            AddHandler user.Tick, Sub()
                                      ' The last form in OpenForms is taken as the one on top.
                                      Dim top As Form = Application.OpenForms(Application.OpenForms.Count - 1)
                                      ' The test's own window is never answered. A form that
                                      ' answer handles is left alone, because answer already
                                      ' pressed something on it.
                                      If top Is own OrElse answer(top) Then Return
                                      ' A message box draws its text; Mono keeps it in a field.
                                      Dim text = top.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
                                      ' When the form has no such field, its caption is recorded
                                      ' instead.
                                      messages.Add(If(text Is Nothing, top.Text, CStr(text.GetValue(top))))
                                      ' Closing the form ends its modal loop, so body can carry
                                      ' on.
                                      top.Close()
                                  End Sub
            user.Start()
            ' Body runs synchronously. Disposing the timer when Using ends means no answer fires
            ' after body has returned.
            body()
        End Using
        Return messages
    End Function

    ''' <summary>
    ''' Closes the box of a logged error, which opens on a thread of its own, as the user's OK does;
    ''' waits for it up to 10 seconds.
    ''' </summary>
    Friend Shared Sub ClosingTheErrorBox()
        ' Polls every 50 ms. If no box appears within 10 seconds, it returns quietly and fails
        ' nothing.
        Dim waited = Stopwatch.StartNew()
        Do While waited.Elapsed.TotalSeconds < 10
            Dim box = Application.OpenForms.Cast(Of Form)().FirstOrDefault(Function(f) f.Text = "PELTALIN Error")
            ' The box belongs to another thread, so Close is invoked on that thread, as the box's
            ' own OK would do.
            If box IsNot Nothing Then box.Invoke(New MethodInvoker(AddressOf box.Close)) : Return
            Threading.Thread.Sleep(50)
        Loop
    End Sub

    ''' <summary>An answer for AsUser: presses the button of the given text on a message box.</summary>
    Private Shared Function Pressing(ByVal text As String) As Func(Of Form, Boolean)
        Return Function(f)
                   ' Ampersands mark mnemonics, so "&Yes" is matched by "Yes".
                   Dim button = f.Controls.OfType(Of Button).FirstOrDefault(Function(b) b.Text.Replace("&", "") = text)
                   If button IsNot Nothing Then button.PerformClick()
                   ' False when no such button exists, so AsUser records that form and closes it.
                   Return button IsNot Nothing
               End Function
    End Function

    ''' <summary>An answer for AsUser: types the name into a builder dialog of type T and presses OK &amp; Close.</summary>
    Private Shared Function Naming(Of T As Form)(ByVal name As String) As Func(Of Form, Boolean)
        Return Function(f)
                   ' Any other form falls through to AsUser, which records it and closes it.
                   If Not TypeOf f Is T Then Return False
                   ' Find searches nested controls. Index 0 throws if the dialog has no box of
                   ' that name.
                   Type(f.Controls.Find("txtName", True)(0), name)
                   CType(f.Controls.Find("btnSaveAndClose", True)(0), Button).PerformClick()
                   Return True
               End Function
    End Function

    ''' <summary>An answer for AsUser: types the file name into a file dialog and presses its Save or Open button.</summary>
    Friend Shared Function ChoosingFile(ByVal file As String) As Func(Of Form, Boolean)
        Return Function(f)
                   ' The search covers the controls that ReportsTests.Descendants returns for f,
                   ' not only its direct children.
                   Dim all = ReportsTests.Descendants(f)
                   ' The editable drop-down is taken as the file-name box. A form without one is
                   ' not treated as a file dialog.
                   Dim name = all.OfType(Of ComboBox)().FirstOrDefault(Function(c) c.DropDownStyle = ComboBoxStyle.DropDown)
                   If name Is Nothing Then Return False
                   name.Text = file
                   ' First throws if no button's text holds Save or Open.
                   all.OfType(Of Button)().First(Function(b) b.Text.Contains("Save") OrElse b.Text.Contains("Open")).PerformClick()
                   Return True
               End Function
    End Function

    ''' <summary>Clicks the menu item reached through the given item texts on one of the owner's bars.</summary>
    Friend Shared Sub ClickMenu(ByVal owner As Control, ByVal ParamArray texts As String())
        ' A breadth-first walk. The list grows while it is read by index, and the loop ends once
        ' the index catches up with the count, after every nested control has been collected.
        ' Integer.MaxValue only serves as an unbounded limit.
        Dim controls As New List(Of Control) From {owner}
        For index As Integer = 0 To Integer.MaxValue
            If index >= controls.Count Then Exit For
            controls.AddRange(controls(index).Controls.Cast(Of Control))
        Next
        ' Takes only the top-level items of every ToolStrip found, which includes menu strips, as
        ' the starting set.
        Dim items As IEnumerable(Of ToolStripItem) = controls.OfType(Of ToolStrip).SelectMany(Function(bar) bar.Items.Cast(Of ToolStripItem))
        Dim item As ToolStripItem = Nothing
        For Each text As String In texts
            ' Each text narrows the search to the drop-down items of the item just found. For
            ' "New", "Project Unit", New is found on a bar, then Project Unit among its drop-down
            ' items. First throws when a text matches nothing.
            item = items.First(Function(i) i.Text = text)
            If TypeOf item Is ToolStripDropDownItem Then items = CType(item, ToolStripDropDownItem).DropDownItems.Cast(Of ToolStripItem)
        Next
        ' With no texts, item stays Nothing and this line throws.
        item.PerformClick()
        ' Lets the messages that the click posted run before the test looks at the result.
        Application.DoEvents()
    End Sub

    ''' <summary>The Project Management pane as the main window places it: master beside its detail.</summary>
    Friend Shared Function ShowPane(ByVal host As Form) As ProjectManagementMaster
        ' The same nesting the main window uses: the master on one side, and the detail inside a
        ' header on the other.
        Dim split As New SplitContainer With {.Dock = DockStyle.Fill}
        Dim master As New ProjectManagementMaster With {.Dock = DockStyle.Fill}
        Dim header As New TD.Eyefinder.HeaderControl With {.Dock = DockStyle.Fill}
        Dim detail As New ProjectManagementDetail With {.Dock = DockStyle.Fill}
        header.Controls.Add(detail)
        ' The tests reach the detail pane only through this property, by way of the Detail helper
        ' below.
        master.BuddyDetailControl = detail
        split.Panel1.Controls.Add(master)
        split.Panel2.Controls.Add(header)
        host.Controls.Add(split)
        ' The window is shown and activated, then DoEvents lets load handlers run before the pane
        ' is used.
        host.Show()
        host.Activate()
        Application.DoEvents()
        Return master
    End Function

    ''' <summary>Types into a bound box and leaves it, so its value reaches the row.</summary>
    Friend Shared Sub Type(ByVal box As Control, ByVal text As String)
        ' Setting Text does not reach the data source until the control validates. WriteValue
        ' pushes each binding now. A control without bindings only gets the text.
        box.Text = text
        For Each binding As Binding In box.DataBindings
            binding.WriteValue()
        Next
    End Sub

    ''' <summary>
    ''' The cast throws if the buddy control is of any other type.
    ''' </summary>
    Friend Shared Function Detail(ByVal master As ProjectManagementMaster) As ProjectManagementDetail
        Return CType(master.BuddyDetailControl, ProjectManagementDetail)
    End Function

    ''' <summary>The administrative-unit dialog shown on a new project, with the units of the file.</summary>
    Private Shared Function ShowAdministrativeUnitBuilder() As WinControls.RegistrationUnit.RegistrationUnit_Builder
        ' Resets the globals and makes a file whose only unit is "Unit".
        NewProject()
        Dim units As New PELTALINDataSet
        ' The builder gets its own set filled from the file, together with the connection string
        ' it saves through, not the working set.
        App.CurrentPELTALINDataInstance.FillRegistrationUnitTable(units.RegistrationUnit)
        Dim builder As New WinControls.RegistrationUnit.RegistrationUnit_Builder(units, App.gbl_SqlDatabaseInfoObject.ConnectionString)
        builder.Show()
        Return builder
    End Function

    ''' <summary>Shows the pane and adds project unit "Burn 7" with its New menu and Save button.</summary>
    Private Shared Function SaveNewProjectUnit(ByVal host As Form) As ProjectManagementMaster
        Dim master = ShowPane(host)
        ' Selecting no node first means the new unit is made at the top of the tree.
        ClickMenu(master, "New", "Project Unit")
        Type(CType(Detail(master).BuilderControl, WinControls.ProjectUnit.ProjectUnit_Builder).txtName, "Burn 7")
        ' An answer of False for every form means any prompt during the save is recorded, and
        ' Assert.Empty proves the save asked nothing.
        Assert.Empty(AsUser(host, Function(f) False, Sub() ClickMenu(Detail(master), "Save")))
        Return master
    End Function

    <Fact>
    Public Sub NewAdministrativeUnit_ShowsItsOwnRow_AndSaveAndCloseSavesWithoutAskingAgain()
        Using builder = ShowAdministrativeUnitBuilder()
            ' The form edits the new row, not the unit already there.
            Assert.Equal("AdministrativeUnit2", builder.txtName.Text)
            Type(builder.txtName, "North")
            ' The click runs inside AsUser, so a second save question after Save and Close would
            ' be recorded and make the test fail.
            Dim messages = AsUser(builder, Function(f) False, Sub() CType(builder.Controls.Find("btnSaveAndClose", True)(0), Button).PerformClick())
            Assert.Empty(messages)
            Assert.Equal(DialogResult.OK, builder.DialogResult)
        End Using
        Dim saved As New PELTALINDataSet.RegistrationUnitDataTable
        App.CurrentPELTALINDataInstance.FillRegistrationUnitTable(saved)
        ' Names are sorted so file order does not matter. Exactly two names proves the new unit
        ' was written once, beside "Unit".
        Assert.Equal({"North", "Unit"}, saved.Select(Function(u) u.RegistrationUnit_Name).OrderBy(Function(n) n))
    End Sub

    <Fact>
    Public Sub NewAdministrativeUnit_ClosedAndSavedWithYes_ReturnsOK()
        Using builder = ShowAdministrativeUnitBuilder()
            Type(builder.txtName, "North")
            ' Closing with an unsaved name asks whether to save it, and Yes is pressed. No other
            ' dialog may appear.
            Dim messages = AsUser(builder, Pressing("Yes"), Sub() builder.Close())
            Assert.Empty(messages)
            Assert.Equal(DialogResult.OK, builder.DialogResult)
        End Using
        Dim saved As New PELTALINDataSet.RegistrationUnitDataTable
        App.CurrentPELTALINDataInstance.FillRegistrationUnitTable(saved)
        Assert.Contains("North", saved.Select(Function(u) u.RegistrationUnit_Name))
    End Sub

    <Fact>
    Public Sub AdministrativeUnitBuilder_ShowsTheWholeNameBoxUnderItsIdentityHeader()
        Using builder = ShowAdministrativeUnitBuilder()
            ' The Name box lies within the header it belongs to, above the next header's band.
            Dim box As Rectangle = builder.hdcIdentity.RectangleToClient(builder.txtName.Parent.RectangleToScreen(builder.txtName.Bounds))
            ' The box rectangle is the failure message, so a miss shows where the box ended up.
            Assert.True(builder.hdcIdentity.ClientRectangle.Contains(box), box.ToString())
        End Using
    End Sub

    <Fact>
    Public Sub NewProjectUnit_FromTheNewMenu_IsSavedAndShownInTheTree()
        ' A project without units, so the tree starts empty and Single below proves exactly one
        ' node was added.
        NewProject()
        Using host As New Form
            Dim master = SaveNewProjectUnit(host)
            Assert.Equal("Burn 7", master.trvProjectNavigation.Nodes.Cast(Of TreeNode).Single().Text)
        End Using
        Assert.Equal("Burn 7", Reopened().ProjectUnit.Single().ProjectUnit_Name)
    End Sub

    <Fact>
    Public Sub HelpAbout_AfterASave_ShowsTheDateTheDatabaseWasLastModified()
        NewProject()
        Using host As New Form
            SaveNewProjectUnit(host)
        End Using
        Using about As New WinControls.About.About
            about.Show()
            ' The label's prefix is stripped and the rest is parsed as a date. Only the day is
            ' compared with today.
            Assert.Equal(Date.Today, CDate(about.lblLastMod.Text.Replace("DB Last Modified:", "")).Date)
        End Using
    End Sub

    <Fact>
    Public Sub NewMacroPlotAndSampleEvent_FromTheNewMenu_AreSavedUnderTheSelectedUnit()
        NewProject(withUnit:=True)
        Using host As New Form
            Dim master = ShowPane(host)
            Dim unitNode As TreeNode = master.trvProjectNavigation.Nodes(0)
            ' The selected unit is the one the New menu's plot goes under.
            master.trvProjectNavigation.SelectedNode = unitNode
            ClickMenu(master, "New", "Macro Plot")
            Type(Detail(master).BuilderControl.Controls.Find("txtName", True)(0), "Plot 9")
            Assert.Empty(AsUser(host, Function(f) False, Sub() ClickMenu(Detail(master), "Save")))

            ' After CheckNode the test expects the new plot among the unit node's children, and
            ' selects it.
            CType(unitNode, ProjectUnitNode).CheckNode()
            master.trvProjectNavigation.SelectedNode = unitNode.Nodes.Cast(Of TreeNode).Single(Function(n) n.Text = "Plot 9")
            ClickMenu(master, "New", "Sample Event")
            Dim visit = CType(Detail(master).BuilderControl, WinControls.SampleEvent.SampleEvents_Builder)
            ' PostBurn is picked explicitly, so the saved link has to name PostBurn and not
            ' whatever the box showed at first.
            visit.cboAssignedMonitoringStatus.SelectedItem = visit.cboAssignedMonitoringStatus.Items.OfType(Of PELTALINDataSet.MonitoringStatusRow).First(Function(i) i.MonitoringStatus_Name = "PostBurn")
            Assert.Empty(AsUser(host, Function(f) False, Sub() ClickMenu(Detail(master), "Save")))
        End Using
        Dim saved = Reopened()
        Dim plot = saved.MacroPlot.Single()
        Assert.Equal("Plot 9", plot.MacroPlot_Name)
        ' The single unit/plot link must point to the one project unit.
        Assert.Equal(saved.ProjectUnit.Single().ProjectUnit_GUID, saved.MM_ProjectUnit_MacroPlot.Single().MM_ProjectUnit_GUID)
        Dim link = saved.MM_MonitoringStatus_SampleEvent.Single()
        ' The only status link must belong to the visit of the new plot.
        Assert.Equal(saved.SampleEvent.Single(Function(v) v.SampleEvent_Plot_GUID = plot.MacroPlot_GUID).SampleEvent_GUID, link.MM_SampleEvent_GUID)
        Assert.Equal("PostBurn", saved.MonitoringStatus.FindByMonitoringStatus_GUID(link.MM_MonitoringStatus_GUID).MonitoringStatus_Name)
    End Sub

    <Fact>
    Public Sub ShowMenu_Both_NamesEachVisitByDateAndStatus()
        ' NewProject gives a visit on 2020-07-01 under PreBurn.
        NewProject(withUnit:=True, withVisit:=True)
        Using host As New Form
            Dim master = ShowPane(host)
            Dim unitNode As TreeNode = master.trvProjectNavigation.Nodes(0)
            CType(unitNode, ProjectUnitNode).CheckNode()
            ClickMenu(master, "Show", "Both (Date and Monitoring Status)")
            ' Nodes(0).Nodes(0) is unit, then plot, then visit. The text joins the date and the
            ' status with " - ".
            Assert.Equal("2020/07/01 - PreBurn", unitNode.Nodes(0).Nodes(0).Text)
        End Using
        Assert.Equal(DataCaptureManagerTools.ViewPreference.View_Both, App.gbl_ViewPreference)
        ' Sets the global back to by date for later tests. This only runs if the assertions above
        ' passed.
        App.gbl_ViewPreference = DataCaptureManagerTools.ViewPreference.View_Period_By_Date
    End Sub

    <Fact>
    Public Sub BatchMacroPlot_CreatesTheNumberedPlotsInTheUnit()
        NewProject(withUnit:=True)
        Using host As New Form
            Dim master = ShowPane(host)
            Dim messages = AsUser(host,
                Function(f)
                    Dim batch = TryCast(f, MacroPlot_BatchBuilder)
                    If batch Is Nothing Then Return False
                    ' Index 1 in the unit list is what puts the plots into Burn 7, as the tree
                    ' check below shows.
                    batch.cbProjectUnits.SelectedIndex = 1
                    batch.txtNumPlots.Text = "3"
                    batch.txtName.Text = "BP"
                    ' Clicked once this tick has returned, so the user can answer the message it shows.
                    batch.BeginInvoke(New MethodInvoker(AddressOf batch.btnSave.PerformClick))
                    Return True
                End Function,
                Sub() ClickMenu(master, "New", "Batch Macro Plot"))
            ' The success box is the only form no answer handles, so it is the only message
            ' recorded.
            Assert.Equal({"Macro plots created!"}, messages)
            Dim unitNode = CType(master.trvProjectNavigation.Nodes(0), ProjectUnitNode)
            unitNode.CheckNode()
            ' Base name "BP" with 3 plots gives three-digit numbers counting up from 001.
            Assert.Equal({"BP001", "BP002", "BP003"}, unitNode.Nodes.Cast(Of TreeNode).Select(Function(n) n.Text))
        End Using
        ' Three unit/plot links in the file, one per new plot.
        Assert.Equal(3, Reopened().MM_ProjectUnit_MacroPlot.Count)
    End Sub

    <Fact>
    Public Sub ChangeMonitoringStatuses_MovesAVisitToTheTickedStatus_AndLeavesTheUnitUnchanged()
        NewProject(withUnit:=True, withVisit:=True)
        Using host As New Form
            Dim master = ShowPane(host)
            ' The selected unit is the one whose visits the changer lists.
            master.trvProjectNavigation.SelectedNode = master.trvProjectNavigation.Nodes(0)
            Dim messages = AsUser(host,
                Function(f)
                    Dim changer = TryCast(f, MonitoringStatus_Changer)
                    If changer Is Nothing Then Return False
                    ' Ticking PostBurn clears PreBurn on the same visit.
                    changer.dgvMonitoringStatus.Rows(0).Cells(3).Value = True
                    ' The text is matched exactly, mnemonic ampersand and doubled literal
                    ' ampersand included.
                    ClickMenu(changer, "&Save && Close")
                    Return True
                End Function,
                Sub() ClickMenu(master, "Utilities", "Change Monitoring Statuses"))
            Assert.Empty(messages)
            ' Leaving the unit asks nothing: the links the dialog saved are not the unit's changes.
            Assert.False(Detail(master).BuilderControl.HasChanges())
        End Using
        Dim saved = Reopened()
        ' The visit's single link now points to PostBurn in the file.
        Assert.Equal("PostBurn", saved.MonitoringStatus.FindByMonitoringStatus_GUID(saved.MM_MonitoringStatus_SampleEvent.Single().MM_MonitoringStatus_GUID).MonitoringStatus_Name)
    End Sub

    <Fact>
    Public Sub ProjectUnitAssignmentReport_WritesEachPlotWithItsUnitToTheChosenCsv()
        NewProject(withUnit:=True, withVisit:=True)
        ' A unique path, so the file read below can only have been written by this run.
        Dim file As String = Path.Combine(Path.GetTempPath(), "Assignment_" & Guid.NewGuid().ToString("N") & ".csv")
        Using host As New Form
            Dim master = ShowPane(host)
            ' The file dialog gets the path, and the success box that follows is recorded.
            Dim messages = AsUser(host, ChoosingFile(file), Sub() ClickMenu(master, "Utilities", "Project Unit Assignment Report"))
            Assert.Equal({"File Saved Successfully!"}, messages)
        End Using
        ' The hidden report window that wrote the file stays open under Mono (it closes itself while loading).
        Application.OpenForms.OfType(Of SummaryReports.ReportDisplay)().ToList().ForEach(Sub(hidden) hidden.Dispose())
        Dim lines As String() = IO.File.ReadAllLines(file)
        ' The header's first three columns are checked. Further columns are not.
        Assert.StartsWith("Macroplot,ProjectUnit,Multi_PU,", lines(0))
        ' The plot is in one unit only.
        Assert.StartsWith("""Plot 1"",""Burn 7"",""N"",", lines.Skip(1).Single())
    End Sub

    <Fact>
    Public Sub NewMetadata_OfAProjectUnit_IsSavedWithTheUnit()
        NewProject(withUnit:=True)
        Using host As New Form
            Dim master = ShowPane(host)
            ' Selecting the unit shows its builder, whose own New menu adds metadata.
            master.trvProjectNavigation.SelectedNode = master.trvProjectNavigation.Nodes(0)
            Dim messages = AsUser(host, Naming(Of WinControls.MetaData.MetaData_Builder)("Plan 2020"),
                Sub()
                    ' The builder's New opens the metadata dialog, which Naming fills in and
                    ' closes. The detail's Save then writes the unit with it.
                    ClickMenu(Detail(master).BuilderControl, "New")
                    ClickMenu(Detail(master), "Save")
                End Sub)
            Assert.Empty(messages)
        End Using
        ' Exactly one metadata row reached the file, under the typed name.
        Assert.Equal("Plan 2020", Reopened().MetaData.Single().MetaData_Name)
    End Sub

    <Fact>
    Public Sub CandidatePlot_AddedOnTheUnitsPage_KeepsItsName_AndIsPromotedToAMacroPlot()
        NewProject(withUnit:=True)
        ' Uses the program's main window and its own Project Management master instead of
        ' ShowPane.
        Using mainWindow As New WinForms.DataCaptureBase
            mainWindow.Show()
            Dim master = mainWindow.uctProjectManagementMaster
            master.trvProjectNavigation.SelectedNode = master.trvProjectNavigation.Nodes(0)
            Dim unit = CType(Detail(master).BuilderControl, WinControls.ProjectUnit.ProjectUnit_Builder)
            ' The candidate-plot tab must be among the unit's pages before it is selected.
            Assert.Contains(unit.tabCandidatePlots, unit.tabcProjectUnit.TabPages.Cast(Of TabPage))
            unit.tabcProjectUnit.SelectedTab = unit.tabCandidatePlots
            ' Add opens the candidate-plot dialog, which Naming fills in as "CP-1".
            Dim messages = AsUser(mainWindow, Naming(Of WinControls.CandidatePlot.CandidatePlot_Builder)("CP-1"), Sub() ClickMenu(unit.tabCandidatePlots, "Add"))
            ' The only candidate is selected so that Promote acts on it.
            unit.lstvCandidatePlots.Items(0).Selected = True
            ' Promoting first saves the unit, once the user agrees.
            messages.AddRange(AsUser(mainWindow, Pressing("OK"),
                Sub()
                    ' The trailing space is part of the item's text, and ClickMenu matches text
                    ' exactly.
                    ClickMenu(unit.tabCandidatePlots, "Promote ")
                    ClickMenu(Detail(master), "Save")
                End Sub))
            Assert.Empty(messages)
        End Using
        Dim saved = Reopened()
        ' The candidate keeps its name, and a macro plot of the same name is linked to the one
        ' unit.
        Assert.Equal("CP-1", saved.CandidatePlot.Single().CandidatePlot_Name)
        Assert.Equal("CP-1", saved.MacroPlot.Single().MacroPlot_Name)
        Assert.Equal(saved.ProjectUnit.Single().ProjectUnit_GUID, saved.MM_ProjectUnit_MacroPlot.Single().MM_ProjectUnit_GUID)
    End Sub

    <Fact>
    Public Sub DeletingAnotherAdministrativeUnit_KeepsTheTreesOfThisOne()
        ' "Unit" and a second unit "Other", each with a visit that has one tree.
        Dim data = NewProject(withUnit:=True, withVisit:=True)
        ' The single visit from NewProject, in "Unit".
        Dim visit = data.SampleEvent.Single()
        ' DataEntryTests.ImportSampleProtocols is called with "Tree Data" for this visit.
        DataEntryTests.ImportSampleProtocols(visit, "Tree Data")
        Dim others As New PELTALINDataSet.RegistrationUnitDataTable
        ' "Other" is written through its own table, as the dialog would write a new unit.
        Dim other = others.AddRegistrationUnitRow(Guid.NewGuid(), "Other", Nothing, Nothing, Nothing, Nothing)
        Assert.True(App.CurrentPELTALINDataInstance.UpdateRegistrationUnit(others, App.gbl_SqlDatabaseInfoObject.ConnectionString))
        Dim plot = data.MacroPlot.NewMacroPlotRow()
        ' Plot 2 belongs to "Other" and has no project-unit link.
        plot.MacroPlot_GUID = Guid.NewGuid() : plot.MacroPlot_Name = "Plot 2" : plot.MacroPlot_RegistrationUnit_GUID = other.RegistrationUnit_GUID
        data.MacroPlot.AddMacroPlotRow(plot)
        Dim otherVisit = data.SampleEvent.NewSampleEventRow()
        otherVisit.SampleEvent_GUID = Guid.NewGuid() : otherVisit.SampleEvent_Plot_GUID = plot.MacroPlot_GUID : otherVisit.SampleEvent_Date = New Date(2020, 7, 1)
        data.SampleEvent.AddSampleEventRow(otherVisit)
        ' Saves Plot 2 and its visit so both visits exist in the file.
        Assert.True(App.CurrentPELTALINDataInstance.UpdateDatabase())
        Dim pm = App.CurrentPELTALINDataInstance.ProtocolDataInstance
        ' Single throws unless exactly one method has this name.
        Dim individuals = pm.DataSet.Method.Single(Function(m) m.Method_Name = "Tree Data - Individual")
        ' Each call asks the factory again for the visit's adapter. The same lambda is used to
        ' read the trees back at the end.
        Dim trees = Function(v As PELTALINDataSet.SampleEventRow) App.CurrentPELTALINDataInstance.DataTableFactory.GetDataTableTableAdapter(pm, individuals, v, App.CurrentPELTALINDataInstance)
        For Each v In {visit, otherVisit}
            Dim adapter = trees(v)
            Dim row As DataRow = adapter.MethodAttributeDataTable.NewRow()
            ' One tree numbered 1 per visit, saved at once.
            row("Num") = 1
            adapter.MethodAttributeDataTable.Rows.Add(row)
            Assert.True(adapter.updateDataTables())
        Next

        Dim units As New PELTALINDataSet
        App.CurrentPELTALINDataInstance.FillRegistrationUnitTable(units.RegistrationUnit)
        Using selector As New WinControls.RegistrationUnit.RegistrationUnit_Selector(units, App.gbl_SqlDatabaseInfoObject.ConnectionString)
            selector.Show()
            selector.pnlRegistrationUnitSelection.Controls.OfType(Of CheckBox)().Single(Function(c) c.Text = "Other").Checked = True
            ' Yes to deleting it, No to a backup first.
            Dim answers As New Queue(Of String)({"Yes", "No"})
            ' Each form AsUser sees takes the next answer in order. A third form would find the
            ' queue empty, and Dequeue would throw.
            Assert.Empty(AsUser(selector, Function(f) Pressing(answers.Dequeue())(f), Sub() selector.btnDelete.PerformClick()))
        End Using
        ' The tree of "Other"'s visit is gone, while the tree under "Unit" is still there.
        Assert.Empty(trees(otherVisit).MethodAttributeDataTable.Rows)
        Assert.Equal(1, trees(visit).MethodAttributeDataTable.Rows.Count)
    End Sub

    <Fact>
    Public Sub DeletingAnAdministrativeUnit_WithABackupWhoseSaveIsCancelled_KeepsTheUnit()
        NewProject()
        Dim others As New PELTALINDataSet.RegistrationUnitDataTable
        others.AddRegistrationUnitRow(Guid.NewGuid(), "Other", Nothing, Nothing, Nothing, Nothing)
        Assert.True(App.CurrentPELTALINDataInstance.UpdateRegistrationUnit(others, App.gbl_SqlDatabaseInfoObject.ConnectionString))
        Dim units As New PELTALINDataSet
        App.CurrentPELTALINDataInstance.FillRegistrationUnitTable(units.RegistrationUnit)
        Using selector As New WinControls.RegistrationUnit.RegistrationUnit_Selector(units, App.gbl_SqlDatabaseInfoObject.ConnectionString)
            selector.Show()
            selector.pnlRegistrationUnitSelection.Controls.OfType(Of CheckBox)().Single(Function(c) c.Text = "Other").Checked = True
            ' Yes to deleting it, Yes to a backup first; the save dialog of the backup is closed.
            Dim answers As New Queue(Of String)({"Yes", "Yes"})
            ' Once both answers are used, Count is 0 and the next form gets False. AsUser then
            ' closes that form, the backup's save dialog, which cancels the backup. The recorded
            ' messages are not checked.
            AsUser(selector, Function(f) answers.Count > 0 AndAlso Pressing(answers.Dequeue())(f), Sub() selector.btnDelete.PerformClick())
        End Using
        Dim saved As New PELTALINDataSet
        App.CurrentPELTALINDataInstance.FillRegistrationUnitTable(saved.RegistrationUnit)
        ' "Other" is still in the file.
        Assert.Contains("Other", saved.RegistrationUnit.Select(Function(u) u.RegistrationUnit_Name))
    End Sub

    <Fact>
    Public Sub CancelOnANewProjectUnit_DiscardsIt_OnceTheUserAgrees()
        Dim data = NewProject()
        Using host As New Form
            Dim master = ShowPane(host)
            ClickMenu(master, "New", "Project Unit")
            Type(CType(Detail(master).BuilderControl, WinControls.ProjectUnit.ProjectUnit_Builder).txtName, "Burn 8")
            ' Cancel asks whether to discard the new unit, and Yes is pressed.
            Assert.Empty(AsUser(host, Pressing("Yes"), Sub() ClickMenu(Detail(master), "Cancel")))
        End Using
        ' Discarded rows end up detached. Any unit row still attached to the set makes this fail.
        Assert.Empty(data.ProjectUnit.Where(Function(u) u.RowState <> DataRowState.Detached))
    End Sub

    <Fact>
    Public Sub BatchMacroPlot_NewUnit_NoToDuplicatesThenSavingAgain_AddsTheUnitOnce()
        Dim data = NewProject(withUnit:=True)
        Dim plot = data.MacroPlot.NewMacroPlotRow()
        ' A plot named BP001 already exists, so a batch of one "BP" plot repeats its name and the
        ' duplicate question appears.
        plot.MacroPlot_GUID = Guid.NewGuid() : plot.MacroPlot_Name = "BP001" : plot.MacroPlot_RegistrationUnit_GUID = App.gbl_RegistrationUnitGUID : plot.MacroPlot_DateIn = New Date(2020, 1, 1)
        data.MacroPlot.AddMacroPlotRow(plot)
        Assert.True(App.CurrentPELTALINDataInstance.UpdateDatabase())
        ' No to the duplicate names on the first save, Yes on the second.
        Dim answers As New Queue(Of String)({"No", "Yes"})
        Dim saves As Integer = 0
        Using host As New Form
            Dim master = ShowPane(host)
            Dim messages = AsUser(host,
                Function(f)
                    Dim batch = TryCast(f, MacroPlot_BatchBuilder)
                    ' Each form other than the batch dialog takes the next answer: No on the first
                    ' save, Yes on the second. After that, forms get False and are recorded.
                    If batch Is Nothing Then Return answers.Count > 0 AndAlso Pressing(answers.Dequeue())(f)
                    If saves = 0 Then
                        ' The user types the name of a new unit.
                        batch.cbProjectUnits.SelectedIndex = -1
                        batch.cbProjectUnits.Text = "Burn 8"
                        batch.txtNumPlots.Text = "1"
                        batch.txtName.Text = "BP"
                    End If
                    ' The first save answered No leaves the batch dialog open. The next tick finds
                    ' it again and clicks Save a second time. Later ticks click nothing.
                    If saves < 2 Then
                        saves += 1
                        batch.BeginInvoke(New MethodInvoker(AddressOf batch.btnSave.PerformClick))
                    End If
                    Return True
                End Function,
                Sub() ClickMenu(master, "New", "Batch Macro Plot"))
            Assert.Equal({"Macro plots created!"}, messages)
        End Using
        ' Burn 8 appears exactly once, although Save was pressed twice.
        Assert.Equal({"Burn 7", "Burn 8"}, Reopened().ProjectUnit.Select(Function(u) u.ProjectUnit_Name).OrderBy(Function(n) n))
    End Sub

    <Fact>
    Public Sub ChangeMonitoringStatuses_OnAUnitWithoutStatuses_SaveAndCloseCloses()
        Dim data = NewProject(withUnit:=True, withVisit:=True)
        ' The status link is deleted first, then every status, so the unit has none when saved.
        data.MM_MonitoringStatus_SampleEvent.Single().Delete()
        For Each status In data.MonitoringStatus.ToList()
            status.Delete()
        Next
        Assert.True(App.CurrentPELTALINDataInstance.UpdateDatabase())
        Dim stayedOpen As Boolean = False
        Using host As New Form
            Dim master = ShowPane(host)
            master.trvProjectNavigation.SelectedNode = master.trvProjectNavigation.Nodes(0)
            Dim messages = AsUser(host,
                Function(f)
                    Dim changer = TryCast(f, MonitoringStatus_Changer)
                    If changer Is Nothing Then Return False
                    ClickMenu(changer, "&Save && Close")
                    ' Whether the changer is still visible after Save & Close. If it is, the test
                    ' closes it so the run goes on and the assertion below fails.
                    stayedOpen = changer.Visible
                    If stayedOpen Then changer.Close()
                    Return True
                End Function,
                Sub() ClickMenu(master, "Utilities", "Change Monitoring Statuses"))
            Assert.Empty(messages)
        End Using
        Assert.False(stayedOpen)
    End Sub

    <Fact>
    Public Sub CandidatePlot_RejectCancelled_StaysAccepted()
        NewProject(withUnit:=True)
        Using mainWindow As New WinForms.DataCaptureBase
            mainWindow.Show()
            Dim master = mainWindow.uctProjectManagementMaster
            master.trvProjectNavigation.SelectedNode = master.trvProjectNavigation.Nodes(0)
            Dim unit = CType(Detail(master).BuilderControl, WinControls.ProjectUnit.ProjectUnit_Builder)
            unit.tabcProjectUnit.SelectedTab = unit.tabCandidatePlots
            AsUser(mainWindow, Naming(Of WinControls.CandidatePlot.CandidatePlot_Builder)("CP-1"), Sub() ClickMenu(unit.tabCandidatePlots, "Add"))
            ' Each list item's Tag holds its candidate-plot row.
            Dim plot = CType(unit.lstvCandidatePlots.Items(0).Tag, PELTALINDataSet.CandidatePlotRow)
            ' Accepted directly on the row, so the Reject path has something to undo.
            plot.CandidatePlot_Accept = True
            unit.lstvCandidatePlots.Items(0).Selected = True
            ' Reject asks first, and Cancel is pressed.
            AsUser(mainWindow, Pressing("Cancel"), Sub() ClickMenu(unit.tabCandidatePlots, "Reject"))
            Assert.True(plot.CandidatePlot_Accept)
        End Using
    End Sub

    <Fact>
    Public Sub MacroPlot_WithAnElevationThatIsNoNumber_IsNotSaved()
        NewProject(withUnit:=True, withVisit:=True)
        Using host As New Form
            Dim master = ShowPane(host)
            Dim unitNode As TreeNode = master.trvProjectNavigation.Nodes(0)
            CType(unitNode, ProjectUnitNode).CheckNode()
            ' The unit's first child is Plot 1. Selecting it shows the macro-plot builder.
            master.trvProjectNavigation.SelectedNode = unitNode.Nodes(0)
            Dim plot = CType(Detail(master).BuilderControl, WinControls.MacroPlot.Macroplot_Builder)
            plot.txtElevation.Text = "12a"
            Dim saved As Boolean = True
            ' Save_Changes is called directly so its return value can be checked. Its message is
            ' recorded by AsUser.
            Dim messages = AsUser(host, Function(f) False, Sub() saved = plot.Save_Changes())
            Assert.False(saved)
            Assert.Equal({"A numeric field contains a value that is not a number."}, messages)
        End Using
    End Sub

    <Fact>
    Public Sub MacroPlotBuilder_ForAPlotNotInTheProject_EditsNoOtherPlot()
        Dim data = NewProject(withUnit:=True, withVisit:=True)
        Using host As New Form
            ' A builder for a GUID that no plot has.
            Dim plot As New WinControls.MacroPlot.Macroplot_Builder(Guid.NewGuid())
            host.Controls.Add(plot)
            host.Show()
            ' Its load finds no plot either, and logs that.
            ClosingTheErrorBox()
            ' Typing into the name box must not rename Plot 1 in the live set.
            Type(plot.txtName, "Plot 2")
        End Using
        Assert.Equal("Plot 1", data.MacroPlot.Single().MacroPlot_Name)
    End Sub

    <Fact>
    Public Sub MetadataBuilder_ForMetadataNotInTheProject_EditsNoOtherMetadata()
        Dim data = NewProject(withUnit:=True)
        Dim plan = data.MetaData.NewMetaDataRow()
        ' Original_GUID is the plan's own GUID.
        plan.MetaData_GUID = Guid.NewGuid() : plan.MetaData_Original_GUID = plan.MetaData_GUID : plan.MetaData_ProjectUnit_GUID = data.ProjectUnit.Single().ProjectUnit_GUID
        plan.MetaData_Name = "Plan 2020" : plan.MetaData_Date = New Date(2020, 1, 1) : plan.MetaData_lock = False
        data.MetaData.AddMetaDataRow(plan)
        ' A builder for a GUID that no metadata row has.
        Using builder As New WinControls.MetaData.MetaData_Builder(Guid.NewGuid())
            builder.Show()
            ' Its load finds no metadata either, and logs that.
            ClosingTheErrorBox()
            Type(builder.txtName, "Plan 2021")
        End Using
        ' The row added above keeps its name in the live set.
        Assert.Equal("Plan 2020", plan.MetaData_Name)
    End Sub

End Class
