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
        Dim pm As PMDataSet = App.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet
        pm.EnforceConstraints = False
        Dim unit = pm.LU_Unit.AddLU_UnitRow(Guid.NewGuid(), "None", "", "", "", "", "")
        Dim protocol = pm.Protocol.NewProtocolRow()
        protocol.Protocol_GUID = Guid.NewGuid() : protocol.Protocol_Name = "Test Protocol" : protocol.Protocol_Production = True : protocol.Protocol_Retired = False
        pm.Protocol.AddProtocolRow(protocol)
        Dim method = pm.Method.NewMethodRow()
        method.Method_GUID = Guid.NewGuid() : method.Method_Shape_GUID = Guid.NewGuid() : method.Method_Name = "Test Method" : method.Method_ID = 1
        method.Method_SingleRecord = False : method.Method_Production = True : method.Method_Retired = False
        pm.Method.AddMethodRow(method)
        Dim link = pm.MM_Protocol_Method.NewMM_Protocol_MethodRow()
        link.MM_Protocol_GUID = protocol.Protocol_GUID : link.MM_Method_GUID = method.Method_GUID : link.MM_Method_ID = 1
        pm.MM_Protocol_Method.AddMM_Protocol_MethodRow(link)
        Dim fields = {"Index|6d218207-f099-4061-b051-6e30108f0e70", "Height|8afa371f-6e79-44e2-aa53-a07d8c4e4bc9", "Comment|575c7c4c-a734-4fb7-bc5b-84344741b9f2", "Visited|429a3dd5-ffc9-48a9-9598-0a6abbc37e1c"}
        For order As Integer = 0 To fields.Length - 1
            Dim name As String = fields(order).Split("|"c)(0), dataType As New Guid(fields(order).Split("|"c)(1))
            If pm.LU_DataType.FindByLU_DataType_GUID(dataType) Is Nothing Then pm.LU_DataType.AddLU_DataTypeRow(dataType, name, "", False, False, False, False, False)
            If name = "Visited" Then
                Dim sampleField = pm.SampleAttribute.NewSampleAttributeRow()
                sampleField.SampleAtt_GUID = Guid.NewGuid() : sampleField.SampleAtt_Method_GUID = method.Method_GUID : sampleField.SampleAtt_Method_ID = 1
                sampleField.SampleAtt_FieldName = name : sampleField.SampleAtt_Caption = name : sampleField.SampleAtt_Order = 0 : sampleField.SampleAtt_ID = 1
                sampleField.SampleAtt_DataType_GUID = dataType : sampleField.SampleAtt_Unit_GUID = unit.LU_Unit_GUID : sampleField.SampleAtt_Visible = True : sampleField.SampleAtt_AllowNull = True
                sampleField.SampleAtt_ReadOnly = False : sampleField.SampleAtt_LimitToList = False : sampleField.SampleAtt_DataLevel_GUID = Guid.NewGuid()
                pm.SampleAttribute.AddSampleAttributeRow(sampleField)
            Else
                Dim field = pm.MethodAttribute.NewMethodAttributeRow()
                field.MethodAtt_GUID = Guid.NewGuid() : field.MethodAtt_Method_GUID = method.Method_GUID : field.MethodAtt_Method_ID = 1
                field.MethodAtt_FieldName = name : field.MethodAtt_Caption = name : field.MethodAtt_Order = order : field.MethodAtt_ID = order + 1
                field.MethodAtt_DataType_GUID = dataType : field.MethodAtt_Unit_GUID = unit.LU_Unit_GUID : field.MethodAtt_Visible = True : field.MethodAtt_AllowNull = True
                field.MethodAtt_Rolldown = False : field.MethodAtt_LimitToList = False : field.MethodAtt_DataLevel_GUID = Guid.NewGuid()
                pm.MethodAttribute.AddMethodAttributeRow(field)
            End If
        Next
        App.CurrentPELTALINDataInstance.ProtocolDataInstance.UpdateEntireDataset()
        Assert.Equal(0, App.CurrentPELTALINDataInstance.InitializeDatabaseProtocolStructure())
        App.CurrentPELTALINDataInstance.DataSet.MM_SampleEvent_Protocol.AddMM_SampleEvent_ProtocolRow(visit, protocol.Protocol_GUID)
        Assert.True(App.CurrentPELTALINDataInstance.UpdateDatabase())
    End Sub

    ''' <summary>
    ''' The visit opened in the Data Entry pane as a click on its tree node opens it, on a shown form;
    ''' a message the job shows is closed as the user's OK closes it.
    ''' </summary>
    Private Shared Function OpenVisit(ByVal visit As PELTALINDataSet.SampleEventRow) As DataEntry_SingleMethodEntryControl
        Dim detail As New DataCaptureDetail With {.Dock = DockStyle.Fill}
        Dim host As New Form With {.Tag = "host"}
        host.Controls.Add(detail)
        host.Show()
        Assert.True(detail.EditElement(visit))
        Application.DoEvents()
        Return Descendants(detail).OfType(Of DataEntry_SingleMethodEntryControl)().Single()
    End Function

    Private Shared Function Descendants(ByVal parent As Control) As IEnumerable(Of Control)
        Return parent.Controls.Cast(Of Control)().SelectMany(Function(child) {child}.Concat(Descendants(child)))
    End Function

    Private Shared Function GridRows(ByVal entry As DataEntry_SingleMethodEntryControl) As BindingSource
        Return CType(Descendants(entry).OfType(Of DataGridView)().Single().DataSource, BindingSource)
    End Function

    ''' <summary>Runs the job, closing each message it shows as the user's OK does.</summary>
    Private Shared Sub AnsweringMessages(ByVal job As Action)
        Using user As New Timer With {.Interval = 200}
            AddHandler user.Tick, Sub()
                                      Dim top As Form = Application.OpenForms(Application.OpenForms.Count - 1)
                                      If Not "host".Equals(top.Tag) Then top.Close()
                                  End Sub
            user.Start()
            job()
        End Using
    End Sub

    <Fact>
    Public Sub RowsEnteredInAMethodOfTheVisitsProtocol_AreSavedAndComeBackWhenTheVisitIsOpenedAgain()
        AnsweringMessages(AddressOf EnterSaveAndReopen)
    End Sub

    <Fact>
    Public Sub DataEntryArea_ShowsAProjectUnitAddedInAnotherAreaWhenItIsChosen()
        AnsweringMessages(
            Sub()
                Dim visit As PELTALINDataSet.SampleEventRow = Nothing
                Dim data As PELTALINDataSet = AnalysisTests.NewProject(visit).Table.DataSet
                Using mainWindow As New PELTALIN.DataCapture.WinForms.DataCaptureBase With {.Tag = "host"}
                    mainWindow.Show()
                    mainWindow.mainNavigationbar.SelectedTab = mainWindow.nvpDataCapture
                    mainWindow.mainNavigationbar.SelectedIndex = 0
                    Dim projectUnit = data.ProjectUnit.NewProjectUnitRow()
                    projectUnit.ProjectUnit_GUID = Guid.NewGuid() : projectUnit.ProjectUnit_RegistrationUnitGUID = data.RegistrationUnit(0).RegistrationUnit_GUID : projectUnit.ProjectUnit_Name = "Burn 8"
                    data.ProjectUnit.AddProjectUnitRow(projectUnit)
                    mainWindow.mainNavigationbar.SelectedTab = mainWindow.nvpDataCapture
                    Assert.Equal({"Burn 7", "Burn 8"}, mainWindow.uctDataCaptureMaster.ProjectNavigationTree.Nodes.Cast(Of TreeNode)().Select(Function(node) node.Text))
                    mainWindow.Close()
                End Using
            End Sub)
    End Sub

    Private Shared Sub EnterSaveAndReopen()
        Dim visit As PELTALINDataSet.SampleEventRow = Nothing
        AnalysisTests.NewProject(visit)
        ' The level the start-up gives the user of a local project file.
        App.gbl_UserAccessLevel = PELTALIN.Utilities.UserAccessLevel.Administrator
        AddProtocol(visit)
        Dim entry = OpenVisit(visit)
        Assert.Equal("Test Method", CType(entry.Parent, TabPage).Text)
        Assert.False(entry.HasChanges())

        Dim table = CType(GridRows(entry).DataSource, DataTable)
        For Each values In {New Object() {12.5, "first"}, New Object() {3.25, "second"}}
            Dim row As DataRow = table.NewRow()
            row("Height") = values(0) : row("Comment") = values(1)
            table.Rows.Add(row)
        Next
        Dim builder = CType(entry.Parent.Parent.Parent, PELTALIN.ClassLibrary.WinControls.AbstractBuilderControl)
        Assert.True(builder.HasChanges())
        Assert.True(builder.Save_Changes())
        entry.FindForm().Close()

        ' Opened again from a new instance of the project file.
        App.CurrentPELTALINDataInstance = DataInstanceFactory.GetFactory(DatabaseInstanceType.SQLCE).CreateNew(New SqlCEDatabaseInfoObject(App.CurrentPELTALINDataInstance.DatabaseName), App.CurrentPELTALINDataInstance.DataSet.RegistrationUnit(0), True)
        Dim again = OpenVisit(App.CurrentPELTALINDataInstance.DataSet.SampleEvent.FindBySampleEvent_GUID(visit.SampleEvent_GUID))
        Dim saved = GridRows(again).List.Cast(Of DataRowView)().Select(Function(r) r("Comment").ToString() & "=" & r("Height").ToString())
        ' No empty row from the grid's row for new records is stored with them.
        Assert.Equal({"first=12.5", "second=3.25"}, saved)
        again.FindForm().Close()
    End Sub

End Class
