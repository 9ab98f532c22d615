' Builds a PELTALINExportImport dataset from the server database for the caller's selection. The
' selection is made of registration units, project units and macro plots. It is first widened into
' complete GUID lists by walking full copies of the hierarchy tables, and those lists then drive
' parameterised fills of each export table. Master species come from a separate SQL Server Compact
' file, and life forms are collected afterwards from the species rows. Protocols and methods come
' from the class's protocol data instance, and per-method sample and attribute data are produced
' through DataTableFactory with new sequential row IDs. Every adapter shares one open
' SqlConnection, and the order of steps matters because later steps read tables filled earlier.
Imports PELTALIN.Utilities.DataViewTools
Imports PELTALIN.ErrorModule
Imports System.Data.SqlServerCe
' The server database uses the local database's queries (SqlCEQuery).
Imports SqlQuery = PELTALIN.DataAccessModule.SqlCEQuery

Namespace PELTALINDataAccess
Partial Public Class PELTALINDataInstance
    Implements IDataInstance

#Region "Methods"

    ''' <summary>
    ''' Each GUID argument is a string that TransformGuidStringsToList turns into a list. When the
    ''' registration-unit, project-unit and macro-plot arguments all yield empty lists, every
    ''' registration unit is exported. Sample events whose GUIDs appear in excludeSampleEventGuids
    ''' are dropped after loading, together with everything that would hang off them. The returned
    ''' dataset is later used as import input, so its tables mirror what the import side expects.
    ''' </summary>
    Public Function GetExport(ByVal connectionString As String, ByVal registrationUnitGuids As String, ByVal projectUnitGuids As String, ByVal macroPlotGuids As String, ByVal excludeSampleEventGuids As String) As PELTALINExportImport Implements IDataInstance.GetExport

        ' The dataset is created outside the Try block so the Catch block can still print its row
        ' errors when a fill fails part way through.
        Dim export As PELTALINExportImport = New PELTALINExportImport()

        Try
            ' One connection serves every adapter created below, and all fills run while it stays
            ' open inside this Using block.
            Using connection As SqlClient.SqlConnection = New SqlClient.SqlConnection(connectionString)
                connection.Open()

                ' Each adapter declared here is bound to a query once and then reused inside
                ' loops, with only its GUID parameter changed before each Fill.
                Dim selSchemaVersion As SqlClient.SqlDataAdapter                              'Schema Version
                'PELTALIN TABLES
                Dim selRegistrationUnitById As SqlClient.SqlDataAdapter                       'by id
                Dim selProjectUnitById As SqlClient.SqlDataAdapter                            'by id
                Dim selLocalSpeciesByRegUnit As SqlClient.SqlDataAdapter                      'by reg unit
                Dim selAuxSpeciesByRegUnit As SqlClient.SqlDataAdapter                        'by reg unit
                Dim selLU_LifeFormByMasterSpeciesByGuid As SqlClient.SqlDataAdapter           'by guid
                Dim selLU_LifeFormByLifeFormGuid As SqlClient.SqlDataAdapter
                Dim selMM_LocalSpeciesPickListByRegId As SqlClient.SqlDataAdapter             'by reg unit
                Dim selSpeciesPickListByRegId As SqlClient.SqlDataAdapter                     'by reg unit
                Dim selCandidatePlotByRegId As SqlClient.SqlDataAdapter                       'by reg unit
                Dim selCandidatePlotByProjUnit As SqlClient.SqlDataAdapter                    'by proj unit
                Dim selMM_ProjectUnitMacroPlotByProjUnitAndMacroPlot As SqlClient.SqlDataAdapter
                Dim selMacroPlotByMacroPlot As SqlClient.SqlDataAdapter
                Dim selMetaDataByProjUnit As SqlClient.SqlDataAdapter
                Dim selMonitoringStatusByProjUnit As SqlClient.SqlDataAdapter
                Dim selMM_MonitoringStatus_SampleEventByProjUnitAndSampleEvent As SqlClient.SqlDataAdapter
                Dim selSampleEventByMacroPlot As SqlClient.SqlDataAdapter
                Dim selMM_SampleEvent_ProtocolBySampleEventAndProtocol As SqlClient.SqlDataAdapter
                Dim selSampleAttributeByMethod As SqlClient.SqlDataAdapter
                Dim selMethodAttributeByMethod As SqlClient.SqlDataAdapter
                Dim selLU_DataLevelByMethod As SqlClient.SqlDataAdapter
                Dim selLU_UnitByMethod As SqlClient.SqlDataAdapter
                Dim selLU_DataTypeByMethod As SqlClient.SqlDataAdapter
                Dim selMethodAttributeCodeByMethod As SqlClient.SqlDataAdapter
                Dim selSampleAttributeCodeByMethod As SqlClient.SqlDataAdapter
                Dim selMethodByMethod As SqlClient.SqlDataAdapter
                Dim selMethodVersionByMethod As SqlClient.SqlDataAdapter
                Dim selMM_Method_ReferenceByMethod As SqlClient.SqlDataAdapter
                Dim selMM_OrganizationMethodByMethod As SqlClient.SqlDataAdapter
                Dim selOrganizationByMethod As SqlClient.SqlDataAdapter
                Dim selOrganizationGroupByMethod As SqlClient.SqlDataAdapter
                Dim selMM_Protocol_MethodByMethod As SqlClient.SqlDataAdapter
                Dim selProtocolByProtocol As SqlClient.SqlDataAdapter
                Dim selMM_Project_ProtocolByProtocol As SqlClient.SqlDataAdapter
                Dim selProjectByProtocol As SqlClient.SqlDataAdapter
                Dim selProgramByProtocol As SqlClient.SqlDataAdapter
                Dim selLU_ContactByProtocol As SqlClient.SqlDataAdapter
                Dim selProtocolVersionByProtocol As SqlClient.SqlDataAdapter
                Dim selReference_BookByMethod As SqlClient.SqlDataAdapter
                Dim selReference_JournalByMethod As SqlClient.SqlDataAdapter
                Dim selReference_WebsiteByMethod As SqlClient.SqlDataAdapter
                Dim selDataGridViewSettings As SqlClient.SqlDataAdapter
                Dim selFuelConstants_CWD As SqlClient.SqlDataAdapter
                Dim selFuelConstants_DL As SqlClient.SqlDataAdapter
                Dim selFuelConstants_ExpDL As SqlClient.SqlDataAdapter
                Dim selFuelConstants_FWD As SqlClient.SqlDataAdapter
                Dim selFuelConstants_Veg As SqlClient.SqlDataAdapter
                Dim selLU_LifeCycle As SqlClient.SqlDataAdapter
                Dim selLU_MacroPlot_Type As SqlClient.SqlDataAdapter
                Dim selLU_ShapeByMethod As SqlClient.SqlDataAdapter
                Dim selMasterSpecies_LastModified As SqlClient.SqlDataAdapter
                Dim selSettings As SqlClient.SqlDataAdapter

                ' InitAdapter binds each query to the shared connection. Queries that take a GUID
                ' get their parameter value later through SetAdapterGuidParameter, just before
                ' each Fill.
                selSchemaVersion = InitAdapter(connection, SqlQuery.Sel_SchemaVersion)
                selRegistrationUnitById = InitAdapter(connection, SqlQuery.Sel_RegistrationUnitById)
                selProjectUnitById = InitAdapter(connection, SqlQuery.Sel_ProjectUnitById)
                selLocalSpeciesByRegUnit = InitAdapter(connection, SqlQuery.Sel_LocalSpeciesByRegUnit)
                selAuxSpeciesByRegUnit = InitAdapter(connection, SqlQuery.Sel_AuxSpeciesByRegUnit)
                selLU_LifeFormByMasterSpeciesByGuid = InitAdapter(connection, SqlQuery.Sel_LU_LifeFormByByMSGuid)
                selLU_LifeFormByLifeFormGuid = InitAdapter(connection, SqlQuery.Sel_LU_LifeFormByLifeFormGuid)
                selMM_LocalSpeciesPickListByRegId = InitAdapter(connection, SqlQuery.Sel_MM_LocalSpeciesPickListByRegId)
                selSpeciesPickListByRegId = InitAdapter(connection, SqlQuery.Sel_SpeciesPickListByRegId)
                selCandidatePlotByRegId = InitAdapter(connection, SqlQuery.Sel_CandidatePlotByRegId)
                selCandidatePlotByProjUnit = InitAdapter(connection, SqlQuery.Sel_CandidatePlotByProjUnit)
                selMM_ProjectUnitMacroPlotByProjUnitAndMacroPlot = InitAdapter(connection, SqlQuery.Sel_MM_ProjectUnitMacroPlotByProjUnitAndMacroPlot)
                selMacroPlotByMacroPlot = InitAdapter(connection, SqlQuery.Sel_MacroPlotByMacroPlot)
                selMetaDataByProjUnit = InitAdapter(connection, SqlQuery.Sel_MetaDataByProjUnit)
                selMonitoringStatusByProjUnit = InitAdapter(connection, SqlQuery.Sel_MonitoringStatusByProjUnit)
                selMM_MonitoringStatus_SampleEventByProjUnitAndSampleEvent = InitAdapter(connection, SqlQuery.Sel_MM_MonitoringStatus_SampleEventByProjUnitAndSampleEvent)
                selSampleEventByMacroPlot = InitAdapter(connection, SqlQuery.Sel_SampleEventByMacroPlot)
                selMM_SampleEvent_ProtocolBySampleEventAndProtocol = InitAdapter(connection, SqlQuery.Sel_MM_SampleEvent_ProtocolBySampleEventAndProtocol)
                selSampleAttributeByMethod = InitAdapter(connection, SqlQuery.Sel_SampleAttributeByMethod)
                selMethodAttributeByMethod = InitAdapter(connection, SqlQuery.Sel_MethodAttributeMyMethod)
                selLU_DataLevelByMethod = InitAdapter(connection, SqlQuery.Sel_LU_DataLevelByMethod)
                selLU_UnitByMethod = InitAdapter(connection, SqlQuery.Sel_LU_UnitByMethod)
                selLU_DataTypeByMethod = InitAdapter(connection, SqlQuery.Sel_LU_DataTypeByMethod)
                selMethodAttributeCodeByMethod = InitAdapter(connection, SqlQuery.Sel_MethodAttributeCodeByMethod)
                selSampleAttributeCodeByMethod = InitAdapter(connection, SqlQuery.Sel_SampleAttributeCodeByMethod)
                selMethodByMethod = InitAdapter(connection, SqlQuery.Sel_MethodbyMethod)
                selMethodVersionByMethod = InitAdapter(connection, SqlQuery.Sel_MethodVersionByMethod)
                selMM_Method_ReferenceByMethod = InitAdapter(connection, SqlQuery.Sel_MM_Method_ReferenceByMethod)
                selMM_OrganizationMethodByMethod = InitAdapter(connection, SqlQuery.Sel_MM_OrganizationMethodByMethod)
                selOrganizationByMethod = InitAdapter(connection, SqlQuery.Sel_OrganizationByMethod)
                selOrganizationGroupByMethod = InitAdapter(connection, SqlQuery.Sel_OrganizationGroupByMethod)
                selMM_Protocol_MethodByMethod = InitAdapter(connection, SqlQuery.Sel_MM_Protocol_MethodByMethod)
                selProtocolByProtocol = InitAdapter(connection, SqlQuery.Sel_ProtocolByProtocol)
                selMM_Project_ProtocolByProtocol = InitAdapter(connection, SqlQuery.Sel_MM_Project_ProtocolByProtocol)
                selProjectByProtocol = InitAdapter(connection, SqlQuery.Sel_ProjectByProtocol)
                selProgramByProtocol = InitAdapter(connection, SqlQuery.Sel_ProgramByProtocol)
                selLU_ContactByProtocol = InitAdapter(connection, SqlQuery.Sel_LU_ContactByProtocol)
                selProtocolVersionByProtocol = InitAdapter(connection, SqlQuery.Sel_ProtocolVersionByProtocol)
                selReference_BookByMethod = InitAdapter(connection, SqlQuery.Sel_Reference_BookByMethod)
                selReference_JournalByMethod = InitAdapter(connection, SqlQuery.Sel_Reference_JournalByMethod)
                selReference_WebsiteByMethod = InitAdapter(connection, SqlQuery.Sel_Reference_WebsiteByMethod)
                selDataGridViewSettings = InitAdapter(connection, SqlQuery.Sel_DataGridViewSettings)
                selFuelConstants_CWD = InitAdapter(connection, SqlQuery.Sel_FuelConstants_CWD)
                selFuelConstants_DL = InitAdapter(connection, SqlQuery.Sel_FuelConstants_DL)
                selFuelConstants_ExpDL = InitAdapter(connection, SqlQuery.Sel_FuelConstants_ExpDL)
                selFuelConstants_FWD = InitAdapter(connection, SqlQuery.Sel_FuelConstants_FWD)
                selFuelConstants_Veg = InitAdapter(connection, SqlQuery.Sel_FuelConstants_Veg)
                selLU_LifeCycle = InitAdapter(connection, SqlQuery.Sel_LU_LifeCycle)
                selLU_MacroPlot_Type = InitAdapter(connection, SqlQuery.Sel_LU_MacroPlot_Type)
                selLU_ShapeByMethod = InitAdapter(connection, SqlQuery.Sel_LU_ShapeByMethod)
                selMasterSpecies_LastModified = InitAdapter(connection, SqlQuery.Sel_MasterSpecies_LastModified)
                selSettings = InitAdapter(connection, SqlQuery.Sel_Settings)

                'get GUID lists
                Dim macroPlotGuidList As List(Of Guid) = TransformGuidStringsToList(macroPlotGuids)
                ' The counts are taken before any list is widened, so the full-export test below
                ' sees only what the caller passed in.
                Dim macroPlotCount As Integer = macroPlotGuidList.Count
                Dim projectUnitGuidList As List(Of Guid) = TransformGuidStringsToList(projectUnitGuids)
                Dim projectUnitCount As Integer = projectUnitGuidList.Count
                ' The same argument is parsed twice on purpose. regUnitGuidList is widened with
                ' derived registration units, while registrationUnitGuidList keeps only the
                ' caller's own choice and later decides which registration units also export their
                ' candidate plots.
                Dim registrationUnitGuidList As List(Of Guid) = TransformGuidStringsToList(registrationUnitGuids)
                Dim regUnitGuidList As List(Of Guid) = TransformGuidStringsToList(registrationUnitGuids)
                Dim regUnitCount As Integer = regUnitGuidList.Count()
                ' An empty exclusion string gives an empty list, which skips the exclusion step
                ' entirely.
                Dim excludeSampleEventsGuidList As List(Of Guid) = TransformGuidStringsToList(excludeSampleEventGuids)

                'This list is used to filter data from protocol data instance
                Dim sampleEventGuidList As New List(Of Guid)

                ' This list is filled later from every protocol in the protocol data instance, not
                ' only from protocols linked to the selected sample events.
                Dim protocolGuidList As New List(Of Guid)

                'create temp table to hold sampleEvents
                Dim sampleTable As New List(Of PELTALINDataSet.SampleEventRow)

                ' This scratch dataset holds unfiltered copies of the hierarchy tables and is used
                ' only to resolve the selection into GUID lists. It is disposed before any export
                ' table is filled.
                Using [set] As New PELTALINDataSet

                    'setting up adapters to fill temp table
                    Dim selRegistrationUnit As SqlClient.SqlDataAdapter                              'Registration Unit
                    ' These adapters have no GUID parameter, so each Fill below loads its whole
                    ' table.
                    Dim selProjectUnit As SqlClient.SqlDataAdapter                                   'Project Unit
                    Dim selMacroPlot As SqlClient.SqlDataAdapter                                     'Macro Plot
                    Dim selMM_ProjectUnit_MacroPlot As SqlClient.SqlDataAdapter                      'Project_Macro Plot
                    Dim selSampleEvent As SqlClient.SqlDataAdapter                                   'SampleEvent
                    Dim selMM_SampleEvent_Protocol As SqlClient.SqlDataAdapter

                    'fill needed adapters

                    selRegistrationUnit = InitAdapter(connection, SqlQuery.Sel_RegistrationUnit)
                    selProjectUnit = InitAdapter(connection, SqlQuery.Sel_ProjectUnit)
                    selMacroPlot = InitAdapter(connection, SqlQuery.Sel_MacroPlot)
                    selMM_ProjectUnit_MacroPlot = InitAdapter(connection, SqlQuery.Sel_MM_ProjectUnit_MacroPlot)
                    selSampleEvent = InitAdapter(connection, SqlQuery.Sel_SampleEvent)
                    selMM_SampleEvent_Protocol = InitAdapter(connection, SqlQuery.Sel_MM_SampleEvent_Protocol)

                    ' The whole tables are loaded, so memory use here grows with the size of the
                    ' server database rather than with the selection.
                    selRegistrationUnit.Fill([set].RegistrationUnit)
                    selProjectUnit.Fill([set].ProjectUnit)
                    selMacroPlot.Fill([set].MacroPlot)
                    selMM_ProjectUnit_MacroPlot.Fill([set].MM_ProjectUnit_MacroPlot)
                    selSampleEvent.Fill([set].SampleEvent)
                    selMM_SampleEvent_Protocol.Fill([set].MM_SampleEvent_Protocol)

                    'now clean up the data
                    If regUnitCount = 0 AndAlso projectUnitCount = 0 AndAlso macroPlotCount = 0 Then
                        'nothing selected...we need to get a full export
                        Dim view As New DataView([set].RegistrationUnit)
                        ' With nothing selected, every registration unit is added, and the blocks
                        ' below then derive all project units and macro plots from them. This
                        ' block must run first so that those filters see the full list.
                        For Each rowView As DataRowView In view
                            Dim row As PELTALINDataSet.RegistrationUnitRow = CType(rowView.Row, PELTALINDataSet.RegistrationUnitRow)

                            If Not regUnitGuidList.Contains(row.RegistrationUnit_GUID) Then regUnitGuidList.Add(row.RegistrationUnit_GUID)
                        Next
                    End If


                    ' Project units are derived from the link table rows of the selected macro
                    ' plots. Example: if macro plot M1 is linked to P1 and P2, both are added, and
                    ' duplicates are skipped by the Contains check.
                    If macroPlotGuidList.Count > 0 Then
                        'Make ProjectUnit List for normal export, not empty export
                        Dim view As New DataView([set].MM_ProjectUnit_MacroPlot)
                        view.RowFilter = GetFilterStringByGuids("MM_MacroPlot_GUID", macroPlotGuidList, False)
                        For Each rowView As DataRowView In view

                            Dim row As PELTALINDataSet.MM_ProjectUnit_MacroPlotRow = CType(rowView.Row, PELTALINDataSet.MM_ProjectUnit_MacroPlotRow)
                            If Not projectUnitGuidList.Contains(row.MM_ProjectUnit_GUID) Then projectUnitGuidList.Add(row.MM_ProjectUnit_GUID)

                        Next
                    End If

                    ' Each selected macro plot contributes its own registration unit, so the
                    ' species and registration-unit data needed by that plot are exported too.
                    If macroPlotGuidList.Count > 0 Then
                        'Make a RegUnit List for normal export, not empty export
                        Dim view As New DataView([set].MacroPlot)
                        view.RowFilter = GetFilterStringByGuids("MacroPlot_GUID", macroPlotGuidList, False)
                        For Each rowView As DataRowView In view

                            Dim row As PELTALINDataSet.MacroPlotRow = CType(rowView.Row, PELTALINDataSet.MacroPlotRow)
                            If Not regUnitGuidList.Contains(row.MacroPlot_RegistrationUnit_GUID) Then regUnitGuidList.Add(row.MacroPlot_RegistrationUnit_GUID)

                        Next
                    End If

                    ' This block also covers project units derived above from macro plots. Each
                    ' one adds its parent registration unit.
                    If projectUnitGuidList.Count > 0 Then
                        Dim view As New DataView([set].ProjectUnit)
                        view.RowFilter = GetFilterStringByGuids("ProjectUnit_GUID", projectUnitGuidList, False)
                        For Each rowView As DataRowView In view

                            Dim row As PELTALINDataSet.ProjectUnitRow = CType(rowView.Row, PELTALINDataSet.ProjectUnitRow)
                            If Not regUnitGuidList.Contains(row.ProjectUnit_RegistrationUnitGUID) Then regUnitGuidList.Add(row.ProjectUnit_RegistrationUnitGUID)

                        Next
                    End If

                    ' This block runs only when no project unit is known yet, and then takes every
                    ' project unit under the registration units. It also runs when macro plots
                    ' were given but none is linked to a project unit, pulling in every project
                    ' unit of those plots' registration units.
                    If projectUnitGuidList.Count = 0 Then
                        Dim view As New DataView([set].ProjectUnit)
                        view.RowFilter = GetFilterStringByGuids("ProjectUnit_RegistrationUnitGUID", regUnitGuidList, False)
                        For Each rowView As DataRowView In view

                            Dim row As PELTALINDataSet.ProjectUnitRow = CType(rowView.Row, PELTALINDataSet.ProjectUnitRow)
                            If Not projectUnitGuidList.Contains(row.ProjectUnit_GUID) Then projectUnitGuidList.Add(row.ProjectUnit_GUID)

                        Next
                    End If

                    ' With no macro plots chosen, both plots linked to the known project units and
                    ' all plots owned by the known registration units are taken. Example:
                    ' selecting only R1 yields every project unit of R1, then every macro plot
                    ' linked to those project units or belonging to R1.
                    If macroPlotGuidList.Count = 0 Then
                        Dim view As New DataView([set].MM_ProjectUnit_MacroPlot)
                        view.RowFilter = GetFilterStringByGuids("MM_ProjectUnit_GUID", projectUnitGuidList, False)
                        For Each rowView As DataRowView In view

                            Dim row As PELTALINDataSet.MM_ProjectUnit_MacroPlotRow = CType(rowView.Row, PELTALINDataSet.MM_ProjectUnit_MacroPlotRow)

                            If Not macroPlotGuidList.Contains(row.MM_MacroPlot_GUID) Then macroPlotGuidList.Add(row.MM_MacroPlot_GUID)

                        Next

                        ' The view is rebuilt on the MacroPlot table. The second pass catches
                        ' plots of the registration units that are linked to no project unit.
                        view = New DataView([set].MacroPlot)
                        view.RowFilter = GetFilterStringByGuids("MacroPlot_RegistrationUnit_GUID", regUnitGuidList, False)
                        For Each rowView As DataRowView In view

                            Dim row As PELTALINDataSet.MacroPlotRow = CType(rowView.Row, PELTALINDataSet.MacroPlotRow)

                            If Not macroPlotGuidList.Contains(row.MacroPlot_GUID) Then macroPlotGuidList.Add(row.MacroPlot_GUID)

                        Next

                    End If
                End Using

                'now fill everything
                'most of this works redundant of IMportRecords, since the XML output is used as import later
                selSchemaVersion.Fill(export.Schema_Version)

                ' Each registration unit re-points six adapters at its GUID, and each Fill adds
                ' that unit's rows to the export. If an export table defines a primary key, Fill
                ' merges rows with matching keys instead of adding them again.
                For Each tempguid As Guid In regUnitGuidList
                    Dim paramName As String = "@RegUnit"
                    SetAdapterGuidParameter(selRegistrationUnitById, paramName, tempguid)
                    SetAdapterGuidParameter(selLocalSpeciesByRegUnit, paramName, tempguid)
                    SetAdapterGuidParameter(selAuxSpeciesByRegUnit, paramName, tempguid)
                    SetAdapterGuidParameter(selMM_LocalSpeciesPickListByRegId, paramName, tempguid)
                    SetAdapterGuidParameter(selSpeciesPickListByRegId, paramName, tempguid)
                    SetAdapterGuidParameter(selCandidatePlotByRegId, paramName, tempguid)

                    selRegistrationUnitById.Fill(export.RegistrationUnit)
                    selLocalSpeciesByRegUnit.Fill(export.LocalSpecies)
                    selAuxSpeciesByRegUnit.Fill(export.AuxSpecies)
                    selMM_LocalSpeciesPickListByRegId.Fill(export.MM_LocalSpecies_SpeciesPickList)
                    selSpeciesPickListByRegId.Fill(export.SpeciesPickList)

                    ' Candidate plots at registration-unit level are exported only for units the
                    ' caller named. Units pulled in through project units or macro plots get
                    ' candidate plots only through the project-unit loop below.
                    If registrationUnitGuidList.Contains(tempguid) Then selCandidatePlotByRegId.Fill(export.CandidatePlot)
                Next

                ' Master species are read from a separate SQL Server Compact file named by
                ' masterspeciesfile, not from the server connection. This step must follow the
                ' LocalSpecies fill, because the GUIDs come from that table.
                Using tempCeConnection As New SqlCeConnection(String.Format("Data Source={0};", masterspeciesfile))
                    tempCeConnection.Open()
                    Dim tempCeAdapter As SqlCeDataAdapter
                    tempCeAdapter = SqlCeDataAdapters.CreateDataAdapter(SqlCeDataAdapters.AdapterType.MasterSpeciesByGuid, tempCeConnection)

                    ' Distinct skips repeated master species GUIDs, and null references are
                    ' filtered out, so each species is queried at most once.
                    For Each spguid As Guid In (From ls In export.LocalSpecies _
                                Where Not ls.IsLocalSpecies_MasterSpeciesGUIDNull() _
                                Select ls.LocalSpecies_MasterSpeciesGUID).Distinct

                        SetAdapterGuidParameterCE(tempCeAdapter, "@SpeciesGuid", spguid)
                        tempCeAdapter.Fill(export.MasterSpecies)
                    Next
                    tempCeConnection.Close()
                End Using
                ' Life-form GUIDs are gathered from four master-species columns, the local
                ' species' preferred life form and the aux species' default life form. Contains
                ' keeps each GUID once, so each life form is fetched once below.
                Dim fillLifeForms = New List(Of Guid)
                For Each row In export.MasterSpecies
                    If Not row.IsMasterSpecies_DefaultLifeFormGUIDNull Then
                        If Not fillLifeForms.Contains(row.MasterSpecies_DefaultLifeFormGUID) Then _
                            fillLifeForms.Add(row.MasterSpecies_DefaultLifeFormGUID)
                    End If
                    If Not row.IsMasterSpecies_LifeForm1GUIDNull Then
                        If Not fillLifeForms.Contains(row.MasterSpecies_LifeForm1GUID) Then _
                            fillLifeForms.Add(row.MasterSpecies_LifeForm1GUID)
                    End If
                    If Not row.IsMasterSpecies_LifeForm2GUIDNull Then
                        If Not fillLifeForms.Contains(row.MasterSpecies_LifeForm2GUID) Then _
                            fillLifeForms.Add(row.MasterSpecies_LifeForm2GUID)
                    End If
                    If Not row.IsMasterSpecies_LifeForm3GUIDNull Then
                        If Not fillLifeForms.Contains(row.MasterSpecies_LifeForm3GUID) Then _
                            fillLifeForms.Add(row.MasterSpecies_LifeForm3GUID)
                    End If
                Next


                ' Preferred life forms set on local species are added even when they differ from
                ' the master species' own life forms.
                For Each spguid As Guid In (From ls In export.LocalSpecies _
                                            Where Not ls.IsLocalSpecies_PreferedLifeForm_GUIDNull _
                                            Select ls.LocalSpecies_PreferedLifeForm_GUID).Distinct
                    If Not fillLifeForms.Contains(spguid) Then fillLifeForms.Add(spguid)

                Next
                ' AuxSpeciesRow follows the relation to export.AuxSpecies, so it relies on the
                ' parent aux species row having been loaded by the registration-unit loop above.
                For Each spguid As Guid In (From ls In export.LocalSpecies _
                                            Where Not ls.IsLocalSpecies_AuxSpeciesGUIDNull _
                                           Select ls.AuxSpeciesRow.AuxSpecies_DefaultLifeFormGUID).Distinct
                    If Not fillLifeForms.Contains(spguid) Then fillLifeForms.Add(spguid)

                Next


                ' Lookup rows are fetched one GUID at a time into LU_LifeForm after all species
                ' tables are complete.
                For Each lifeform As Guid In fillLifeForms
                    SetAdapterGuidParameter(selLU_LifeFormByLifeFormGuid, "@LifeFormGuid", lifeform)
                    selLU_LifeFormByLifeFormGuid.Fill(export.LU_LifeForm)
                Next

                ' Candidate plots are filled here again per project unit. This is how registration
                ' units the caller did not name still get candidate plots.
                For Each tempguid As Guid In projectUnitGuidList
                    Dim paramName As String = "@ProjUnit"
                    SetAdapterGuidParameter(selProjectUnitById, paramName, tempguid)
                    SetAdapterGuidParameter(selCandidatePlotByProjUnit, paramName, tempguid)
                    SetAdapterGuidParameter(selMetaDataByProjUnit, paramName, tempguid)
                    SetAdapterGuidParameter(selMonitoringStatusByProjUnit, paramName, tempguid)

                    selProjectUnitById.Fill(export.ProjectUnit)
                    selCandidatePlotByProjUnit.Fill(export.CandidatePlot)
                    selMetaDataByProjUnit.Fill(export.MetaData)
                    selMonitoringStatusByProjUnit.Fill(export.MonitoringStatus)
                Next

                ' For each macro plot, the link query is run once per project unit. Example: 3
                ' macro plots and 2 project units give 6 link queries. The @MacroPlot value set
                ' first stays on the adapter through the inner loop, because only @ProjUnit
                ' changes there.
                For Each tempguid As Guid In macroPlotGuidList
                    Dim paramName As String


                    paramName = "@MacroPlot"
                    SetAdapterGuidParameter(selMM_ProjectUnitMacroPlotByProjUnitAndMacroPlot, paramName, tempguid)
                    paramName = "@ProjUnit"
                    For Each tempguid2 As Guid In projectUnitGuidList
                        SetAdapterGuidParameter(selMM_ProjectUnitMacroPlotByProjUnitAndMacroPlot, paramName, tempguid2)
                        selMM_ProjectUnitMacroPlotByProjUnitAndMacroPlot.Fill(export.MM_ProjectUnit_MacroPlot)
                    Next

                    ' The same @MacroPlot name is set on two further adapters, and the plot and
                    ' its sample events are appended.
                    paramName = "@MacroPlot"
                    SetAdapterGuidParameter(selMacroPlotByMacroPlot, paramName, tempguid)
                    SetAdapterGuidParameter(selSampleEventByMacroPlot, paramName, tempguid)
                    selMacroPlotByMacroPlot.Fill(export.MacroPlot)
                    selSampleEventByMacroPlot.Fill(export.SampleEvent)
                Next

                'exclude sample events
                If excludeSampleEventsGuidList.Count > 0 Then
                    For Each sampleRow As PELTALINExportImport.SampleEventRow In export.SampleEvent.Rows
                        If excludeSampleEventsGuidList.Contains(sampleRow.SampleEvent_GUID) Then sampleRow.Delete()

                    Next
                    export.SampleEvent.AcceptChanges()

                End If

                ' Only sample events that survived exclusion reach this loop. Their GUIDs feed the
                ' protocol link queries, and their copies feed the sample-data step.
                For Each sampleRow As PELTALINExportImport.SampleEventRow In export.SampleEvent.Rows

                    Dim paramName As String
                    sampleEventGuidList.Add(sampleRow.SampleEvent_GUID)

                    'and add samplevents that need to be exported to temp table
                    Dim tempSampleTableRow As PELTALINDataSet.SampleEventRow
                    ' The row is created from the class's own _dataset schema but is never added
                    ' to that table. It only lives in sampleTable, which is later handed to
                    ' DataTableFactory. Columns are copied by name because the rows belong to two
                    ' different typed datasets.
                    tempSampleTableRow = _dataset.SampleEvent.NewSampleEventRow
                    tempSampleTableRow.Item("SampleEvent_GUID") = sampleRow.Item("SampleEvent_GUID")
                    tempSampleTableRow.Item("SampleEvent_Original_GUID") = sampleRow.Item("SampleEvent_Original_GUID")
                    tempSampleTableRow.Item("SampleEvent_Date") = sampleRow.Item("SampleEvent_Date")
                    tempSampleTableRow.Item("SampleEvent_Plot_GUID") = sampleRow.Item("SampleEvent_Plot_GUID")
                    tempSampleTableRow.Item("SampleEvent_Comment") = sampleRow.Item("SampleEvent_Comment")
                    tempSampleTableRow.Item("SampleEvent_DefaultMonitoringStatus") = sampleRow.Item("SampleEvent_DefaultMonitoringStatus")
                    tempSampleTableRow.Item("SampleEvent_TreatmentUnit") = sampleRow.Item("SampleEvent_TreatmentUnit")
                    tempSampleTableRow.Item("SampleEvent_UV1") = sampleRow.Item("SampleEvent_UV1")
                    tempSampleTableRow.Item("SampleEvent_UV2") = sampleRow.Item("SampleEvent_UV2")
                    tempSampleTableRow.Item("SampleEvent_UV3") = sampleRow.Item("SampleEvent_UV3")
                    tempSampleTableRow.Item("SampleEvent_Who") = sampleRow.Item("SampleEvent_Who")

                    sampleTable.Add(tempSampleTableRow)
                    paramName = "@SampleEvent"
                    ' The sample event GUID is set once, then the link query runs once per project
                    ' unit with @ProjUnit changed each time.
                    SetAdapterGuidParameter(selMM_MonitoringStatus_SampleEventByProjUnitAndSampleEvent, paramName, sampleRow.SampleEvent_GUID)
                    paramName = "@ProjUnit"
                    For Each tempguid2 As Guid In projectUnitGuidList

                        SetAdapterGuidParameter(selMM_MonitoringStatus_SampleEventByProjUnitAndSampleEvent, paramName, tempguid2)
                        selMM_MonitoringStatus_SampleEventByProjUnitAndSampleEvent.Fill(export.MM_MonitoringStatus_SampleEvent)
                    Next

                Next

                'fill package data to be exported.
                Dim tempProtocolDataTable As PELTALIN.DataAccessModule.ProtocolManagerDataAccess.PMDataSet.ProtocolDataTable
                ' Protocols come from the protocol data instance held by the class, not from the
                ' server query, and every protocol row there is taken.
                tempProtocolDataTable = _ProtocolDataInstance.DataSet.Protocol

                For Each tempProtocolRow As PELTALIN.DataAccessModule.ProtocolManagerDataAccess.PMDataSet.ProtocolRow In tempProtocolDataTable
                    If Not protocolGuidList.Contains(tempProtocolRow.Protocol_GUID) Then protocolGuidList.Add(tempProtocolRow.Protocol_GUID)
                Next

                'Get a list of distinct methodIds from the protocol list
                Dim methodIdList As New List(Of Guid)

                ' Only link rows whose protocol is in protocolGuidList contribute methods, and
                ' Contains keeps each method GUID once.
                For Each tempMMRow As PELTALIN.DataAccessModule.ProtocolManagerDataAccess.PMDataSet.MM_Protocol_MethodRow In _ProtocolDataInstance.DataSet.MM_Protocol_Method
                    If protocolGuidList.Contains(tempMMRow.MM_Protocol_GUID) Then
                        If Not methodIdList.Contains(tempMMRow.MM_Method_GUID) Then methodIdList.Add(tempMMRow.MM_Method_GUID)
                    End If
                Next


                ' Each method GUID re-points all method-level adapters, so the method definitions,
                ' attributes, codes, lookups, organisations and references are exported per
                ' method.
                For Each tempGuid As Guid In methodIdList

                    Dim paramname As String = "@MethodGuid"
                    SetAdapterGuidParameter(selSampleAttributeByMethod, paramname, tempGuid)
                    SetAdapterGuidParameter(selMethodAttributeByMethod, paramname, tempGuid)
                    SetAdapterGuidParameter(selLU_DataLevelByMethod, paramname, tempGuid)
                    SetAdapterGuidParameter(selLU_UnitByMethod, paramname, tempGuid)
                    SetAdapterGuidParameter(selLU_DataTypeByMethod, paramname, tempGuid)
                    SetAdapterGuidParameter(selMethodAttributeCodeByMethod, paramname, tempGuid)
                    SetAdapterGuidParameter(selSampleAttributeCodeByMethod, paramname, tempGuid)
                    SetAdapterGuidParameter(selMethodByMethod, paramname, tempGuid)
                    SetAdapterGuidParameter(selMethodVersionByMethod, paramname, tempGuid)
                    SetAdapterGuidParameter(selMM_Method_ReferenceByMethod, paramname, tempGuid)
                    SetAdapterGuidParameter(selMM_OrganizationMethodByMethod, paramname, tempGuid)
                    SetAdapterGuidParameter(selOrganizationByMethod, paramname, tempGuid)
                    SetAdapterGuidParameter(selOrganizationGroupByMethod, paramname, tempGuid)
                    SetAdapterGuidParameter(selMM_Protocol_MethodByMethod, paramname, tempGuid)
                    SetAdapterGuidParameter(selReference_BookByMethod, paramname, tempGuid)
                    SetAdapterGuidParameter(selReference_JournalByMethod, paramname, tempGuid)
                    SetAdapterGuidParameter(selReference_WebsiteByMethod, paramname, tempGuid)
                    SetAdapterGuidParameter(selLU_ShapeByMethod, paramname, tempGuid)

                    selSampleAttributeByMethod.Fill(export.SampleAttribute)
                    selMethodAttributeByMethod.Fill(export.MethodAttribute)
                    selLU_DataLevelByMethod.Fill(export.LU_DataLevel)
                    selLU_UnitByMethod.Fill(export.LU_Unit)
                    selLU_DataTypeByMethod.Fill(export.LU_DataType)
                    selMethodAttributeCodeByMethod.Fill(export.MethodAttributeCode)
                    selSampleAttributeCodeByMethod.Fill(export.SampleAttributeCode)
                    selMethodByMethod.Fill(export.Method)
                    selMethodVersionByMethod.Fill(export.MethodVersion)
                    selMM_Method_ReferenceByMethod.Fill(export.MM_Method_Reference)
                    selMM_OrganizationMethodByMethod.Fill(export.MM_Organization_Method)
                    selOrganizationByMethod.Fill(export.Organization)
                    selOrganizationGroupByMethod.Fill(export.OrganizationGroup)
                    selMM_Protocol_MethodByMethod.Fill(export.MM_Protocol_Method)
                    selReference_BookByMethod.Fill(export.Reference_Book)
                    selReference_JournalByMethod.Fill(export.Reference_Journal)
                    selReference_WebsiteByMethod.Fill(export.Reference_WebSite)
                    selLU_ShapeByMethod.Fill(export.LU_Shape)

                Next
                ' Sample-event-to-protocol links are queried for every pair of protocol and kept
                ' sample event. Example: 2 protocols and 4 sample events give 8 queries. The
                ' protocol's own rows follow.
                For Each tempGuid As Guid In protocolGuidList

                    Dim paramname As String = "@ProtocolGuid"
                    SetAdapterGuidParameter(selMM_SampleEvent_ProtocolBySampleEventAndProtocol, paramname, tempGuid)

                    ' The @ProtocolGuid value set just above stays on the adapter while only
                    ' @SampleEvent changes in the inner loop.
                    paramname = "@SampleEvent"
                    For Each sampleGuid As Guid In sampleEventGuidList
                        SetAdapterGuidParameter(selMM_SampleEvent_ProtocolBySampleEventAndProtocol, paramname, sampleGuid)
                        selMM_SampleEvent_ProtocolBySampleEventAndProtocol.Fill(export.MM_SampleEvent_Protocol)
                    Next

                    ' The parameter name is set back to @ProtocolGuid before the protocol-level
                    ' adapters are pointed at the current protocol.
                    paramname = "@ProtocolGuid"
                    SetAdapterGuidParameter(selProtocolByProtocol, paramname, tempGuid)
                    SetAdapterGuidParameter(selMM_Project_ProtocolByProtocol, paramname, tempGuid)
                    SetAdapterGuidParameter(selProjectByProtocol, paramname, tempGuid)
                    SetAdapterGuidParameter(selProgramByProtocol, paramname, tempGuid)
                    SetAdapterGuidParameter(selLU_ContactByProtocol, paramname, tempGuid)
                    SetAdapterGuidParameter(selProtocolVersionByProtocol, paramname, tempGuid)

                    selProtocolByProtocol.Fill(export.Protocol)
                    selMM_Project_ProtocolByProtocol.Fill(export.MM_Project_Protocol)
                    selProjectByProtocol.Fill(export.Project)
                    selProgramByProtocol.Fill(export.Program)
                    selLU_ContactByProtocol.Fill(export.LU_Contact)
                    selProtocolVersionByProtocol.Fill(export.ProtocolVersion)

                Next

                'Lets attempt to fill the export.sampleRow table
                Dim sampleRowId As Integer = 0
                Dim attributeRowId As Integer = 0

                ' sampleRowId and attributeRowId count across all methods and are never reset, so
                ' exported rows get fresh IDs 1, 2, 3 and so on. Example: a first method with 3
                ' data rows and a second with 2 give SampleRow_IDs 1 to 3, then 4 and 5. The block
                ' is skipped when no sample events remain.
                If sampleEventGuidList.Count > 0 Then

                    Dim selSampleRow As SqlClient.SqlDataAdapter
                    Dim selAttributeRow As SqlClient.SqlDataAdapter

                    ' These two adapters look up one existing SampleRow or AttributeRow by its
                    ' integer ID to recover the row's GUIDs.
                    selSampleRow = InitAdapter(connection, SqlQuery.Sel_ExportImportSampleRowBySampleRowId)
                    selAttributeRow = InitAdapter(connection, SqlQuery.Sel_ExportImportAttributeRowByAttributeRowId)

                    Dim sampleRowIdName As String = "@SampleRowId"
                    Dim attributeRowIdName As String = "@AttributeRowId"

                    Dim exportImportTableAdapter As DataTableTableAdapter

                    ' This scratch dataset holds only the single looked-up row at a time. It is
                    ' cleared after each use, so index 0 always refers to the row just fetched.
                    Dim exportImportDataSample As New PELTALINExportImport()

                    ' Each method in the protocol data instance gets a table adapter built from
                    ' the exported sample events in sampleTable.
                    For Each tempDataRow As ProtocolManagerDataAccess.PMDataSet.MethodRow In _ProtocolDataInstance.DataSet.Method.Rows
                        exportImportTableAdapter = DataTableFactory.GetDataTableTableAdapter(_ProtocolDataInstance, tempDataRow, sampleTable, Me)

                        ' Each row of SampleAttributeDataTable becomes one new SampleRow in the
                        ' export, plus one SampleData row per sample attribute that has a value.
                        For Each datarow As DataRow In exportImportTableAdapter.SampleAttributeDataTable.Rows

                            'add objects to sampleRow and sampleData table in exportImport.
                            sampleRowId = sampleRowId + 1

                            ' The old database ID of the row is used only to fetch its GUIDs. The
                            ' export row receives the new sequential ID instead.
                            SetAdapterIntParameter(selSampleRow, sampleRowIdName, DirectCast(datarow.Item("SampleData_SampleRow_ID"), Integer))
                            selSampleRow.Fill(exportImportDataSample.SampleRow)
                            ' Each SampleData_SampleRow_ID is expected to match a SampleRow. If
                            ' the lookup returns no row, indexing at 0 throws and the whole export
                            ' fails through the Catch block.
                            Dim dataRowGuid1 As Guid = CType(exportImportDataSample.SampleRow(0).Item("SampleRow_DataRow_GUID"), Guid)

                            Dim dataRowGuid2 As Guid
                            ' When no original GUID is stored, the row's own GUID stands in as its
                            ' original, so the export column is always set.
                            If IsDBNull(exportImportDataSample.SampleRow(0).Item("SampleRow_Original_GUID")) Then
                                dataRowGuid2 = dataRowGuid1
                            Else
                                dataRowGuid2 = CType(exportImportDataSample.SampleRow(0).Item("SampleRow_Original_GUID"), Guid)
                            End If

                            Dim exportImportSampleRowRow As PELTALINExportImport.SampleRowRow = export.SampleRow.NewSampleRowRow
                            exportImportSampleRowRow.SampleRow_DataRow_GUID = dataRowGuid1
                            exportImportSampleRowRow.SampleRow_Original_GUID = dataRowGuid2


                            exportImportSampleRowRow.SampleRow_ID = sampleRowId

                            ' The row is added before its SampleData rows are built, because each
                            ' SampleData row is created with this row as its parent.
                            export.SampleRow.AddSampleRowRow(exportImportSampleRowRow)

                            ' The field-name column of each sample attribute names the column to
                            ' read in the data row. A null value there means no SampleData row is
                            ' written for that attribute.
                            Dim sampleAttrRowList As ProtocolManagerDataAccess.PMDataSet.SampleAttributeRow() = tempDataRow.GetSampleAttributeRows
                            For i As Integer = 0 To sampleAttrRowList.Length - 1
                                Dim sampledataRow As ProtocolManagerDataAccess.PMDataSet.SampleAttributeRow = sampleAttrRowList(i)

                                If Not datarow.IsNull(sampledataRow.SampleAtt_FieldName) Then

                                    ' The sample event is found in the export by the data row's
                                    ' event GUID. sampleTable was built from export.SampleEvent,
                                    ' so the events passed to the factory are ones present there.
                                    ' The value is stored as its string form.
                                    export.SampleData.AddSampleDataRow(sampledataRow.SampleAtt_ID, exportImportSampleRowRow, export.SampleEvent.FindBySampleEvent_GUID(CType(datarow.Item("SampleData_SampleEvent_GUID"), [Guid])), datarow.Item(sampledataRow.SampleAtt_FieldName).ToString())
                                End If
                            Next

                            'Now lets get AttributeData....
                            Dim attrDataRows As DataRow() = exportImportTableAdapter.GetAttributeDataGivenSampleData(datarow)

                            ' Each attribute row tied to this sample row gets its own new
                            ' sequential ID, in the same way as the sample rows.
                            For Each attrDataRow As DataRow In attrDataRows

                                attributeRowId += 1

                                ' The old AttributeRow ID fetches only the GUIDs. The same
                                ' fallback to the row's own GUID applies when no original GUID is
                                ' stored.
                                SetAdapterIntParameter(selAttributeRow, attributeRowIdName, DirectCast(attrDataRow.Item("AttributeData_DataRow_ID"), Integer))
                                selAttributeRow.Fill(exportImportDataSample.AttributeRow)
                                Dim dataRowGuidAttr1 As Guid = CType(exportImportDataSample.AttributeRow(0).Item("AttributeRow_DataRow_GUID"), Guid)

                                Dim dataRowGuidAttr2 As Guid
                                If IsDBNull(exportImportDataSample.AttributeRow(0).Item("AttributeRow_Original_GUID")) Then
                                    dataRowGuidAttr2 = dataRowGuidAttr1
                                Else
                                    dataRowGuidAttr2 = CType(exportImportDataSample.AttributeRow(0).Item("AttributeRow_Original_GUID"), Guid)
                                End If

                                Dim exportImportAttrRowRow As PELTALINExportImport.AttributeRowRow = export.AttributeRow.NewAttributeRowRow

                                exportImportAttrRowRow.AttributeRow_DataRow_GUID = dataRowGuidAttr1
                                exportImportAttrRowRow.AttributeRow_Original_GUID = dataRowGuidAttr2
                                exportImportAttrRowRow.AttributeRow_ID = attributeRowId

                                ' The new AttributeRow is added before its AttributeData rows,
                                ' which reference it and the enclosing SampleRow.
                                export.AttributeRow.AddAttributeRowRow(exportImportAttrRowRow)

                                Dim methodAttrRowList As ProtocolManagerDataAccess.PMDataSet.MethodAttributeRow() = tempDataRow.GetMethodAttributeRows()

                                For i As Integer = 0 To methodAttrRowList.Length - 1
                                    Dim methodDataRow As ProtocolManagerDataAccess.PMDataSet.MethodAttributeRow = methodAttrRowList(i)

                                    ' Method attributes are matched by field name against the
                                    ' attribute data row, and null values are skipped in the same
                                    ' way as sample attributes.
                                    If Not attrDataRow.IsNull(methodDataRow.MethodAtt_FieldName) Then

                                        export.AttributeData.AddAttributeDataRow(methodDataRow.MethodAtt_ID, exportImportAttrRowRow, exportImportSampleRowRow, attrDataRow.Item(methodDataRow.MethodAtt_FieldName).ToString())

                                    End If
                                Next
                                ' Clearing after each attribute row keeps index 0 pointing at the
                                ' next looked-up row.
                                exportImportDataSample.AttributeRow.Clear()

                            Next

                            ' The scratch SampleRow table is cleared for the same reason before
                            ' the next data row is processed.
                            exportImportDataSample.SampleRow.Clear()

                        Next
                    Next
                End If

                ' These settings, fuel-constant and lookup tables take no parameters and are
                ' exported whole, whatever the selection.
                selDataGridViewSettings.Fill(export.DataGridViewSettings)
                selFuelConstants_CWD.Fill(export.FuelConstants_CWD)
                selFuelConstants_DL.Fill(export.FuelConstants_DL)
                selFuelConstants_ExpDL.Fill(export.FuelConstants_ExpDL)
                selFuelConstants_FWD.Fill(export.FuelConstants_FWD)
                selFuelConstants_Veg.Fill(export.FuelConstants_Veg)
                selLU_LifeCycle.Fill(export.LU_LifeCycle)
                selLU_MacroPlot_Type.Fill(export.LU_MacroPlot_Type)
                selMasterSpecies_LastModified.Fill(export.MasterSpecies_LastModified)
                selSettings.Fill(export.Settings)

                ' Disposal at the end of the Using block would also close the connection. The
                ' explicit Close marks the end of the fills.
                connection.Close()
            End Using
        Catch ex As Exception
            'catch SQL errors
            Import_Helpers.PrintAllErrs(export)
            ' The error is logged and then rethrown to the caller.
            ExceptionHandling.LogExceptionInFunction(ex, False)
            ' The bare Throw rethrows the same exception with its stack trace after logging, so
            ' the caller never receives a partly filled export.
            Throw
        End Try

        ' Returned only when the export completed.
        Return export
    End Function
#End Region

End Class
End Namespace
