Imports PELTALIN.DataAccessModule.PELTALINDataAccess
Imports PELTALIN.DataCapture.FuelConstants
Imports PELTALIN.DataCapture.WinControls.BaseControls
Imports PELTALIN.DataCapture.WinControls.DataEntry
Imports Xunit
Imports App = PELTALIN.DataCapture.My.MyApplication

''' <summary>
''' Data entry with the protocols of Data/sample.pmd on a new local project: rows are entered in a
''' method grid as the user enters them (the row for new records, typed and picked values), saved
''' with the SAVE button and read back from the project file.
''' </summary>
Public Class SurfaceFuelsTests

    ''' <summary>
    ''' A new local project whose visit holds the named protocols of Data/sample.pmd, imported
    ''' through Project Management → Utilities → Import Protocols as the user imports it.
    ''' </summary>
    Friend Shared Function VisitWithSampleProtocols(ByVal ParamArray protocols As String()) As PELTALINDataSet.SampleEventRow
        Dim data = ProjectManagementTests.NewProject(withUnit:=True, withVisit:=True)
        Dim file As String = IO.Path.Combine(IO.Path.GetDirectoryName(GetType(SurfaceFuelsTests).Assembly.Location), "Data", "sample.pmd")
        Using host As New Form
            Dim master = ProjectManagementTests.ShowPane(host)
            Dim messages = ProjectManagementTests.AsUser(host,
                Function(f)
                    ' The file dialog gets the file name and Open; the question before the import, Yes.
                    Dim name = Descendants(f).OfType(Of ComboBox)().FirstOrDefault(Function(c) c.DropDownStyle = ComboBoxStyle.DropDown)
                    If name IsNot Nothing Then name.Text = file
                    Dim button = Descendants(f).OfType(Of Button)().FirstOrDefault(Function(b) b.Text.Replace("&", "") = If(name Is Nothing, "Yes", "Open"))
                    If button IsNot Nothing Then button.PerformClick()
                    Return button IsNot Nothing
                End Function,
                Sub() ProjectManagementTests.ClickMenu(master, "Utilities", "Import Protocols"))
            Assert.StartsWith("Import Successful", messages.Last())
        End Using
        Dim visit = data.SampleEvent.Single()
        For Each protocol In App.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.Protocol.Where(Function(p) protocols.Contains(p.Protocol_Name))
            data.MM_SampleEvent_Protocol.AddMM_SampleEvent_ProtocolRow(visit, protocol.Protocol_GUID)
        Next
        Assert.True(App.CurrentPELTALINDataInstance.UpdateDatabase())
        Return visit
    End Function

    ''' <summary>The visit opened in the Data Entry pane as a click on its tree node opens it, and its control of type T.</summary>
    Private Shared Function OpenVisit(Of T As Control)(ByVal visit As PELTALINDataSet.SampleEventRow) As T
        Dim detail As New DataCaptureDetail With {.Dock = DockStyle.Fill}
        Dim host As New Form
        host.Controls.Add(detail)
        host.Show()
        Assert.True(detail.EditElement(visit))
        Application.DoEvents()
        Return Descendants(detail).OfType(Of T)().Single()
    End Function

    ''' <summary>The visit again, from a new instance of the project file.</summary>
    Private Shared Function Reopened(ByVal visit As PELTALINDataSet.SampleEventRow) As PELTALINDataSet.SampleEventRow
        App.CurrentPELTALINDataInstance = DataInstanceFactory.GetFactory(DatabaseInstanceType.SQLCE).CreateNew(App.gbl_SqlDatabaseInfoObject, App.gbl_RegistrationUnitRow, True)
        Return App.CurrentPELTALINDataInstance.DataSet.SampleEvent.FindBySampleEvent_GUID(visit.SampleEvent_GUID)
    End Function

    Friend Shared Function Descendants(ByVal parent As Control) As IEnumerable(Of Control)
        Return parent.Controls.Cast(Of Control)().SelectMany(Function(child) {child}.Concat(Descendants(child)))
    End Function

    ''' <summary>Enters the cell as the user's click does and types the text into it.</summary>
    Private Shared Sub Type(ByVal grid As DataGridView, ByVal row As Integer, ByVal column As String, ByVal text As String)
        grid.CurrentCell = grid.Rows(row).Cells(column)
        grid.BeginEdit(True)
        grid.EditingControl.Text = text
    End Sub

    ''' <summary>Enters the cell as the user's click does and picks the item with the text from its list.</summary>
    Private Shared Sub Pick(ByVal grid As DataGridView, ByVal row As Integer, ByVal column As String, ByVal item As String)
        grid.CurrentCell = grid.Rows(row).Cells(column)
        grid.BeginEdit(True)
        Dim list = {grid.EditingControl}.Concat(Descendants(grid.EditingControl)).OfType(Of ComboBox)().First()
        list.SelectedIndex = list.FindStringExact(item)
    End Sub

    ''' <summary>The rows the grid's list holds, as "column1=column2".</summary>
    Private Shared Function Shown(ByVal grid As DataGridView, ByVal column1 As String, ByVal column2 As String) As IEnumerable(Of String)
        Return CType(grid.DataSource, BindingSource).List.Cast(Of DataRowView)().Select(Function(r) r(column1).ToString() & "=" & r(column2).ToString()).ToList()
    End Function

    ''' <summary>
    ''' FUEL CONSTANTS → FWD CONSTANTS: a set with the name typed into the builder's row for new
    ''' records (its constants as the row fills them in), then OK &amp; Close.
    ''' </summary>
    Private Shared Sub MakeConstantSet(ByVal fine As DataEntry_SurfaceFuelsFineProtocolEntryControl, ByVal name As String)
        Dim messages = ProjectManagementTests.AsUser(fine.FindForm(),
            Function(f)
                Dim builder = TryCast(f, FuelConstants_FWD_Builder)
                If builder Is Nothing Then Return False
                Type(builder.dtgFuelConstants_FWD, builder.dtgFuelConstants_FWD.NewRowIndex, "FWDFuConSt", name)
                Dim ok = CType(builder.Controls.Find("btnSaveAndClose", True)(0), Button)
                ' The click takes the focus from the grid first, which ends the typing there.
                ok.Select()
                ok.PerformClick()
                Return True
            End Function,
            Sub() ProjectManagementTests.ClickMenu(fine, "FUEL CONSTANTS", "FWD CONSTANTS"))
        Assert.Empty(messages)
    End Sub

    <Fact>
    Public Sub FineFuels_RowsWithAConstantSetMadeInTheBuilder_AreSavedAfterARefusedRow()
        Dim visit = VisitWithSampleProtocols("Surface Fuels - Fine")
        Dim fine = OpenVisit(Of DataEntry_SurfaceFuelsFineProtocolEntryControl)(visit)
        Dim host = fine.FindForm()
        MakeConstantSet(fine, "Oak")

        ' A transect row without a constant set is refused; once it has one, it saves with a second row.
        Dim grid = Descendants(fine).OfType(Of DataGridView)().Single()
        Type(grid, grid.NewRowIndex, "Num", "3")
        Assert.StartsWith("The form has errors.", ProjectManagementTests.AsUser(host, Function(f) False, Sub() ProjectManagementTests.ClickMenu(fine, "SAVE")).Single())
        Pick(grid, 0, "FWDFuConSt", "Oak")
        Pick(grid, grid.NewRowIndex, "FWDFuConSt", "Oak")
        Type(grid, grid.CurrentCell.RowIndex, "Num", "4")
        Assert.Empty(ProjectManagementTests.AsUser(host, Function(f) False, Sub() ProjectManagementTests.ClickMenu(fine, "SAVE")))
        host.Close()

        ' The visit's fine woody debris rows as the control reads them from the project file.
        Dim data = App.CurrentPELTALINDataInstance
        Dim method = data.ProtocolDataInstance.DataSet.Method.FindByMethod_GUID(New Guid("73012133-bccc-4fec-81c5-c28cb664b39c"))
        Dim rows = data.DataTableFactory.GetDataTableTableAdapter(data.ProtocolDataInstance, method, Reopened(visit), App.CurrentPELTALINDataInstance).MethodAttributeDataTable
        Assert.Equal({"Oak=3", "Oak=4"}, rows.Select("", "Index").Select(Function(r) r("FWDFuConSt").ToString() & "=" & r("Num").ToString()))
    End Sub

    <Fact>
    Public Sub FineFuels_SavedRows_AreShownAgainAfterTheFuelConstantsBuilderSaves()
        Dim fine = OpenVisit(Of DataEntry_SurfaceFuelsFineProtocolEntryControl)(VisitWithSampleProtocols("Surface Fuels - Fine"))
        MakeConstantSet(fine, "Oak")
        Dim grid = Descendants(fine).OfType(Of DataGridView)().Single()
        Pick(grid, grid.NewRowIndex, "FWDFuConSt", "Oak")
        Type(grid, grid.CurrentCell.RowIndex, "Num", "3")
        Assert.Empty(ProjectManagementTests.AsUser(fine.FindForm(), Function(f) False, Sub() ProjectManagementTests.ClickMenu(fine, "SAVE")))

        ' Once the builder has saved, the control reads its rows again from the project file.
        MakeConstantSet(fine, "Pine")
        Assert.Equal({"Oak=3"}, Shown(grid, "FWDFuConSt", "Num"))
        fine.FindForm().Close()
    End Sub

    <Fact>
    Public Sub CodeListGrid_RowsPickedFromTheList_AreSavedWithoutAnEmptyRow()
        Dim visit = VisitWithSampleProtocols("Bird Count")
        Dim entry = OpenVisit(Of PELTALIN.ClassLibrary.WinControls.MethodEntryControls.DataEntry_SingleMethodEntryControl)(visit)
        Dim grid = Descendants(entry).OfType(Of DataGridView)().Single()
        For Each bird In {"American Robin|3", "Steller Jay|2"}
            Pick(grid, grid.NewRowIndex, "Code", bird.Split("|"c)(0))
            Type(grid, grid.CurrentCell.RowIndex, "BirdCount", bird.Split("|"c)(1))
        Next
        ' The user's next row is started, then left for SAVE.
        grid.CurrentCell = grid.Rows(grid.NewRowIndex).Cells("Code")
        Assert.Empty(ProjectManagementTests.AsUser(entry.FindForm(), Function(f) False, Sub() ProjectManagementTests.ClickMenu(entry, "SAVE")))
        entry.FindForm().Close()

        Dim again = OpenVisit(Of PELTALIN.ClassLibrary.WinControls.MethodEntryControls.DataEntry_SingleMethodEntryControl)(Reopened(visit))
        Assert.Equal({"AMRO=3", "STJA=2"}, Shown(Descendants(again).OfType(Of DataGridView)().Single(), "Code", "BirdCount"))
        again.FindForm().Close()
    End Sub

End Class
