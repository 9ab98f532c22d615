Imports System.IO
Imports PELTALIN.DataAccessModule.PELTALINDataAccess
Imports PELTALIN.DataCapturePDAComponent
Imports Xunit

' The export set's schema (GenerateExportDataSet asks SQL Server's sp_columns/sp_pkeys, one query
' a table) and the import's writing of method data need a SQL Server data instance, which cannot run
' here; so the export set is given in the shape GenerateExportDataSet makes (the PM tables, the
' PELTALIN tables, Schema_Def with the two columns NewPDA reads) and carried to the stand-in device
' and back.
Public Class PDATransferTests
    Implements IDisposable
    Private ReadOnly Device As String = Path.Combine(Path.GetTempPath(), "pda-" & Guid.NewGuid().ToString("N"))
    Private ReadOnly ProjectFile As String = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString("N") & ".sdf")
    Private ReadOnly Instance As New OfflineInstance(ProjectFile)
    Private ReadOnly SampleEvent As PELTALINDataSet.SampleEventRow

    ' The device program PDA_IO.exe as the test plays it: an _IN file becomes the device database,
    ' an _OUT request answers with a data file holding no method data.
    Private Const DeviceProgram As String = "#!/bin/sh" & vbLf &
        "cd ""My Documents/PELTALIN""" & vbLf &
        "case ""$1"" in *_IN.dat) g=${1%_IN.dat}; cp ""Temp/$1"" ""$g.sdf""; f="""";;" & vbLf &
        "  *_OUT) g=${1%_OUT}; f=""$1.xml""; echo '<NewDataSet />' > ""Temp/$f"";; esac" & vbLf &
        "echo done > ""Temp/${g}_Log.txt""; printf 'Success\n%s\n' ""$f"" > Temp/c; mv Temp/c Temp/Complete.txt" & vbLf

    ' A SQL Server data instance holding its data in memory; its protocol data come from a new local
    ' project file, so nothing asks for a server.
    Private Class OfflineInstance
        Inherits PELTALINDataInstance
        Public Sub New(file As String)
            SqlCeTools.CreateDatabase(file)
            DataSet = New PELTALINDataSet
            ProtocolDataInstance = New PELTALIN.DataAccessModule.ProtocolManagerDataAccess.PMLiteDataInstance(New SqlCEDatabaseInfoObject(file))
        End Sub
    End Class

    Public Sub New()
        Environment.SetEnvironmentVariable("RAPI_DEVICE_FOLDER", Device)
        Directory.CreateDirectory(Path.Combine(Device, "My Documents", "PELTALIN", "Temp"))
        Dim program As String = Path.Combine(Device, "Program Files", "PELTALIN_PDA", "PDA_IO.exe")
        Directory.CreateDirectory(Path.GetDirectoryName(program))
        File.WriteAllText(program, DeviceProgram)
        Process.Start("chmod", "+x """ & program & """").WaitForExit()

        Dim ds As PELTALINDataSet = Instance.DataSet
        Dim unit = ds.RegistrationUnit.NewRegistrationUnitRow()
        unit.RegistrationUnit_GUID = Guid.NewGuid() : unit.RegistrationUnit_Name = "Unit"
        ds.RegistrationUnit.AddRegistrationUnitRow(unit)
        Dim plot = ds.MacroPlot.NewMacroPlotRow()
        plot.MacroPlot_GUID = Guid.NewGuid() : plot.MacroPlot_Name = "Plot 1" : plot.MacroPlot_RegistrationUnit_GUID = unit.RegistrationUnit_GUID
        ds.MacroPlot.AddMacroPlotRow(plot)
        Dim project = ds.ProjectUnit.NewProjectUnitRow()
        project.ProjectUnit_GUID = Guid.NewGuid() : project.ProjectUnit_Name = "Project" : project.ProjectUnit_RegistrationUnitGUID = unit.RegistrationUnit_GUID
        ds.ProjectUnit.AddProjectUnitRow(project)
        ds.MM_ProjectUnit_MacroPlot.AddMM_ProjectUnit_MacroPlotRow(project, plot)
        SampleEvent = ds.SampleEvent.NewSampleEventRow()
        SampleEvent.SampleEvent_GUID = Guid.NewGuid() : SampleEvent.SampleEvent_Date = #6/1/2024# : SampleEvent.SampleEvent_Plot_GUID = plot.MacroPlot_GUID
        ds.SampleEvent.AddSampleEventRow(SampleEvent)
        ' The import lists the protocols holding the tree methods; one protocol holds one here.
        Dim pm = Instance.ProtocolDataInstance.DataSet
        pm.EnforceConstraints = False
        Dim link = pm.MM_Protocol_Method.NewMM_Protocol_MethodRow()
        link.MM_Protocol_GUID = Guid.NewGuid() : link.MM_Method_GUID = New Guid("393A5918-21AB-4380-8150-3259F777409C")
        pm.MM_Protocol_Method.AddMM_Protocol_MethodRow(link)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Directory.Delete(Device, True)
        File.Delete(ProjectFile)
    End Sub

    Private Function DeviceFile(name As String) As String
        Return Path.Combine(Device, "My Documents", "PELTALIN", name)
    End Function

    Private Sub ExportToDevice()
        Dim export As New DataSet
        For Each dt As DataTable In New PELTALIN.DataAccessModule.ProtocolManagerDataAccess.PMDataSet().Tables
            export.Tables.Add(dt.TableName).Merge(dt)
        Next
        export.Merge(Instance.DataSet)
        export.Tables.Add("Schema_Def").Columns.Add("COLUMN_NAME")
        export.Tables("Schema_Def").Columns.Add("PKEY")
        PDASetupUtilities.NewPDA(Instance, export)
    End Sub

    <Fact>
    Public Sub Export_PutsTheSampleEventIntoTheDeviceDatabase()
        ExportToDevice()
        Dim unitGuid As String = Instance.DataSet.RegistrationUnit(0).RegistrationUnit_GUID.ToString()
        Dim onDevice As New DataSet
        onDevice.ReadXml(DeviceFile(unitGuid & ".sdf"))
        Assert.Equal(SampleEvent.SampleEvent_GUID.ToString(), onDevice.Tables("SampleEvent").Rows(0)("SampleEvent_GUID").ToString())
        Assert.Equal("Plot 1", onDevice.Tables("MacroPlot").Rows(0)("MacroPlot_Name"))
        ' The input file and the completion file are cleared from the device once it is set up.
        Assert.False(File.Exists(DeviceFile("Temp/" & unitGuid & "_IN.dat")))
        Assert.False(File.Exists(DeviceFile("Temp/Complete.txt")))
    End Sub

    <Fact>
    Public Sub Import_FetchesTheDeviceFileAndClearsTheDevice()
        ExportToDevice()
        Dim unitGuid As String = Instance.DataSet.RegistrationUnit(0).RegistrationUnit_GUID.ToString()
        Dim fetched As String = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData), "PELTALIN", "PDALogs", unitGuid & "_OUT.xml")
        ClosingDialogs(Sub() PDASetupUtilities.RetrieveDataFromPDA(Instance))
        Assert.True(File.Exists(fetched))
        Assert.False(File.Exists(DeviceFile(unitGuid & ".sdf")))
    End Sub

    <Fact>
    Public Sub Export_LeavesNoLocalWorkingFiles()
        ExportToDevice()
        Dim unitGuid As String = Instance.DataSet.RegistrationUnit(0).RegistrationUnit_GUID.ToString()
        Dim appData As String = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData), "PELTALIN")
        Assert.True(File.Exists(DeviceFile(unitGuid & ".sdf")))
        Assert.False(File.Exists(Path.Combine(appData, "PDALogs", "Complete.txt")))
        Assert.Empty(Directory.GetFiles(appData, "*" & unitGuid & "_IN.dat", SearchOption.AllDirectories))
    End Sub

    <Fact>
    Public Sub Import_RunsWhenNoProtocolHoldsATreeMethod()
        ExportToDevice()
        Instance.ProtocolDataInstance.DataSet.MM_Protocol_Method.Clear()
        Dim unitGuid As String = Instance.DataSet.RegistrationUnit(0).RegistrationUnit_GUID.ToString()
        ClosingDialogs(Sub() PDASetupUtilities.RetrieveDataFromPDA(Instance))
        Assert.False(File.Exists(DeviceFile(unitGuid & ".sdf")))
    End Sub

    ' Closes the modal message boxes the import shows on this thread (its closing report).
    Private Shared Sub ClosingDialogs(action As Action)
        Using closer As New Windows.Forms.Timer With {.Interval = 200}
            AddHandler closer.Tick, Sub()
                                        For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
                                            If Not f.InvokeRequired AndAlso f.Modal Then f.Close()
                                        Next
                                    End Sub
            closer.Start()
            action()
        End Using
    End Sub
End Class
