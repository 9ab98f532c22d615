Imports System.Data.SqlServerCe
Imports System.IO
Imports PELTALIN.DataAccessModule.PELTALINDataAccess
Imports PELTALIN.DataCapture
Imports PELTALIN.DataCapture.WinControls.Species
Imports PELTALIN.DataCapture.WinForms
Imports PELTALIN.DataCapture.WinControls.BaseControls
Imports Xunit
Imports App = PELTALIN.DataCapture.My.MyApplication

''' <summary>
''' The jobs of the Species Management pane on a new local project: local species from the master
''' species list (shipped beside the program) and unknowns, a picklist, and the species report.
''' </summary>
Public Class SpeciesTests

    ''' <summary>
    ''' Creates a new SQL CE project file holding one registration unit, opens it as the current
    ''' data instance, and sets the App globals that the panes read. The unit is saved through a
    ''' first instance opened without a unit before the instance for that unit is opened.
    ''' </summary>
    Private Shared Function NewProject() As PELTALINDataSet
        Dim speciesFile As String = PELTALIN.Utilities.FileSystemTools.GetSpeciesFilePath
        ' Copies the species file shipped beside the test assembly only when none is there yet, so
        ' an existing file is kept.
        If Not File.Exists(speciesFile) Then File.Copy(Path.Combine(Path.GetDirectoryName(GetType(SpeciesTests).Assembly.Location), "MasterSpecies.SDF"), speciesFile)
        Dim projectFile As String = Path.Combine(Path.GetTempPath(), "Species_" & Guid.NewGuid().ToString("N") & ".sdf")
        ' CreateDatabase reports success as a Boolean. A False fails the test before anything else
        ' runs.
        Assert.True(SqlCeTools.CreateDatabase(projectFile))
        Dim info As New SqlCEDatabaseInfoObject(projectFile)
        Dim units As New PELTALINDataSet.RegistrationUnitDataTable
        ' The row is built in a standalone table and passed Nothing for its four optional columns.
        ' Only UpdateRegistrationUnit writes it to the file.
        Dim unit = units.AddRegistrationUnitRow(Guid.NewGuid(), "Unit", Nothing, Nothing, Nothing, Nothing)
        Dim factory = DataInstanceFactory.GetFactory(DatabaseInstanceType.SQLCE)
        Assert.True(factory.CreateNew(info, Nothing, False).UpdateRegistrationUnit(units, info.ConnectionString))
        App.CurrentPELTALINDataInstance = factory.CreateNew(info, unit, True)
        App.gbl_SqlDatabaseInfoObject = info
        App.gbl_UserAccessLevel = Permissions.gbl_CheckPermissions(info)
        App.gbl_RegistrationUnitGUID = unit.RegistrationUnit_GUID
        ' Takes the unit row from the loaded data set, not the standalone one. Single() requires
        ' the file to hold exactly one unit.
        App.gbl_RegistrationUnitRow = App.CurrentPELTALINDataInstance.DataSet.RegistrationUnit.Single()
        Dim data As PELTALINDataSet = App.CurrentPELTALINDataInstance.DataSet
        ' Single() throws unless exactly one life form is named "Undefined". The unknowns test
        ' compares new species against this GUID.
        App.gbl_UndefinedLifeFormGUID = data.LU_LifeForm.Single(Function(lifeForm) lifeForm.LU_LifeForm_Name = "Undefined").LU_LifeForm_GUID
        Return data
    End Function

    ''' <summary>The data of the unit as saved in the project file, read back.</summary>
    Private Shared Function Saved() As PELTALINDataSet
        ' Opens a fresh instance on the same file, so assertions see what was written rather than
        ' the rows in memory.
        Return DataInstanceFactory.GetFactory(DatabaseInstanceType.SQLCE).CreateNew(App.gbl_SqlDatabaseInfoObject, App.gbl_RegistrationUnitRow, True).DataSet
    End Function

    ''' <summary>
    ''' Chooses the species in the Local Species Creator and adds it; returns the number of master
    ''' species the creator lists afterwards.
    ''' </summary>
    Private Shared Function AddFromMasterList(ByVal symbol As String) As Integer
        ' The creator is shown because its grid is filled only once it is on screen, and Using
        ' disposes it after the save.
        Using creator As New LocalSpecies_Creator()
            creator.Show()
            Dim grid As DataGridView = CType(creator.Controls.Find("dtgMasterSpecies", True)(0), DataGridView)
            ' Clears the default selection, so only the requested species is saved.
            grid.ClearSelection()
            ' Single() throws unless exactly one grid row carries the symbol.
            grid.Rows.Cast(Of DataGridViewRow).Single(Function(row) CType(CType(row.DataBoundItem, DataRowView).Row, PELTALINDataSet.MasterSpeciesRow).MasterSpecies_Symbol = symbol).Selected = True
            Click(creator, "btnSave")
            ' Read after the save, when the added species has left the grid: 9 master species
            ' leave 8.
            Return grid.Rows.Count
        End Using
    End Function

    Private Shared Sub Click(ByVal form As Control, ByVal buttonName As String)
        ' Searches every nested control. (0) throws if no control has the name, and CType throws
        ' if it is not a Button.
        CType(form.Controls.Find(buttonName, True)(0), Button).PerformClick()
    End Sub

    <Fact>
    Public Sub MasterSpeciesChosenInTheCreator_BecomeLocalSpeciesWithTheirLifeForm()
        Dim data As PELTALINDataSet = NewProject()
        ' The shipped master species file holds 9 species.
        Assert.Equal(9, data.MasterSpecies.Count)
        ' The species added leaves the list of master species still to choose.
        Assert.Equal(8, AddFromMasterList("PIPO"))
        ' Writes the pending local species rows to the project file and reports success, so
        ' Saved() below reads them.
        Assert.True(App.CurrentPELTALINDataInstance.UpdateLocalSpecies())

        Dim pine = Saved().LocalSpecies.Single()
        Assert.Equal("PIPO", pine.LocalSpecies_Symbol)
        Assert.Equal("ponderosa pine", pine.LocalSpecies_CommonName)
        Assert.Equal("Tree", pine.LU_LifeFormRow.LU_LifeForm_Name)
    End Sub

    <Fact>
    Public Sub LocalSpeciesGrid_ShowsTheFormattedColumnsOnceTheBuilderIsShown()
        NewProject()
        AddFromMasterList("PIPO")
        ' The builder is a control, so it needs a host form to be shown and its grid formatted.
        Using host As New Form, builder As New LocalSpecies_Builder()
            host.Controls.Add(builder)
            host.Show()
            ' Lets the queued load and layout messages run before the columns are read.
            Application.DoEvents()
            Dim grid As DataGridView = CType(builder.Controls.Find("dtgLocalSpecies", True)(0), DataGridView)
            ' Columns in the order the user sees them: hidden ones left out and the rest ordered
            ' by DisplayIndex rather than by their position in the collection.
            Dim shown = grid.Columns.Cast(Of DataGridViewColumn).Where(Function(c) c.Visible).OrderBy(Function(c) c.DisplayIndex).ToList()
            Assert.Equal({"Symbol", "ITIS TSN", "Scientific Name", "Common Name", "Preferred Lifeform", "LifeCycle"}, shown.Select(Function(c) c.HeaderText))
            ' shown(4) is the Preferred Lifeform column. FormattedValue gives the displayed life
            ' form name rather than the stored value.
            Assert.Equal("Tree", grid.Rows(0).Cells(shown(4).Index).FormattedValue)
        End Using
    End Sub

    <Fact>
    Public Sub SpeciesPane_IsBuiltAgainAfterSwitchingAreas()
        NewProject()
        Using mainWindow As New DataCaptureBase
            mainWindow.Show()
            ' Species, then Project, then Species again: the last step makes the pane come back
            ' after it was left.
            For Each area As TabPage In {mainWindow.nvpSpeciesManagement, mainWindow.nvpProjectManagement, mainWindow.nvpSpeciesManagement}
                mainWindow.mainNavigationbar.SelectedTab = area
                Application.DoEvents()
            Next
            ' The builder that is current after returning has to be a live, visible
            ' LocalSpecies_Builder.
            Dim builder = mainWindow.uctSpeciesManagementDetail.BuilderControl
            Assert.IsType(Of LocalSpecies_Builder)(builder)
            Assert.False(builder.IsDisposed)
            Assert.True(builder.Visible)
        End Using
    End Sub

    <Fact>
    Public Sub ImportedSpeciesFile_ShowsItsPickListInTheTree_WithNoLoggedError()
        Dim data As PELTALINDataSet = NewProject()
        AddFromMasterList("PIPO")
        ' One pick list holding the one local species, so the export has a list to write.
        Dim pickList = data.SpeciesPickList.AddSpeciesPickListRow(Guid.NewGuid(), "Trees", Nothing, Nothing, Nothing, Nothing, App.gbl_RegistrationUnitRow)
        data.MM_LocalSpecies_SpeciesPickList.AddMM_LocalSpecies_SpeciesPickListRow(pickList, data.LocalSpecies.Single())
        Dim file As String = Path.Combine(Path.GetTempPath(), "Species_" & Guid.NewGuid().ToString("N") & ".xml")
        ' The log text from before the test. Only what is written after it is checked below, so
        ' earlier errors do not count.
        Dim logged As String = LoggedErrors()
        Using mainWindow As New DataCaptureBase
            mainWindow.Show()
            mainWindow.mainNavigationbar.SelectedTab = mainWindow.nvpSpeciesManagement
            Application.DoEvents()
            ' The export handler is not public, so it is found by name through reflection and
            ' invoked on the detail control with a null sender.
            AsUser(mainWindow, file, Sub() GetType(SpeciesManagementDetail).GetMethod("mnbExport_Activate", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(mainWindow.uctSpeciesManagementDetail, {Nothing, EventArgs.Empty}))
            ' The file's pick list is new to the project once the project's own is renamed.
            pickList.SpeciesPickList_Name = "Shrubs"
            AsUser(mainWindow, file, Sub() GetType(SpeciesManagementDetail).GetMethod("mnbImport_Activate", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(mainWindow.uctSpeciesManagementDetail, {Nothing, EventArgs.Empty}))
            ' Node names are sorted, so the order of the tree does not matter. Both the renamed
            ' list and the imported one must appear.
            Assert.Equal({"Shrubs", "Trees"}, mainWindow.uctSpeciesManagementMaster.trvSpeciesLists.Nodes.Cast(Of TreeNode).Select(Function(node) node.Text).OrderBy(Function(name) name))
        End Using
        ' Substring keeps only the text added to the log since the test began. An absent log
        ' counts as empty, with length 0.
        Assert.DoesNotContain("An error has occurred", LoggedErrors().Substring(logged.Length))
    End Sub

    ''' <summary>What the error module has written to its error log, as it named the log when first used.</summary>
    Friend Shared Function LoggedErrors() As String
        ' Joins the error module's private static ErrorDirectory directly to the entry assembly's
        ' name and "Log.txt", so that directory string has to end with a separator.
        Dim errorLog As String = GetType(PELTALIN.ErrorModule.ExceptionHandling).Assembly.GetType("PELTALIN.ErrorModule.FileManagement").GetField("ErrorDirectory", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Static).GetValue(Nothing).ToString & Reflection.Assembly.GetEntryAssembly().GetName().Name & "Log.txt"
        ' A log that was never written reads as an empty string, so the caller's Substring still
        ' works.
        Return If(IO.File.Exists(errorLog), IO.File.ReadAllText(errorLog), "")
    End Function

    ''' <summary>
    ''' Runs a menu job as the user does: types the file name into the file dialog it opens and
    ''' answers OK (or Yes) to its messages.
    ''' </summary>
    Private Shared Sub AsUser(ByVal window As Form, ByVal file As String, ByVal job As Action)
        ' Unlike AnsweringFileDialog, this closes nothing. On every new form it fills any editable
        ' name box and clicks its OK, Yes, Open or Save button.
        Using user As New Timer With {.Interval = 200}
            AddHandler user.Tick, Sub()
                                      Dim top As Form = Application.OpenForms(Application.OpenForms.Count - 1)
                                      ' Nothing to answer while the main window is still the
                                      ' newest form.
                                      If top Is window Then Return
                                      Dim name = FindAll(Of ComboBox)(top).FirstOrDefault(Function(c) c.DropDownStyle = ComboBoxStyle.DropDown)
                                      If name IsNot Nothing Then name.Text = file
                                      ' Ampersands are removed first, because a mnemonic such as
                                      ' "&Yes" would not match. First() throws on a form with none
                                      ' of these buttons.
                                      FindAll(Of Button)(top).First(Function(b) {"OK", "Yes", "Open", "Save"}.Contains(b.Text.Replace("&", ""))).PerformClick()
                                  End Sub
            user.Start()
            job()
        End Using
    End Sub

    <Fact>
    Public Sub AddUnknowns_NumbersThemAfterTheHighestUnknown()
        NewProject()
        ' Adds 2 unknowns, then 1 more. The second batch has to continue from the highest number
        ' of the first, giving three symbols in a row.
        For Each count As String In {"2", "1"}
            Using dialog As New SpeciesAddUnknowns()
                dialog.Show()
                dialog.Controls.Find("txtCount", True)(0).Text = count
                Click(dialog, "btnOK")
            End Using
        Next
        Assert.True(App.CurrentPELTALINDataInstance.UpdateLocalSpecies())

        Dim unknowns = Saved().LocalSpecies.OrderBy(Function(row) row.LocalSpecies_Symbol).ToList()
        Assert.Equal({"UNK_002", "UNK_003", "UNK_004"}, unknowns.Select(Function(row) row.LocalSpecies_Symbol))
        ' Unknowns have no master species, so each one gets the Undefined life form that
        ' NewProject looked up.
        Assert.All(unknowns, Sub(row) Assert.Equal(App.gbl_UndefinedLifeFormGUID, row.LocalSpecies_PreferedLifeForm_GUID))
    End Sub

    <Fact>
    Public Sub IdentifyingAnUnknown_LinksItToTheMasterSpeciesAndDropsItsAuxSpecies()
        Dim data As PELTALINDataSet = NewProject()
        Using dialog As New SpeciesAddUnknowns()
            dialog.Show()
            dialog.Controls.Find("txtCount", True)(0).Text = "2"
            Click(dialog, "btnOK")
        End Using
        ' The creator is given the unknown row, so saving identifies that unknown instead of
        ' adding a new species.
        Using creator As New LocalSpecies_Creator(data.LocalSpecies.Single(Function(row) row.LocalSpecies_Symbol = "UNK_002"))
            creator.Show()
            Dim grid As DataGridView = CType(creator.Controls.Find("dtgMasterSpecies", True)(0), DataGridView)
            grid.ClearSelection()
            grid.Rows.Cast(Of DataGridViewRow).Single(Function(row) CType(CType(row.DataBoundItem, DataRowView).Row, PELTALINDataSet.MasterSpeciesRow).MasterSpecies_Symbol = "BRTE").Selected = True
            Click(creator, "btnSave")
        End Using
        Assert.True(App.CurrentPELTALINDataInstance.UpdateLocalSpecies())

        Dim reopened As PELTALINDataSet = Saved()
        ' UNK_002 now carries the symbol of the chosen master species, while UNK_003 stays an
        ' unknown.
        Assert.Equal({"BRTE", "UNK_003"}, reopened.LocalSpecies.Select(Function(row) row.LocalSpecies_Symbol).OrderBy(Function(symbol) symbol))
        ' Only UNK_003 keeps an aux species row. The identified unknown's row is removed.
        Assert.Equal("UNK_003", reopened.AuxSpecies.Single().AuxSpecies_Symbol)
    End Sub

    <Fact>
    Public Sub IdentifyingAnUnknown_WithNoSpeciesOrOneWithoutALifeForm_KeepsTheUnknownAndItsAuxSpecies()
        Dim data As PELTALINDataSet = NewProject()
        Using dialog As New SpeciesAddUnknowns()
            dialog.Show()
            dialog.Controls.Find("txtCount", True)(0).Text = "2"
            Click(dialog, "btnOK")
        End Using
        Dim unknown = data.LocalSpecies.Single(Function(row) row.LocalSpecies_Symbol = "UNK_002")
        ' Clears the default life form of BRTE in memory only, so the second save below has a
        ' species without one.
        data.MasterSpecies.Single(Function(row) row.MasterSpecies_Symbol = "BRTE").SetMasterSpecies_DefaultLifeFormGUIDNull()
        Using creator As New LocalSpecies_Creator(unknown)
            creator.Show()
            Dim grid As DataGridView = CType(creator.Controls.Find("dtgMasterSpecies", True)(0), DataGridView)
            ' Apply with no species chosen, then with one that has no life form.
            grid.ClearSelection()
            Click(creator, "btnSave")
            ' Each failed save raises an error box, which has to be closed before the test can go
            ' on.
            ProjectManagementTests.ClosingTheErrorBox()
            grid.Rows.Cast(Of DataGridViewRow).Single(Function(row) CType(CType(row.DataBoundItem, DataRowView).Row, PELTALINDataSet.MasterSpeciesRow).MasterSpecies_Symbol = "BRTE").Selected = True
            Click(creator, "btnSave")
            ProjectManagementTests.ClosingTheErrorBox()
            ' Both saves fail, so the creator stays open.
            Assert.True(creator.Visible)
        End Using
        Assert.True(App.CurrentPELTALINDataInstance.UpdateLocalSpecies())

        Dim reopened As PELTALINDataSet = Saved()
        Dim kept = reopened.LocalSpecies.Single(Function(row) row.LocalSpecies_Symbol = "UNK_002")
        Assert.True(kept.IsLocalSpecies_MasterSpeciesGUIDNull())
        Assert.Equal("UNK_002", kept.AuxSpeciesRow.AuxSpecies_Symbol)
        ' Both unknowns keep their aux species, because neither save went through.
        Assert.Equal(2, reopened.AuxSpecies.Count)
    End Sub

    <Fact>
    Public Sub SpeciesAssignedInThePickListBuilder_AreSavedInThePickList()
        Dim data As PELTALINDataSet = NewProject()
        AddFromMasterList("ABCO")
        ' The row is built with NewSpeciesPickListRow and its fields set before it is added to the
        ' table.
        Dim pickList = data.SpeciesPickList.NewSpeciesPickListRow()
        pickList.SpeciesPickList_GUID = Guid.NewGuid() : pickList.SpeciesPickList_Name = "Trees"
        pickList.SpeciesPickList_RegistrationUnitGUID = App.gbl_RegistrationUnitGUID
        data.SpeciesPickList.AddSpeciesPickListRow(pickList)

        Using host As New Form, builder As New SpeciesPickList_Builder(pickList, False)
            host.Controls.Add(builder)
            host.Show()
            Click(builder, "btnAssignSelectedSpecies")
            ' Save_Changes returns True on success. After it, the link has to be in the project
            ' file, not only in memory.
            Assert.True(builder.Save_Changes())
        End Using
        Dim assigned = Saved().MM_LocalSpecies_SpeciesPickList.Single()
        Assert.Equal(pickList.SpeciesPickList_GUID, assigned.MM_SpeciesPickList_GUID)
    End Sub

    <Fact>
    Public Sub SpeciesReportDisplay_ShowsTheRowsOfASmallSpeciesTable()
        Dim report As New FFIspeciesDataSet
        For Each symbol As String In {"ABCO", "PIPO"}
            Dim row = report.LocalSpeciesForReport.NewLocalSpeciesForReportRow()
            row.LocalSpecies_Symbol = symbol : row.PickList = "Trees"
            report.LocalSpeciesForReport.AddLocalSpeciesForReportRow(row)
        Next
        ' The first argument names the report layout resource and the third the pick list, which
        ' also makes up the window title.
        Using display As New SpeciesReportDisplay("PELTALIN.DataCapture.SpeciesReport.rdlc", report.LocalSpeciesForReport, "Trees")
            display.Show()
            Assert.Equal("Trees Picklist Species Report", display.Text)
            Dim grid As DataGridView = FindGrid(display)
            Dim symbolColumn As DataGridViewColumn = grid.Columns.Cast(Of DataGridViewColumn).Single(Function(c) c.HeaderText = "Symbol")
            ' The rows show in the order they were added to the table.
            Assert.Equal({"ABCO", "PIPO"}, grid.Rows.Cast(Of DataGridViewRow).Select(Function(r) CStr(r.Cells(symbolColumn.Index).Value)))
        End Using
    End Sub

    <Fact>
    Public Sub ReplaceSpeciesInMethodData_OfAVisit_PutsTheNewSpeciesInItsRows()
        Dim visit As PELTALINDataSet.SampleEventRow = Nothing
        AnalysisTests.NewProject(visit)
        ' AnalysisTests.NewProject opens the project, and these globals are set from that project
        ' the way NewProject in this class sets them.
        App.gbl_RegistrationUnitGUID = App.CurrentPELTALINDataInstance.DataSet.RegistrationUnit.Single().RegistrationUnit_GUID
        App.gbl_UserAccessLevel = Permissions.gbl_CheckPermissions(App.CurrentPELTALINDataInstance)
        AddFromMasterList("PIPO") : AddFromMasterList("ABCO")
        ' Maps each symbol to its GUID. Two species with the same symbol would make ToDictionary
        ' throw.
        Dim species = App.CurrentPELTALINDataInstance.DataSet.LocalSpecies.ToDictionary(Function(row) row.LocalSpecies_Symbol, Function(row) row.LocalSpecies_GUID)
        ' A cover method (its data type GUID is the local species one) whose rows name a species,
        ' with a row of each species on the visit.
        Dim pm = App.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet
        ' Constraints are off, so method and attribute rows can be added without the related
        ' protocol rows they would otherwise need.
        pm.EnforceConstraints = False
        Dim method = pm.Method.AddMethodRow(Guid.NewGuid(), Nothing, "Cover", "", 0, False, "English", True, False, 1)
        Dim field = pm.MethodAttribute.NewMethodAttributeRow()
        field.MethodAtt_GUID = Guid.NewGuid() : field.MethodAtt_Method_GUID = method.Method_GUID : field.MethodAtt_FieldName = "Spp_GUID"
        field.MethodAtt_DataType_GUID = New Guid("80859F74-8B8D-4D47-9110-BF154E06F5F1") : field.MethodAtt_Order = 1
        pm.MethodAttribute.AddMethodAttributeRow(field)
        ' Builds the data tables for the protocol methods and returns 0 here. A method named
        ' "Cover" gets the tables Cover_Sample and Cover_Attribute used below.
        Assert.Equal(0, App.CurrentPELTALINDataInstance.InitializeDatabaseProtocolStructure())
        ' Opens a new connection for each statement and binds values as @p0, @p1 and so on, in
        ' array order. ExecuteScalar returns the first column of the first row, or Nothing for an
        ' INSERT.
        Dim run = Function(sql As String, values As Object()) As Object
                      Using connection As New SqlCeConnection(App.CurrentPELTALINDataInstance.ConnectionString()), command As New SqlCeCommand(sql, connection)
                          connection.Open()
                          For index As Integer = 0 To values.Length - 1
                              command.Parameters.AddWithValue("@p" & index, values(index))
                          Next
                          Return command.ExecuteScalar()
                      End Using
                  End Function
        Dim sampleGuid As Guid = Guid.NewGuid()
        ' One sample row on the visit, holding two attribute rows: one of PIPO and one of ABCO.
        run("INSERT INTO [Cover_Sample] (SampleData_SampleRow_GUID, SampleData_SampleEvent_GUID) VALUES (@p0, @p1)", {sampleGuid, visit.SampleEvent_GUID})
        For Each symbol As String In {"PIPO", "ABCO"}
            run("INSERT INTO [Cover_Attribute] (AttributeData_DataRow_GUID, AttributeData_SampleRow_GUID, Spp_GUID) VALUES (@p0, @p1, @p2)", {Guid.NewGuid(), sampleGuid, species(symbol)})
        Next

        Using dialog As New SpeciesReplacement(), user As New Timer With {.Interval = 200}
            dialog.Show()
            ' FindAll walks the dialog's controls depth first, so the combo boxes are indexed in
            ' that order.
            Dim combos = FindAll(Of ComboBox)(dialog)
            combos(0).SelectedIndex = 0 : combos(1).SelectedIndex = 2 : combos(2).SelectedIndex = 0
            ' The item whose text begins with PIPO is chosen as the species to replace, and ABCO
            ' below as its replacement.
            combos(3).SelectedItem = combos(3).Items.Cast(Of Object).Single(Function(item) item.ToString.StartsWith("PIPO"))
            combos(4).SelectedItem = combos(4).Items.Cast(Of Object).Single(Function(item) item.ToString.StartsWith("ABCO"))
            ' The user answers OK to the question and to the count of rows changed.
            AddHandler user.Tick, Sub()
                                      Dim top As Form = Application.OpenForms(Application.OpenForms.Count - 1)
                                      ' Any form other than the dialog is a message, and it is
                                      ' answered with OK.
                                      If top IsNot dialog Then FindAll(Of Button)(top).First(Function(b) b.Text.Replace("&", "") = "OK").PerformClick()
                                  End Sub
            user.Start()
            FindAll(Of Button)(dialog).Single(Function(b) b.Text = "Replace").PerformClick()
        End Using
        ' The PIPO row becomes ABCO and the ABCO row keeps it, so 2 rows name ABCO.
        Assert.Equal(2L, CLng(run("SELECT COUNT(*) FROM [Cover_Attribute] WHERE Spp_GUID = @p0", {species("ABCO")})))
    End Sub

    <Fact>
    Public Sub ReplaceSpecies_OfAVisit_AlsoReplacesTheSpeciesHeldInItsSampleRows()
        Dim visit As PELTALINDataSet.SampleEventRow = Nothing
        AnalysisTests.NewProject(visit)
        ' A method whose species is a sample attribute, with one sample row of the old species.
        Dim pm = App.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet
        pm.EnforceConstraints = False
        ' The species field is a sample attribute this time, so the Quadrat_Sample table created
        ' below has a Spp_GUID column.
        Dim method = pm.Method.AddMethodRow(Guid.NewGuid(), Nothing, "Quadrat", "", 0, False, "English", True, False, 1)
        Dim field = pm.SampleAttribute.NewSampleAttributeRow()
        field.SampleAtt_GUID = Guid.NewGuid() : field.SampleAtt_Method_GUID = method.Method_GUID : field.SampleAtt_FieldName = "Spp_GUID"
        field.SampleAtt_DataType_GUID = New Guid("80859F74-8B8D-4D47-9110-BF154E06F5F1") : field.SampleAtt_Order = 1
        pm.SampleAttribute.AddSampleAttributeRow(field)
        Assert.Equal(0, App.CurrentPELTALINDataInstance.InitializeDatabaseProtocolStructure())
        ' Two new GUIDs that belong to no species: the replacement works on the stored values
        ' alone.
        Dim oldSpecies As Guid = Guid.NewGuid(), newSpecies As Guid = Guid.NewGuid()
        Using connection As New SqlCeConnection(App.CurrentPELTALINDataInstance.ConnectionString()), command As New SqlCeCommand("INSERT INTO [Quadrat_Sample] (SampleData_SampleRow_GUID, SampleData_SampleEvent_GUID, Spp_GUID) VALUES (@p0, @p1, @p2)", connection)
            connection.Open()
            command.Parameters.AddWithValue("@p0", Guid.NewGuid()) : command.Parameters.AddWithValue("@p1", visit.SampleEvent_GUID) : command.Parameters.AddWithValue("@p2", oldSpecies)
            command.ExecuteNonQuery()
            ' The call returns 1, for the one sample row holding the old species.
            Assert.Equal(1, App.CurrentPELTALINDataInstance.ReplaceGuidInMethodAndSampleEvent(method.Method_GUID, visit.SampleEvent_GUID, oldSpecies, newSpecies, field.SampleAtt_DataType_GUID))
            command.CommandText = "SELECT Spp_GUID FROM [Quadrat_Sample]"
            Assert.Equal(newSpecies, command.ExecuteScalar())
        End Using
    End Sub

    <Fact>
    Public Sub ImportedSpeciesFile_LinksTheSpeciesInEachOfItsNewPickLists()
        Dim data As PELTALINDataSet = NewProject()
        AddFromMasterList("PIPO")
        For Each name As String In {"Trees", "Conifers"}
            ' Both pick lists link the one local species, so the import has to make two links.
            data.MM_LocalSpecies_SpeciesPickList.AddMM_LocalSpecies_SpeciesPickListRow(data.SpeciesPickList.AddSpeciesPickListRow(Guid.NewGuid(), name, Nothing, Nothing, Nothing, Nothing, App.gbl_RegistrationUnitRow), data.LocalSpecies.Single())
        Next
        Dim file As String = Path.Combine(Path.GetTempPath(), "Species_" & Guid.NewGuid().ToString("N") & ".xml")
        Using mainWindow As New DataCaptureBase
            mainWindow.Show()
            mainWindow.mainNavigationbar.SelectedTab = mainWindow.nvpSpeciesManagement
            Application.DoEvents()
            AsUser(mainWindow, file, Sub() GetType(SpeciesManagementDetail).GetMethod("mnbExport_Activate", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(mainWindow.uctSpeciesManagementDetail, {Nothing, EventArgs.Empty}))
            ' Both pick lists of the file are new to the project once the project's own are renamed.
            For Each pickList In data.SpeciesPickList.ToList()
                ' The suffix makes each of the project's own lists differ from the list in the
                ' file, and it also tells them apart when checking below.
                pickList.SpeciesPickList_Name &= " (old)"
            Next
            AsUser(mainWindow, file, Sub() GetType(SpeciesManagementDetail).GetMethod("mnbImport_Activate", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(mainWindow.uctSpeciesManagementDetail, {Nothing, EventArgs.Empty}))
        End Using
        ' The lists whose names do not end in " (old)" are the ones the import added.
        Dim imported = Saved().SpeciesPickList.Where(Function(pickList) Not pickList.SpeciesPickList_Name.EndsWith(" (old)")).ToList()
        Assert.Equal(2, imported.Count)
        ' Each imported list has to link exactly one species.
        Assert.All(imported, Sub(pickList) Assert.Single(pickList.GetMM_LocalSpecies_SpeciesPickListRows()))
    End Sub

    <Fact>
    Public Sub ImportedSpeciesFile_OfAnotherSchemaVersion_IsRefused()
        Dim data As PELTALINDataSet = NewProject()
        AddFromMasterList("PIPO")
        Dim pickList = data.SpeciesPickList.AddSpeciesPickListRow(Guid.NewGuid(), "Trees", Nothing, Nothing, Nothing, Nothing, App.gbl_RegistrationUnitRow)
        data.MM_LocalSpecies_SpeciesPickList.AddMM_LocalSpecies_SpeciesPickListRow(pickList, data.LocalSpecies.Single())
        Dim file As String = Path.Combine(Path.GetTempPath(), "Species_" & Guid.NewGuid().ToString("N") & ".xml")
        Using mainWindow As New DataCaptureBase
            mainWindow.Show()
            mainWindow.mainNavigationbar.SelectedTab = mainWindow.nvpSpeciesManagement
            Application.DoEvents()
            AsUser(mainWindow, file, Sub() GetType(SpeciesManagementDetail).GetMethod("mnbExport_Activate", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(mainWindow.uctSpeciesManagementDetail, {Nothing, EventArgs.Empty}))
            ' The file keeps the schema name but comes from an older schema version.
            Dim exported As New DataSet
            exported.ReadXml(file)
            ' Only the version value changes, and WriteSchema keeps the schema in the file, so the
            ' file still reads as before apart from its version.
            exported.Tables("Schema_Version").Rows(0)("Schema_Version") = "0.0.0.1"
            exported.WriteXml(file, XmlWriteMode.WriteSchema)
            pickList.SpeciesPickList_Name = "Shrubs"
            AsUser(mainWindow, file, Sub() GetType(SpeciesManagementDetail).GetMethod("mnbImport_Activate", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(mainWindow.uctSpeciesManagementDetail, {Nothing, EventArgs.Empty}))
        End Using
        ' The import is refused, so the project still holds only its renamed list and no "Trees"
        ' list from the file.
        Assert.Equal({"Shrubs"}, data.SpeciesPickList.Select(Function(row) row.SpeciesPickList_Name))
    End Sub

    <Fact>
    Public Sub CancelInThePickListDialog_LeavesTheEditedListAsItWas()
        Dim data As PELTALINDataSet = NewProject()
        Dim pickList = data.SpeciesPickList.AddSpeciesPickListRow(Guid.NewGuid(), "Trees", "", "", "", "", App.gbl_RegistrationUnitRow)
        Using dialog As New AddEditPickList(pickList)
            dialog.Show()
            ' Types the new name into the dialog, so Cancel has an edit to undo.
            ProjectManagementTests.Type(dialog.Controls.Find("txtName", True)(0), "Shrubs")
            Click(dialog, "btnCancel")
        End Using
        ' The name on the row is still the one from before the dialog opened.
        Assert.Equal("Trees", pickList.SpeciesPickList_Name)
    End Sub

    <Fact>
    Public Sub NewPickListDialog_ClosedWithItsCloseBox_LeavesNoPickList()
        Dim data As PELTALINDataSet = NewProject()
        ' Without a row, the dialog is making a new pick list. It is closed through its close box,
        ' not a button.
        Using dialog As New AddEditPickList()
            dialog.Show()
            dialog.Close()
        End Using
        ' Deleted rows are left out, so a pick list that was added and then deleted still counts
        ' as none.
        Assert.Empty(data.SpeciesPickList.Where(Function(row) row.RowState <> DataRowState.Deleted))
    End Sub

    <Fact>
    Public Sub CopiedPickList_GetsTheSpeciesStillLinkedToTheOriginal()
        Dim data As PELTALINDataSet = NewProject()
        AddFromMasterList("ABCO")
        AddFromMasterList("PIPO")
        Dim pickList = data.SpeciesPickList.AddSpeciesPickListRow(Guid.NewGuid(), "Trees", Nothing, Nothing, Nothing, Nothing, App.gbl_RegistrationUnitRow)
        For Each species In data.LocalSpecies.ToList()
            data.MM_LocalSpecies_SpeciesPickList.AddMM_LocalSpecies_SpeciesPickListRow(pickList, species)
        Next
        ' Saving makes both links Unchanged, so the Delete below marks a link as Deleted instead
        ' of removing it from the table.
        Assert.True(App.CurrentPELTALINDataInstance.UpdateLocalSpecies())
        ' One species is taken off the list and not saved yet.
        data.MM_LocalSpecies_SpeciesPickList(0).Delete()
        Dim copy = data.SpeciesPickList.AddSpeciesPickListRow(Guid.NewGuid(), "Trees 2", Nothing, Nothing, Nothing, Nothing, App.gbl_RegistrationUnitRow)
        Using builder As New SpeciesPickList_Builder(pickList, False)
            ' Copies the links of the original list to the copy. Only the link that has not been
            ' deleted must come across.
            builder.CopyPicklistRecords(pickList, copy)
        End Using
        Assert.Single(copy.GetMM_LocalSpecies_SpeciesPickListRows())
    End Sub

    <Fact>
    Public Sub SwitchToLocalSpecies_CancelledAtTheSavePrompt_StaysOnThePickList()
        Dim data As PELTALINDataSet = NewProject()
        Dim pickList = data.SpeciesPickList.AddSpeciesPickListRow(Guid.NewGuid(), "Trees", "", "", "", "", App.gbl_RegistrationUnitRow)
        ' Saves the new list, so the rename below is the only pending change and causes the save
        ' prompt.
        Assert.True(App.CurrentPELTALINDataInstance.UpdateLocalSpecies())
        Using mainWindow As New DataCaptureBase
            mainWindow.Show()
            mainWindow.mainNavigationbar.SelectedTab = mainWindow.nvpSpeciesManagement
            Application.DoEvents()
            Dim master = mainWindow.uctSpeciesManagementMaster
            Dim rdoEditLocalSpecies = CType(master.Controls.Find("rdoEditLocalSpecies", True)(0), RadioButton)
            Dim rdoEditPicklists = CType(master.Controls.Find("rdoEditPicklists", True)(0), RadioButton)
            rdoEditPicklists.PerformClick()
            pickList.SpeciesPickList_Name = "Shrubs"
            ' The function clicks Cancel on a form that has one and returns whether it did, which
            ' tells AsUser the form has been answered.
            ProjectManagementTests.AsUser(mainWindow, Function(f)
                                                          Dim cancel = f.Controls.OfType(Of Button).FirstOrDefault(Function(b) b.Text.Replace("&", "") = "Cancel")
                                                          If cancel IsNot Nothing Then cancel.PerformClick()
                                                          Return cancel IsNot Nothing
                                                      End Function, Sub() rdoEditLocalSpecies.PerformClick())
            ' Cancelling the prompt keeps the pick list mode chosen and the species list tree
            ' enabled.
            Assert.True(rdoEditPicklists.Checked)
            Assert.False(rdoEditLocalSpecies.Checked)
            Assert.True(master.trvSpeciesLists.Enabled)
        End Using
    End Sub

    ''' <summary>
    ''' Collects every nested control of type T, depth first. Each child comes before its own
    ''' descendants, and callers index into that order.
    ''' </summary>
    Private Shared Function FindAll(Of T As Control)(ByVal parent As Control) As List(Of T)
        Dim found As New List(Of T)
        For Each child As Control In parent.Controls
            If TypeOf child Is T Then found.Add(CType(child, T))
            found.AddRange(FindAll(Of T)(child))
        Next
        Return found
    End Function

    ''' <summary>
    ''' Returns the first DataGridView found depth first, or Nothing when the tree has none.
    ''' </summary>
    Private Shared Function FindGrid(ByVal parent As Control) As DataGridView
        For Each child As Control In parent.Controls
            If TypeOf child Is DataGridView Then Return CType(child, DataGridView)
            Dim grid As DataGridView = FindGrid(child)
            If grid IsNot Nothing Then Return grid
        Next
        Return Nothing
    End Function

End Class
