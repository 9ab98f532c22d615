Imports System.IO
Imports PELTALIN.ClassLibrary.Utils
Imports PELTALIN.DataAccessModule.PELTALINDataAccess
Imports PELTALIN.DataAccessModule.ProtocolManagerDataAccess
Imports Xunit

' A method (its row index, a text and a number attribute; Visited per sample) in a new local project; its tables are made by the
' data instance from the protocol, and its adapter comes from the instance's factory.
Public Class CsvImportExportTests

    Private ReadOnly Instance As IDataInstance
    Private ReadOnly Method As PMDataSet.MethodRow

    Public Sub New()
        ' The GUID in the name gives each test its own file, since xUnit makes a new instance of
        ' the class for each test.
        Dim file As String = Path.Combine(Path.GetTempPath(), "CsvTest_" & Guid.NewGuid().ToString("N") & ".sdf")
        Assert.True(SqlCeTools.CreateDatabase(file))
        ' Nothing goes where the registration unit goes; these tests use only the method tables
        ' that the protocol defines.
        Instance = DataInstanceFactory.GetFactory(DatabaseInstanceType.SQLCE).CreateNew(New SqlCEDatabaseInfoObject(file), Nothing, False)

        Dim pm As PMDataSet = Instance.ProtocolDataInstance.DataSet
        ' Constraints are off so the method and its attributes can be added without rows in the
        ' protocol's other tables.
        pm.EnforceConstraints = False
        Method = pm.Method.NewMethodRow()
        Method.Method_GUID = Guid.NewGuid() : Method.Method_Name = "Csv Test" : Method.Method_SingleRecord = False
        pm.Method.AddMethodRow(Method)
        ' Orders 0 to 2 place the columns; "Index" is the column the round trip sorts its imported
        ' rows by.
        AddAttribute(pm, "Index", 0, "6d218207-f099-4061-b051-6e30108f0e70")
        AddAttribute(pm, "Species", 1, "c9bfcc8a-a245-433d-9476-dc1a67843197")
        AddAttribute(pm, "Height", 2, "8afa371f-6e79-44e2-aa53-a07d8c4e4bc9")
        Dim visited As PMDataSet.SampleAttributeRow = pm.SampleAttribute.NewSampleAttributeRow()
        visited.SampleAtt_GUID = Guid.NewGuid() : visited.SampleAtt_Method_GUID = Method.Method_GUID
        visited.SampleAtt_FieldName = "Visited" : visited.SampleAtt_Order = 0
        visited.SampleAtt_DataType_GUID = New Guid("429a3dd5-ffc9-48a9-9598-0a6abbc37e1c")
        pm.SampleAttribute.AddSampleAttributeRow(visited)
        ' Every attribute row must be added before this call, which makes the method's tables in
        ' the file from the protocol rows; 0 is asserted as success.
        Assert.Equal(0, Instance.InitializeDatabaseProtocolStructure())
    End Sub

    Private Sub AddAttribute(ByVal pm As PMDataSet, ByVal name As String, ByVal order As Integer, ByVal dataType As String)
        Dim attribute As PMDataSet.MethodAttributeRow = pm.MethodAttribute.NewMethodAttributeRow()
        attribute.MethodAtt_GUID = Guid.NewGuid() : attribute.MethodAtt_Method_GUID = Method.Method_GUID
        attribute.MethodAtt_FieldName = name : attribute.MethodAtt_Caption = name : attribute.MethodAtt_Order = order
        attribute.MethodAtt_DataType_GUID = New Guid(dataType)
        pm.MethodAttribute.AddMethodAttributeRow(attribute)
    End Sub

    Private Function NewAdapter() As DataTableTableAdapter
        ' Each call gives a separate adapter, so the source and target in the round trip hold
        ' separate tables.
        Return Instance.DataTableFactory.GetDataTableTableAdapter(Instance.ProtocolDataInstance, Method, Instance)
    End Function

    <Fact>
    Public Sub ExportedRowsComeBackAsNewRowsOnImport()
        Dim source As DataTableTableAdapter = NewAdapter()
        ' The first species holds a comma, so it must be quoted on export to come back as one
        ' field; the second row's DBNull height must come back as DBNull.
        For Each values In {New Object() {"ABCO, white fir", 12.5}, New Object() {"PIPO", DBNull.Value}}
            Dim row As DataRow = source.MethodAttributeDataTable.NewRow()
            row("Species") = values(0) : row("Height") = values(1)
            source.MethodAttributeDataTable.Rows.Add(row)
        Next
        Dim file As String = Path.GetTempFileName()

        ' Guid.Empty and the Administrator level are passed as they stand; the source adapter's
        ' two rows are written to the temp file.
        CsvImportExport.ExportCsv(Guid.Empty, Method.Method_GUID, Instance, source, PELTALIN.Utilities.UserAccessLevel.Administrator, file)
        Dim target As DataTableTableAdapter = NewAdapter()
        Assert.True(CsvImportExport.ImportCsv(Method.Method_GUID, Instance, target, file))

        ' Sorting on Index gives the rows back in the order they were written, whatever order
        ' Select would return otherwise.
        Dim rows = target.MethodAttributeDataTable.Select("", "Index ASC")
        Assert.Equal(2, rows.Length)
        Assert.Equal("ABCO, white fir", rows(0)("Species"))
        Assert.Equal(12.5, CDbl(rows(0)("Height")))
        Assert.Equal("PIPO", rows(1)("Species"))
        Assert.True(IsDBNull(rows(1)("Height")))
        ' Imported rows are Added, so a save of the target would insert them as new records.
        Assert.All(rows, Sub(r) Assert.Equal(DataRowState.Added, r.RowState))
    End Sub

    <Fact>
    Public Sub ImportReadsOnlyItsSectionOfASharedFile()
        Dim file As String = Path.GetTempFileName()
        ' Each section is a method name line, a header line and data lines; the second section's
        ' headers are in reverse order, so values must be matched to columns by header name.
        System.IO.File.WriteAllLines(file, {"Other method", "Species,Height", "SKIP,1", "Csv Test", "Height,Species", "3.25,ABLA"})

        Dim target As DataTableTableAdapter = NewAdapter()
        ' With the arguments 4 and 0 as passed, only the "Csv Test" section is loaded: Single
        ' below fails if the "SKIP" row of the other section were read too.
        Assert.True(CsvImportExport.ImportCsv(Method.Method_GUID, Instance, target, file, 4, 0))

        Dim row As DataRow = target.MethodAttributeDataTable.Rows.Cast(Of DataRow).Single()
        Assert.Equal("ABLA", row("Species"))
        Assert.Equal(3.25, CDbl(row("Height")))
    End Sub
End Class
