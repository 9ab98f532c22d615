Imports System.IO
Imports PELTALIN.DataAccessModule.PELTALINDataAccess
Imports Xunit

''' <summary>
''' The local edition's data layer on a new project file (SQL Server Compact stand-in).
''' </summary>
Public Class LocalDatabaseTests

    Shared Sub New()
        ' The program reads the master species list from its own file; a fresh machine gets an
        ' empty one made with the same schema.
        Dim speciesFile As String = PELTALIN.Utilities.FileSystemTools.GetSpeciesFilePath
        If Not File.Exists(speciesFile) Then Assert.True(SqlCeTools.CreateDatabase(speciesFile))
    End Sub

    Private Shared Function NewProjectFile() As SqlCEDatabaseInfoObject
        Dim file As String = Path.Combine(Path.GetTempPath(), "DataAccessTest_" & Guid.NewGuid().ToString("N") & ".sdf")
        Assert.True(SqlCeTools.CreateDatabase(file))
        Return New SqlCEDatabaseInfoObject(file)
    End Function

    ''' <summary>
    ''' A registration unit saved into the file, and the local data instance made for it.
    ''' </summary>
    Private Shared Function OpenWithUnit(ByVal info As SqlCEDatabaseInfoObject, ByVal unitName As String) As IDataInstance
        Dim factory As DataInstanceFactory = DataInstanceFactory.GetFactory(DatabaseInstanceType.SQLCE)
        Dim units As New PELTALINDataSet.RegistrationUnitDataTable
        Dim unit As PELTALINDataSet.RegistrationUnitRow = units.NewRegistrationUnitRow()
        unit.RegistrationUnit_GUID = Guid.NewGuid()
        unit.RegistrationUnit_Name = unitName
        units.AddRegistrationUnitRow(unit)
        Assert.True(factory.CreateNew(info, Nothing, False).UpdateRegistrationUnit(units, info.ConnectionString))
        Return factory.CreateNew(info, unit, True)
    End Function

    <Fact>
    Public Sub DataInstanceFactory_OpensALocalDatabaseWithItsRegistrationUnit()
        Dim instance As IDataInstance = OpenWithUnit(NewProjectFile(), "Unit A")

        Assert.IsType(Of PELTALINLiteDataInstance)(instance)
        Assert.Equal("SQLCE", instance.DataInstanceType)
        Assert.Equal("Unit A", instance.DataSet.RegistrationUnit.Single().RegistrationUnit_Name)
    End Sub

    <Fact>
    Public Sub ProjectUnitRow_IsSavedAndReadBack()
        Dim info As SqlCEDatabaseInfoObject = NewProjectFile()
        Dim instance As IDataInstance = OpenWithUnit(info, "Unit B")
        Dim unit As PELTALINDataSet.RegistrationUnitRow = instance.DataSet.RegistrationUnit.Single()

        Dim projectUnit As PELTALINDataSet.ProjectUnitRow = instance.DataSet.ProjectUnit.NewProjectUnitRow()
        projectUnit.ProjectUnit_GUID = Guid.NewGuid()
        projectUnit.ProjectUnit_RegistrationUnitGUID = unit.RegistrationUnit_GUID
        projectUnit.ProjectUnit_Name = "Burn unit 7"
        projectUnit.ProjectUnit_Area = 12.5
        instance.DataSet.ProjectUnit.AddProjectUnitRow(projectUnit)
        Assert.True(instance.UpdateProjectUnit())

        Dim reopened As IDataInstance = DataInstanceFactory.GetFactory(DatabaseInstanceType.SQLCE).CreateNew(info, unit, True)
        Dim stored As PELTALINDataSet.ProjectUnitRow = reopened.DataSet.ProjectUnit.FindByProjectUnit_GUID(projectUnit.ProjectUnit_GUID)
        Assert.NotNull(stored)
        Assert.Equal("Burn unit 7", stored.ProjectUnit_Name)
        Assert.Equal(12.5, CDbl(stored.ProjectUnit_Area))
        Assert.Equal(unit.RegistrationUnit_GUID, stored.ProjectUnit_RegistrationUnitGUID)
    End Sub

End Class
