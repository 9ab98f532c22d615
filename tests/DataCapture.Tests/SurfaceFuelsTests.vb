Imports PELTALIN.ClassLibrary.WinControls.MethodEntryControls
Imports PELTALIN.DataAccessModule.PELTALINDataAccess
Imports PELTALIN.DataCapture.FuelConstants
Imports PELTALIN.DataCapture.WinControls.DataEntry
Imports Xunit
Imports App = PELTALIN.DataCapture.My.MyApplication

''' <summary>
''' Rows entered in method grids as the user enters them (the row for new records, typed and
''' picked values) on a new local project with the protocols of Data/sample.pmd, saved with the
''' SAVE button and shown again; fine fuels with constant sets made in the fuel constants builder.
''' </summary>
Public Class SurfaceFuelsTests

    ''' <summary>A new local project whose visit holds the named protocols of Data/sample.pmd.</summary>
    Private Shared Function VisitWithSampleProtocols(ByVal ParamArray protocols As String()) As PELTALINDataSet.SampleEventRow
        Dim visit = ProjectManagementTests.NewProject(withUnit:=True, withVisit:=True).SampleEvent.Single()
        DataEntryTests.ImportSampleProtocols(visit, protocols)
        Return visit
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
        Dim list = {grid.EditingControl}.Concat(DataEntryTests.Descendants(grid.EditingControl)).OfType(Of ComboBox)().First()
        list.SelectedIndex = list.FindStringExact(item)
    End Sub

    Private Shared Function Grid(ByVal entry As Control) As DataGridView
        Return DataEntryTests.Descendants(entry).OfType(Of DataGridView)().Single()
    End Function

    ''' <summary>The rows the grid's list holds, as "column1=column2".</summary>
    Private Shared Function Shown(ByVal grid As DataGridView, ByVal column1 As String, ByVal column2 As String) As IEnumerable(Of String)
        Return CType(grid.DataSource, BindingSource).List.Cast(Of DataRowView)().Select(Function(r) r(column1).ToString() & "=" & r(column2).ToString()).ToList()
    End Function

    ''' <summary>The visit closed, the project file read again and the visit opened: the rows its grid shows.</summary>
    Private Shared Function ShownAgain(Of T As Control)(ByVal entry As T, ByVal visit As PELTALINDataSet.SampleEventRow, ByVal column1 As String, ByVal column2 As String) As IEnumerable(Of String)
        entry.FindForm().Close()
        DataEntryTests.ReopenProject()
        Dim again = DataEntryTests.OpenTab(Of T)(visit)
        ShownAgain = Shown(Grid(again), column1, column2)
        again.FindForm().Close()
    End Function

    ''' <summary>Clicks the entry control's SAVE as the user does; the messages it shows.</summary>
    Private Shared Function Saving(ByVal entry As Control) As List(Of String)
        Return Pressing(entry, "SAVE")
    End Function

    ''' <summary>Clicks the entry control's button of the given text as the user does; the messages it shows.</summary>
    Private Shared Function Pressing(ByVal entry As Control, ByVal button As String) As List(Of String)
        Return ProjectManagementTests.AsUser(entry.FindForm(), Function(f) False, Sub() ProjectManagementTests.ClickMenu(entry, button))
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
    Public Sub FineFuels_RowsWithAConstantSetMadeInTheBuilder_AreSavedAfterARefusedRow_AndShownAgain()
        Dim visit = VisitWithSampleProtocols("Surface Fuels - Fine")
        Dim fine = DataEntryTests.OpenTab(Of DataEntry_SurfaceFuelsFineProtocolEntryControl)(visit)
        MakeConstantSet(fine, "Oak")

        ' A transect row without a constant set is refused; once it has one, it saves with a second row.
        Type(Grid(fine), Grid(fine).NewRowIndex, "Num", "3")
        Assert.StartsWith("The form has errors.", Saving(fine).Single())
        Pick(Grid(fine), 0, "FWDFuConSt", "Oak")
        Pick(Grid(fine), Grid(fine).NewRowIndex, "FWDFuConSt", "Oak")
        Type(Grid(fine), Grid(fine).CurrentCell.RowIndex, "Num", "4")
        Assert.Empty(Saving(fine))
        Assert.Equal({"Oak=3", "Oak=4"}, ShownAgain(fine, visit, "FWDFuConSt", "Num"))
    End Sub

    <Fact>
    Public Sub FineFuels_SavedRows_AreShownAgainAfterTheFuelConstantsBuilderSaves()
        Dim fine = DataEntryTests.OpenTab(Of DataEntry_SurfaceFuelsFineProtocolEntryControl)(VisitWithSampleProtocols("Surface Fuels - Fine"))
        MakeConstantSet(fine, "Oak")
        Pick(Grid(fine), Grid(fine).NewRowIndex, "FWDFuConSt", "Oak")
        Type(Grid(fine), Grid(fine).CurrentCell.RowIndex, "Num", "3")
        Assert.Empty(Saving(fine))

        ' Once the builder has saved, the control reads its rows again from the project file.
        MakeConstantSet(fine, "Pine")
        Assert.Equal({"Oak=3"}, Shown(Grid(fine), "FWDFuConSt", "Num"))
        fine.FindForm().Close()
    End Sub

    ''' <summary>The Bird Count tab of the visit, with two birds picked from the code list and counted.</summary>
    Private Shared Function TwoBirdsPicked(ByVal visit As PELTALINDataSet.SampleEventRow) As DataEntry_SingleMethodEntryControl
        Dim birds = DataEntryTests.OpenTab(Of DataEntry_SingleMethodEntryControl)(visit)
        For Each bird In {"American Robin|3", "Steller Jay|2"}
            Pick(Grid(birds), Grid(birds).NewRowIndex, "Code", bird.Split("|"c)(0))
            Type(Grid(birds), Grid(birds).CurrentCell.RowIndex, "BirdCount", bird.Split("|"c)(1))
        Next
        Return birds
    End Function

    <Fact>
    Public Sub CodeListGrid_RowsPickedFromTheList_AreSavedWithoutAnEmptyRow()
        Dim visit = VisitWithSampleProtocols("Bird Count")
        Dim birds = TwoBirdsPicked(visit)
        ' The user's next row is started, then left for SAVE.
        Grid(birds).CurrentCell = Grid(birds).Rows(Grid(birds).NewRowIndex).Cells("Code")
        Assert.Empty(Saving(birds))
        Assert.Equal({"AMRO=3", "STJA=2"}, ShownAgain(birds, visit, "Code", "BirdCount"))
    End Sub

    <Fact>
    Public Sub CodeListGrid_RowDeleted_IsDeletedFromTheProjectFile_AndTheOtherRowKeepsItsValues()
        Dim visit = VisitWithSampleProtocols("Bird Count")
        Dim birds = TwoBirdsPicked(visit)
        Assert.Empty(Saving(birds))
        Grid(birds).CurrentCell = Grid(birds).Rows(0).Cells("BirdCount")
        Assert.Empty(Pressing(birds, "DELETE"))
        Assert.Empty(Saving(birds))
        Assert.Equal({"STJA=2"}, ShownAgain(birds, visit, "Code", "BirdCount"))
    End Sub

    <Fact>
    Public Sub FixedAreaLogs_RefusedRowDeleted_LetsTheNextRowSave()
        Dim visit = VisitWithSampleProtocols("Fixed Area Logs")
        App.CurrentPELTALINDataInstance.DataSet.FuelConstants_CWD.AddFuelConstants_CWDRow("Default", 0.4, 0.4, 0.4, 0.4, 0.3)
        Assert.True(App.CurrentPELTALINDataInstance.UpdateFuelConstantsCWD())
        Dim logs = DataEntryTests.OpenTab(Of DataEntry_FALogsProtocolEntryControl)(visit)
        ' A log without a fuel constant set is refused; DELETE takes it out.
        Type(Grid(logs), Grid(logs).NewRowIndex, "Note", "log-1")
        Assert.StartsWith("The form has errors.", Saving(logs).Single())
        Grid(logs).CurrentCell = Grid(logs).Rows(0).Cells("Note")
        Assert.Empty(Pressing(logs, "DELETE"))
        Pick(Grid(logs), Grid(logs).NewRowIndex, "CWDFuConSt", "Default")
        Type(Grid(logs), Grid(logs).CurrentCell.RowIndex, "Note", "log-2")
        Assert.Empty(Saving(logs))
        Assert.Equal({"Default=log-2"}, ShownAgain(logs, visit, "CWDFuConSt", "Note"))
    End Sub

    ''' <summary>A visit with Surface Fuels - CWD whose sample row is stored with Visited left null (the attribute allows null).</summary>
    Private Shared Function VisitWithNullVisitedCWD() As PELTALINDataSet.SampleEventRow
        Dim visit = VisitWithSampleProtocols("Surface Fuels - CWD")
        DataEntryTests.SaveSampleRowVisitedNull(visit, "Surface Fuels - CWD")
        Return visit
    End Function

    <Fact>
    Public Sub CWDFuels_SavedWhileTheStoredVisitedIsNull_IsSavedAsVisited()
        Dim visit = VisitWithNullVisitedCWD()
        Dim cwd = DataEntryTests.OpenTab(Of DataEntry_SurfaceFuelsCWDProtocolEntryControl)(visit)
        Assert.Equal("Null", cwd.chkVisited.Text)
        Assert.Empty(Saving(cwd))
        Assert.False(cwd.HasChanges())
        cwd.FindForm().Close()
        DataEntryTests.ReopenProject()
        Dim again = DataEntryTests.OpenTab(Of DataEntry_SurfaceFuelsCWDProtocolEntryControl)(visit)
        Assert.Equal("Yes", again.chkVisited.Text)
        again.FindForm().Close()
    End Sub

    <Fact>
    Public Sub CWDFuels_VisitedLeftAtNull_StaysNull()
        Dim cwd = DataEntryTests.OpenTab(Of DataEntry_SurfaceFuelsCWDProtocolEntryControl)(VisitWithNullVisitedCWD())
        ' The user tabs through the Visited box without clicking it.
        cwd.chkVisited.Focus()
        Application.DoEvents()
        Grid(cwd).Focus()
        Application.DoEvents()
        Assert.Equal("Null", cwd.chkVisited.Text)
        cwd.FindForm().Close()
    End Sub

End Class
