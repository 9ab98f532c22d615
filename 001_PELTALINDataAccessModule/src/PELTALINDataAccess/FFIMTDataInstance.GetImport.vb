' Builds a self-contained export data set from a SQL Server Compact database. It first widens the
' caller's selection of registration units, project units and macro plots into complete GUID
' lists, then copies every related row into the export tables. The work runs in a fixed order: an
' in-memory copy of six tables resolves the selection, then parameterised fills go from
' registration units to species and life forms, project units, macro plots and sample events,
' methods and protocols, and finally sample and attribute rows. Later steps read GUIDs from tables
' that earlier steps filled, so the order of the blocks matters. Master species come from a second
' database file, and protocol and method GUIDs come from the protocol data instance rather than
' from the selection.
Imports System.Data.SqlServerCe
Imports PELTALIN.Utilities
Namespace PELTALINDataAccess
Partial Public Class FFIMTDataInstance
    Implements IDataInstance

    ''' <summary>
    ''' Gathers the selected records and everything they depend on into a new PELTALINExportImport. The
    ''' first four arguments are GUID strings turned into lists by
    ''' DataViewTools.TransformGuidStringsToList. If no registration units, project units or macro
    ''' plots are selected, every registration unit is exported. Any exception ends collection
    ''' early: it is logged and rethrown, so a partly filled data set is never returned.
    ''' </summary>
    Public Function GetImport(ByVal myConnection As String,
                              ByVal registrationUnitGuids As String,
                              ByVal projectUnitGuids As String,
                              ByVal macroPlotGuids As String,
                              ByVal excludeSampleEventGuids As String) As PELTALINExportImport Implements IDataInstance.GetImport
        ' The instance method passes its own protocol data instance field to the shared overload,
        ' so all of the export logic lives in one place.
        Return GetImport(_ProtocolDataInstance, myConnection, registrationUnitGuids, projectUnitGuids, macroPlotGuids, excludeSampleEventGuids)
    End Function

    ''' <summary>
    ''' The work of GetImport, on the given protocol instance: the local data instance reads
    ''' SQL Server Compact files the same way.
    ''' </summary>
    Friend Shared Function GetImport(ByVal _ProtocolDataInstance As ProtocolManagerDataAccess.IPMDataInstance,
                              ByVal myConnection As String,
                              ByVal registrationUnitGuids As String,
                              ByVal projectUnitGuids As String,
                              ByVal macroPlotGuids As String,
                              ByVal excludeSampleEventGuids As String) As PELTALINExportImport
        ' The master species file path is read here, but that file is opened only after the local
        ' species rows are known, on a second connection.
        Dim masterspeciesfile As String = FileSystemTools.GetSpeciesFilePath
        ' Every Fill below appends rows to this one object, and it is returned only when the Try
        ' block completes without an exception.
        Dim _ExportData As PELTALINExportImport = New PELTALINExportImport
        ' The Finally block disposes exactly the adapters in this list, on success and on failure
        ' alike. Adapters created later in the method are not added to it.
        Dim CreatedAdapters As New List(Of SqlCeDataAdapter)
        Try
            ' The Using block closes the connection even when a fill throws, before the Catch and
            ' Finally blocks run.
            Using SqlCEConnection As New SqlCeConnection(myConnection)
                SqlCEConnection.Open()
                ' Most of these adapters are parameterised by a single GUID and are reused inside
                ' loops: the loop sets the parameter and calls Fill once per GUID. The few with no
                ' such parameter are filled once near the end.
                Dim Schema_VersionDataAdapter As SqlCeDataAdapter = SqlCeDataAdapters.CreateDataAdapter(SqlCeDataAdapters.AdapterType.Schema_Version, SqlCEConnection)
                Dim RegistrationUnitDataAdapter As SqlCeDataAdapter = SqlCeDataAdapters.CreateDataAdapter(SqlCeDataAdapters.AdapterType.RegistrationUnitById, SqlCEConnection)
                Dim ProjectUnitDataAdapter As SqlCeDataAdapter = SqlCeDataAdapters.CreateDataAdapter(SqlCeDataAdapters.AdapterType.ProjectUnitWithAuditById, SqlCEConnection)
                Dim LocalSpeciesAdapter As SqlCeDataAdapter = SqlCeDataAdapters.CreateDataAdapter(SqlCeDataAdapters.AdapterType.LocalSpeciesByRegUnitId, SqlCEConnection)
                Dim AuxSpeciesAdapter As SqlCeDataAdapter = SqlCeDataAdapters.CreateDataAdapter(SqlCeDataAdapters.AdapterType.AuxSpeciesByRegUnit, SqlCEConnection)
                Dim LifeFormByMSDataAdapter As SqlCeDataAdapter = SqlCeDataAdapters.CreateDataAdapter(SqlCeDataAdapters.AdapterType.LU_LifeFormByByMSGuid, SqlCEConnection)
                Dim LifeFormByIdDataAdapter As SqlCeDataAdapter = SqlCeDataAdapters.CreateDataAdapter(SqlCeDataAdapters.AdapterType.LU_LifeFormByLifeFormGuid, SqlCEConnection)
                Dim MMLocalSpeciesPickListDataAdapter As SqlCeDataAdapter = SqlCeDataAdapters.CreateDataAdapter(SqlCeDataAdapters.AdapterType.MM_LocalSpeciesPickListByRegId, SqlCEConnection)
                Dim SpeciesPickListAdapter As SqlCeDataAdapter = SqlCeDataAdapters.CreateDataAdapter(SqlCeDataAdapters.AdapterType.SpeciesPickListByRegId, SqlCEConnection)
                Dim CandidatePlotAdapter As SqlCeDataAdapter = SqlCeDataAdapters.CreateDataAdapter(SqlCeDataAdapters.AdapterType.CandidatePlotByRegId, SqlCEConnection)
                Dim CandidatePlotProjUnitAdapter As SqlCeDataAdapter = SqlCeDataAdapters.CreateDataAdapter(SqlCeDataAdapters.AdapterType.CandidatePlotByProjUnit, SqlCEConnection)
                Dim MMProjUnitMacroPlotAdapter As SqlCeDataAdapter = SqlCeDataAdapters.CreateDataAdapter(SqlCeDataAdapters.AdapterType.MM_ProjectUnitMacroPlotByProjUnitAndMacroPlot, SqlCEConnection)
                Dim MacroPlotAdapter As SqlCeDataAdapter = SqlCeDataAdapters.CreateDataAdapter(SqlCeDataAdapters.AdapterType.MacroPlotWithAuditByMacroPlot, SqlCEConnection)
                Dim MetaDataByProjUnit As SqlCeDataAdapter = SqlCeDataAdapters.CreateDataAdapter(SqlCeDataAdapters.AdapterType.MetaDataByProjUnit, SqlCEConnection)
                Dim MonitoringStatusAdapter As SqlCeDataAdapter = SqlCeDataAdapters.CreateDataAdapter(SqlCeDataAdapters.AdapterType.MonitoringStatusByProjUnit, SqlCEConnection)
                Dim MMMonitoringStatusSampleEventAdapter As SqlCeDataAdapter = SqlCeDataAdapters.CreateDataAdapter(SqlCeDataAdapters.AdapterType.MM_MonitoringStatus_SampleEventByProjUnitAndSampleEvent, SqlCEConnection)
                Dim SampleEventAdapter As SqlCeDataAdapter = SqlCeDataAdapters.CreateDataAdapter(SqlCeDataAdapters.AdapterType.SampleEventWithAuditByMacroPlot, SqlCEConnection)
                Dim MMSampleEventProtocolAdapter As SqlCeDataAdapter = SqlCeDataAdapters.CreateDataAdapter(SqlCeDataAdapters.AdapterType.MM_SampleEvent_ProtocolBySampleEventAndProtocol, SqlCEConnection)
                Dim SampleAttributeByMethodAdapter As SqlCeDataAdapter = SqlCeDataAdapters.CreateDataAdapter(SqlCeDataAdapters.AdapterType.SampleAttributeByMethod, SqlCEConnection)
                Dim MethodAttributeByMethodAdapter As SqlCeDataAdapter = SqlCeDataAdapters.CreateDataAdapter(SqlCeDataAdapters.AdapterType.MethodAttributeMyMethod, SqlCEConnection)
                Dim LUDataLevelByMethodAdapter As SqlCeDataAdapter = SqlCeDataAdapters.CreateDataAdapter(SqlCeDataAdapters.AdapterType.LU_DataLevelByMethod, SqlCEConnection)
                Dim LUUnitByMethodAdapter As SqlCeDataAdapter = SqlCeDataAdapters.CreateDataAdapter(SqlCeDataAdapters.AdapterType.LU_UnitByMethod, SqlCEConnection)
                Dim LUDataTypeByMethodAdapter As SqlCeDataAdapter = SqlCeDataAdapters.CreateDataAdapter(SqlCeDataAdapters.AdapterType.LU_DataTypeByMethod, SqlCEConnection)
                Dim MethodAttributeCodeByMethodAdapter As SqlCeDataAdapter = SqlCeDataAdapters.CreateDataAdapter(SqlCeDataAdapters.AdapterType.MethodAttributeCodeByMethod, SqlCEConnection)
                Dim SampleAttributeCodeByMethodAdapter As SqlCeDataAdapter = SqlCeDataAdapters.CreateDataAdapter(SqlCeDataAdapters.AdapterType.SampleAttributeCodeByMethod, SqlCEConnection)
                Dim MethodByMethodAdapter As SqlCeDataAdapter = SqlCeDataAdapters.CreateDataAdapter(SqlCeDataAdapters.AdapterType.MethodbyMethod, SqlCEConnection)
                Dim MethodVersionByMethodAdapter As SqlCeDataAdapter = SqlCeDataAdapters.CreateDataAdapter(SqlCeDataAdapters.AdapterType.MethodVersionByMethod, SqlCEConnection)
                Dim MMMethodReferenceByMethodAdapter As SqlCeDataAdapter = SqlCeDataAdapters.CreateDataAdapter(SqlCeDataAdapters.AdapterType.MM_Method_ReferenceByMethod, SqlCEConnection)
                Dim MMOrganizationMethodadapter As SqlCeDataAdapter = SqlCeDataAdapters.CreateDataAdapter(SqlCeDataAdapters.AdapterType.MM_OrganizationMethodByMethod, SqlCEConnection)
                Dim OrganizationByMethodAdapter As SqlCeDataAdapter = SqlCeDataAdapters.CreateDataAdapter(SqlCeDataAdapters.AdapterType.OrganizationByMethod, SqlCEConnection)
                Dim OrganizationGroupByMethodAdapter As SqlCeDataAdapter = SqlCeDataAdapters.CreateDataAdapter(SqlCeDataAdapters.AdapterType.OrganizationGroupByMethod, SqlCEConnection)
                Dim MMProtocolMethodAdapter As SqlCeDataAdapter = SqlCeDataAdapters.CreateDataAdapter(SqlCeDataAdapters.AdapterType.MM_Protocol_MethodByMethod, SqlCEConnection)
                Dim ProtocolAdapter As SqlCeDataAdapter = SqlCeDataAdapters.CreateDataAdapter(SqlCeDataAdapters.AdapterType.ProtocolByProtocol, SqlCEConnection)
                Dim MMProjectProtocolAdapter As SqlCeDataAdapter = SqlCeDataAdapters.CreateDataAdapter(SqlCeDataAdapters.AdapterType.MM_Project_ProtocolByProtocol, SqlCEConnection)
                Dim ProjectAdapter As SqlCeDataAdapter = SqlCeDataAdapters.CreateDataAdapter(SqlCeDataAdapters.AdapterType.ProjectByProtocol, SqlCEConnection)
                Dim ProgramAdapter As SqlCeDataAdapter = SqlCeDataAdapters.CreateDataAdapter(SqlCeDataAdapters.AdapterType.ProgramByProtocol, SqlCEConnection)
                Dim LUContactAdapter As SqlCeDataAdapter = SqlCeDataAdapters.CreateDataAdapter(SqlCeDataAdapters.AdapterType.LU_ContactByProtocol, SqlCEConnection)
                Dim ProtocolVersionAdapter As SqlCeDataAdapter = SqlCeDataAdapters.CreateDataAdapter(SqlCeDataAdapters.AdapterType.ProtocolVersionByProtocol, SqlCEConnection)
                Dim ReferenceBookByMethodAdapter As SqlCeDataAdapter = SqlCeDataAdapters.CreateDataAdapter(SqlCeDataAdapters.AdapterType.Reference_BookByMethod, SqlCEConnection)
                Dim ReferenceJournalByMethodAdapter As SqlCeDataAdapter = SqlCeDataAdapters.CreateDataAdapter(SqlCeDataAdapters.AdapterType.Reference_JournalByMethod, SqlCEConnection)
                Dim ReferenceWebsiteByMethodAdapter As SqlCeDataAdapter = SqlCeDataAdapters.CreateDataAdapter(SqlCeDataAdapters.AdapterType.Reference_WebsiteByMethod, SqlCEConnection)
                Dim DataGridViewSettingsAdapter As SqlCeDataAdapter = SqlCeDataAdapters.CreateDataAdapter(SqlCeDataAdapters.AdapterType.DataGridViewSettings, SqlCEConnection)
                Dim CWDFuelConstAdapter As SqlCeDataAdapter = SqlCeDataAdapters.CreateDataAdapter(SqlCeDataAdapters.AdapterType.FuelConstants_CWD, SqlCEConnection)
                Dim DLFuelConstAdapter As SqlCeDataAdapter = SqlCeDataAdapters.CreateDataAdapter(SqlCeDataAdapters.AdapterType.FuelConstants_DL, SqlCEConnection)
                Dim ExpDLFuelConstAdapter As SqlCeDataAdapter = SqlCeDataAdapters.CreateDataAdapter(SqlCeDataAdapters.AdapterType.FuelConstants_ExpDL, SqlCEConnection)
                Dim FWDFuelConstAdapter As SqlCeDataAdapter = SqlCeDataAdapters.CreateDataAdapter(SqlCeDataAdapters.AdapterType.FuelConstants_FWD, SqlCEConnection)
                Dim VegFuelConstAdapter As SqlCeDataAdapter = SqlCeDataAdapters.CreateDataAdapter(SqlCeDataAdapters.AdapterType.FuelConstants_Veg, SqlCEConnection)
                Dim LUlifecycleAdapter As SqlCeDataAdapter = SqlCeDataAdapters.CreateDataAdapter(SqlCeDataAdapters.AdapterType.LU_LifeCycle, SqlCEConnection)
                Dim LUmacroPlotTypeAdapter As SqlCeDataAdapter = SqlCeDataAdapters.CreateDataAdapter(SqlCeDataAdapters.AdapterType.LU_MacroPlot_Type, SqlCEConnection)
                Dim LUShapeAdapter As SqlCeDataAdapter = SqlCeDataAdapters.CreateDataAdapter(SqlCeDataAdapters.AdapterType.LU_ShapeByMethod, SqlCEConnection)
                Dim MSLMAdapter As SqlCeDataAdapter = SqlCeDataAdapters.CreateDataAdapter(SqlCeDataAdapters.AdapterType.MasterSpecies_LastModified, SqlCEConnection)
                Dim PELTALINVersionAdapter As SqlCeDataAdapter = SqlCeDataAdapters.CreateDataAdapter(SqlCeDataAdapters.AdapterType.Settings, SqlCEConnection)
                ' Registering the adapters right after they are created means that a failure in
                ' any later step still leads to their disposal in the Finally block.
                CreatedAdapters.AddRange({Schema_VersionDataAdapter, RegistrationUnitDataAdapter, ProjectUnitDataAdapter, LocalSpeciesAdapter,
                                          AuxSpeciesAdapter, LifeFormByMSDataAdapter, LifeFormByIdDataAdapter, MMLocalSpeciesPickListDataAdapter,
                                          SpeciesPickListAdapter, CandidatePlotAdapter, CandidatePlotProjUnitAdapter, MMProjUnitMacroPlotAdapter,
                                          MacroPlotAdapter, MetaDataByProjUnit, MonitoringStatusAdapter, MMMonitoringStatusSampleEventAdapter,
                                          SampleEventAdapter, MMSampleEventProtocolAdapter, SampleAttributeByMethodAdapter, MethodAttributeByMethodAdapter,
                                          LUDataLevelByMethodAdapter, LUUnitByMethodAdapter, LUDataTypeByMethodAdapter, MethodAttributeCodeByMethodAdapter,
                                          SampleAttributeCodeByMethodAdapter, MethodByMethodAdapter, MethodVersionByMethodAdapter, MMMethodReferenceByMethodAdapter,
                                          MMOrganizationMethodadapter, OrganizationByMethodAdapter, OrganizationGroupByMethodAdapter, MMProtocolMethodAdapter,
                                          ProtocolAdapter, MMProjectProtocolAdapter, ProjectAdapter, ProgramAdapter, LUContactAdapter, ProtocolVersionAdapter,
                                          ReferenceBookByMethodAdapter, ReferenceJournalByMethodAdapter, ReferenceWebsiteByMethodAdapter, DataGridViewSettingsAdapter,
                                          CWDFuelConstAdapter, DLFuelConstAdapter, ExpDLFuelConstAdapter, FWDFuelConstAdapter, VegFuelConstAdapter,
                                          LUlifecycleAdapter, LUmacroPlotTypeAdapter, LUShapeAdapter, MSLMAdapter, PELTALINVersionAdapter})

                ' The macro plot and project unit lists start as the caller's selection and grow
                ' as the selection is resolved. Their original counts are saved first, because the
                ' later branches test what the caller actually chose, not what has been added
                ' since.
                Dim TempMacroPlotGuidList As List(Of Guid) = DataViewTools.TransformGuidStringsToList(macroPlotGuids)
                Dim MacroPlotCount As Integer = TempMacroPlotGuidList.Count
                Dim TempProjectUnitGuidList As List(Of Guid) = DataViewTools.TransformGuidStringsToList(projectUnitGuids)
                Dim ProjUnitsCount As Integer = TempProjectUnitGuidList.Count
                Dim TempRegUnitGuidList As List(Of Guid) = DataViewTools.TransformGuidStringsToList(registrationUnitGuids)
                Dim RegUnitGuidList As List(Of Guid) = DataViewTools.TransformGuidStringsToList(registrationUnitGuids)
                Dim RegUnitsCount As Integer = RegUnitGuidList.Count
                ' Sample events named in this list are removed from the export after the sample
                ' events have been fetched.
                Dim ExcludeSpEvtGuidList As List(Of Guid) = DataViewTools.TransformGuidStringsToList(excludeSampleEventGuids)

                ' This list is filled from the sample event rows that survive exclusion. It then
                ' drives the monitoring status links, the protocol links and the sample data
                ' fetch.
                Dim SampleEventGuidList As New List(Of Guid)

                ' This list is filled from every protocol in the protocol data instance, not from
                ' the selection.
                Dim ProtocolGuidList As New List(Of Guid)
                ' The six full tables below are read into a throwaway PELTALINDataSet only to resolve
                ' the selection in memory. It is disposed before any export rows are fetched.
                Using DS As New PELTALINDataSet
                    ' These adapters read whole tables, with no parameters, so the selection can
                    ' be resolved with DataView filters in memory instead of one query per GUID.
                    Dim RegUnitsDataAdapter As SqlCeDataAdapter = SqlCeDataAdapters.CreateDataAdapter(SqlCeDataAdapters.AdapterType.RegistrationUnit, SqlCEConnection)
                    Dim ProjUnitsDataAdapter As SqlCeDataAdapter = SqlCeDataAdapters.CreateDataAdapter(SqlCeDataAdapters.AdapterType.ProjectUnit, SqlCEConnection)
                    Dim MacroPlotsDataAdapter As SqlCeDataAdapter = SqlCeDataAdapters.CreateDataAdapter(SqlCeDataAdapters.AdapterType.MacroPlot, SqlCEConnection)
                    Dim MMProjUnitMacroPlotDataAdapter As SqlCeDataAdapter = SqlCeDataAdapters.CreateDataAdapter(SqlCeDataAdapters.AdapterType.MM_ProjectUnit_MacroPlot, SqlCEConnection)
                    Dim SampleEventsDataAdapter As SqlCeDataAdapter = SqlCeDataAdapters.CreateDataAdapter(SqlCeDataAdapters.AdapterType.SampleEvent, SqlCEConnection)
                    Dim MMSampleEventProtocolDataAdapter As SqlCeDataAdapter = SqlCeDataAdapters.CreateDataAdapter(SqlCeDataAdapters.AdapterType.MM_SampleEvent_Protocol, SqlCEConnection)
                    RegUnitsDataAdapter.Fill(DS.RegistrationUnit)
                    ProjUnitsDataAdapter.Fill(DS.ProjectUnit)
                    MacroPlotsDataAdapter.Fill(DS.MacroPlot)
                    MMProjUnitMacroPlotDataAdapter.Fill(DS.MM_ProjectUnit_MacroPlot)
                    SampleEventsDataAdapter.Fill(DS.SampleEvent)
                    MMSampleEventProtocolDataAdapter.Fill(DS.MM_SampleEvent_Protocol)

                    ' The test uses the counts saved before any list grew. Registration units are
                    ' exported whole only when the caller chose nothing at all. For example,
                    ' registration units 0, project units 0 and macro plots 0 exports every
                    ' registration unit, while a single selected macro plot skips this branch.
                    If RegUnitsCount = 0 AndAlso ProjUnitsCount = 0 AndAlso MacroPlotCount = 0 Then
                        Dim view As New DataView(DS.RegistrationUnit)
                        For Each rowView As DataRowView In view
                            Dim row As PELTALINDataSet.RegistrationUnitRow = rowView.Row
                            ' Contains keeps each GUID at most once. Every per-GUID loop below
                            ' queries once for each list entry, so a duplicate here would fetch
                            ' the same rows twice.
                            If Not RegUnitGuidList.Contains(row.RegistrationUnit_GUID) Then RegUnitGuidList.Add(row.RegistrationUnit_GUID)
                        Next
                    End If

                    'Add macroplots we need to reg units to pick up any other projunit assocs
                    If TempMacroPlotGuidList.Count > 0 Then
                        Dim view As New DataView(DS.MM_ProjectUnit_MacroPlot)
                        view.RowFilter = DataViewTools.GetFilterStringByGuids("MM_MacroPlot_GUID", TempMacroPlotGuidList, False)
                        For Each rowView As DataRowView In view
                            Dim row As PELTALINDataSet.MM_ProjectUnit_MacroPlotRow = rowView.Row
                            If Not TempProjectUnitGuidList.Contains(row.MM_ProjectUnit_GUID) Then TempProjectUnitGuidList.Add(row.MM_ProjectUnit_GUID)
                        Next
                    End If

                    ' The parent registration unit of each selected macro plot is added, so that
                    ' the unit's species and pick lists are exported with the plot.
                    If TempMacroPlotGuidList.Count > 0 Then
                        Dim view As New DataView(DS.MacroPlot)
                        view.RowFilter = DataViewTools.GetFilterStringByGuids("MacroPlot_GUID", TempMacroPlotGuidList, False)
                        For Each rowView As DataRowView In view
                            Dim row As PELTALINDataSet.MacroPlotRow = rowView.Row
                            If Not RegUnitGuidList.Contains(row.MacroPlot_RegistrationUnit_GUID) Then RegUnitGuidList.Add(row.MacroPlot_RegistrationUnit_GUID)
                        Next
                    End If
                    ' Here TempProjectUnitGuidList holds the caller's project units plus those
                    ' found through selected macro plots. Each one contributes its registration
                    ' unit.
                    If TempProjectUnitGuidList.Count > 0 Then
                        Dim view As New DataView(DS.ProjectUnit)
                        view.RowFilter = DataViewTools.GetFilterStringByGuids("ProjectUnit_GUID", TempProjectUnitGuidList, False)
                        For Each rowView As DataRowView In view
                            Dim row As PELTALINDataSet.ProjectUnitRow = rowView.Row
                            If Not RegUnitGuidList.Contains(row.ProjectUnit_RegistrationUnitGUID) Then RegUnitGuidList.Add(row.ProjectUnit_RegistrationUnitGUID)
                        Next
                    End If

                    'Add proj units we need
                    If TempProjectUnitGuidList.Count = 0 Then
                        Dim view As New DataView(DS.ProjectUnit)
                        view.RowFilter = DataViewTools.GetFilterStringByGuids("ProjectUnit_RegistrationUnitGUID", RegUnitGuidList, False)
                        For Each rowView As DataRowView In view
                            Dim row As PELTALINDataSet.ProjectUnitRow = rowView.Row
                            If Not TempProjectUnitGuidList.Contains(row.ProjectUnit_GUID) Then TempProjectUnitGuidList.Add(row.ProjectUnit_GUID)
                        Next
                    End If

                    ' Add macroplots we need
                    If MacroPlotCount = 0 Then
                        ' The first pass takes macro plots linked to any resolved project unit.
                        Dim viewmp As New DataView(DS.MM_ProjectUnit_MacroPlot)
                        viewmp.RowFilter = DataViewTools.GetFilterStringByGuids("MM_ProjectUnit_GUID", TempProjectUnitGuidList, False)
                        For Each rowView As DataRowView In viewmp
                            Dim row As PELTALINDataSet.MM_ProjectUnit_MacroPlotRow = rowView.Row
                            If Not TempMacroPlotGuidList.Contains(row.MM_MacroPlot_GUID) Then TempMacroPlotGuidList.Add(row.MM_MacroPlot_GUID)
                        Next
                        ' The second pass takes every macro plot whose registration unit is
                        ' resolved, including plots that are linked to no project unit.
                        viewmp = New DataView(DS.MacroPlot)
                        viewmp.RowFilter = DataViewTools.GetFilterStringByGuids("MacroPlot_RegistrationUnit_GUID", RegUnitGuidList, False)
                        For Each rowView As DataRowView In viewmp
                            Dim row As PELTALINDataSet.MacroPlotRow = rowView.Row
                            If Not TempMacroPlotGuidList.Contains(row.MacroPlot_GUID) Then TempMacroPlotGuidList.Add(row.MacroPlot_GUID)
                        Next
                    End If
                End Using

                ' The schema version rows go into the export unfiltered, so an importer can
                ' compare them with its own schema version.
                Schema_VersionDataAdapter.Fill(_ExportData.Schema_Version)

                ' For each resolved registration unit, every adapter keyed on @RegUnit is given
                ' the GUID before any of them fills, so all of the unit's child tables come from
                ' the same unit.
                For Each TempGuid In RegUnitGuidList
                    Dim RegUnitIdparam As String = "@RegUnit"
                    SetAdapterGuidParameterCE(RegistrationUnitDataAdapter, RegUnitIdparam, TempGuid)
                    SetAdapterGuidParameterCE(LocalSpeciesAdapter, RegUnitIdparam, TempGuid)
                    SetAdapterGuidParameterCE(AuxSpeciesAdapter, RegUnitIdparam, TempGuid)
                    SetAdapterGuidParameterCE(MMLocalSpeciesPickListDataAdapter, RegUnitIdparam, TempGuid)
                    SetAdapterGuidParameterCE(SpeciesPickListAdapter, RegUnitIdparam, TempGuid)
                    SetAdapterGuidParameterCE(CandidatePlotAdapter, RegUnitIdparam, TempGuid)

                    RegistrationUnitDataAdapter.Fill(_ExportData.RegistrationUnit)
                    LocalSpeciesAdapter.Fill(_ExportData.LocalSpecies)
                    AuxSpeciesAdapter.Fill(_ExportData.AuxSpecies)
                    MMLocalSpeciesPickListDataAdapter.Fill(_ExportData.MM_LocalSpecies_SpeciesPickList)
                    SpeciesPickListAdapter.Fill(_ExportData.SpeciesPickList)
                    If TempRegUnitGuidList.Contains(TempGuid) Then CandidatePlotAdapter.Fill(_ExportData.CandidatePlot)
                Next

                ' The master species live in a separate database file whose path came from
                ' FileSystemTools, so they need their own connection and adapter.
                Using mySpeciesConnection As New SqlCeConnection(String.Format("Data Source={0};", masterspeciesfile))
                    mySpeciesConnection.Open()
                    Dim SpeciesAdapter As SqlCeDataAdapter = SqlCeDataAdapters.CreateDataAdapter(SqlCeDataAdapters.AdapterType.MasterSpeciesByGuid, mySpeciesConnection)
                    ' Distinct asks for each master species once, even when several local species
                    ' point to it. Rows with a null master species GUID are filtered out, because
                    ' the typed property throws when it is read on a null column.
                    For Each TempGuid In (From ls In _ExportData.LocalSpecies
                                         Where Not ls.IsLocalSpecies_MasterSpeciesGUIDNull
                                         Select ls.LocalSpecies_MasterSpeciesGUID).Distinct
                        SetAdapterGuidParameterCE(SpeciesAdapter, "@SpeciesGuid", TempGuid)
                        SpeciesAdapter.Fill(_ExportData.MasterSpecies)
                    Next
                    mySpeciesConnection.Close()
                End Using

                ' Life form GUIDs are gathered from the four life form columns of each master
                ' species, the preferred life form of each local species and the default life form
                ' of each linked aux species. Each GUID is listed once, and each is then fetched
                ' with one query.
                Dim TempLifeFormList As New List(Of Guid)
                For Each TempRow In _ExportData.MasterSpecies
                    If Not TempRow.IsMasterSpecies_DefaultLifeFormGUIDNull AndAlso Not TempLifeFormList.Contains(TempRow.MasterSpecies_DefaultLifeFormGUID) Then TempLifeFormList.Add(TempRow.MasterSpecies_DefaultLifeFormGUID)
                    If Not TempRow.IsMasterSpecies_LifeForm1GUIDNull AndAlso Not TempLifeFormList.Contains(TempRow.MasterSpecies_LifeForm1GUID) Then TempLifeFormList.Add(TempRow.MasterSpecies_LifeForm1GUID)
                    If Not TempRow.IsMasterSpecies_LifeForm2GUIDNull AndAlso Not TempLifeFormList.Contains(TempRow.MasterSpecies_LifeForm2GUID) Then TempLifeFormList.Add(TempRow.MasterSpecies_LifeForm2GUID)
                    If Not TempRow.IsMasterSpecies_LifeForm3GUIDNull AndAlso Not TempLifeFormList.Contains(TempRow.MasterSpecies_LifeForm3GUID) Then TempLifeFormList.Add(TempRow.MasterSpecies_LifeForm3GUID)
                Next
                For Each TempGuid In (From ls In _ExportData.LocalSpecies
                                         Where Not ls.IsLocalSpecies_PreferedLifeForm_GUIDNull
                                         Select ls.LocalSpecies_PreferedLifeForm_GUID).Distinct
                    If Not TempLifeFormList.Contains(TempGuid) Then TempLifeFormList.Add(TempGuid)
                Next
                For Each TempGuid In (From ls In _ExportData.LocalSpecies
                                         Where Not ls.IsLocalSpecies_AuxSpeciesGUIDNull
                                         Select ls.AuxSpeciesRow.AuxSpecies_DefaultLifeFormGUID).Distinct
                    If Not TempLifeFormList.Contains(TempGuid) Then TempLifeFormList.Add(TempGuid)
                Next
                For Each TempGuid In TempLifeFormList
                    SetAdapterGuidParameterCE(LifeFormByIdDataAdapter, "@LifeFormGuid", TempGuid)
                    LifeFormByIdDataAdapter.Fill(_ExportData.LU_LifeForm)
                Next

                For Each TempGuid In TempProjectUnitGuidList
                    Dim ProjUnitIdparam As String = "@ProjUnit"
                    SetAdapterGuidParameterCE(ProjectUnitDataAdapter, ProjUnitIdparam, TempGuid)
                    SetAdapterGuidParameterCE(CandidatePlotProjUnitAdapter, ProjUnitIdparam, TempGuid)
                    SetAdapterGuidParameterCE(MetaDataByProjUnit, ProjUnitIdparam, TempGuid)
                    SetAdapterGuidParameterCE(MonitoringStatusAdapter, ProjUnitIdparam, TempGuid)

                    ProjectUnitDataAdapter.Fill(_ExportData.ProjectUnit)
                    CandidatePlotProjUnitAdapter.Fill(_ExportData.CandidatePlot)
                    MetaDataByProjUnit.Fill(_ExportData.MetaData)
                    MonitoringStatusAdapter.Fill(_ExportData.MonitoringStatus)
                Next
                ' The link adapter takes two parameters. The macro plot is set once, and the
                ' project unit changes inside the inner loop. For example, 3 macro plots and 2
                ' project units give 6 link queries; only pairs that actually exist return rows.
                For Each TempGuid In TempMacroPlotGuidList
                    Dim MacroPlotIdParam As String = "@MacroPlot"
                    SetAdapterGuidParameterCE(MMProjUnitMacroPlotAdapter, MacroPlotIdParam, TempGuid)
                    Dim ProjUnitIdparam As String = "@ProjUnit"
                    For Each ProjUnitguid In TempProjectUnitGuidList
                        SetAdapterGuidParameterCE(MMProjUnitMacroPlotAdapter, ProjUnitIdparam, ProjUnitguid)
                        MMProjUnitMacroPlotAdapter.Fill(_ExportData.MM_ProjectUnit_MacroPlot)
                    Next
                    ' The macro plot row and its sample events are fetched once per macro plot,
                    ' outside the inner project unit loop.
                    SetAdapterGuidParameterCE(MacroPlotAdapter, MacroPlotIdParam, TempGuid)
                    SetAdapterGuidParameterCE(SampleEventAdapter, MacroPlotIdParam, TempGuid)

                    MacroPlotAdapter.Fill(_ExportData.MacroPlot)
                    SampleEventAdapter.Fill(_ExportData.SampleEvent)
                Next
                ' Fill accepts changes on the rows it loads by default, so Delete only marks each
                ' row. The count of the Rows collection stays the same while the loop runs.
                If ExcludeSpEvtGuidList.Count > 0 Then
                    For Each row As PELTALINExportImport.SampleEventRow In _ExportData.SampleEvent.Rows
                        If ExcludeSpEvtGuidList.Contains(row.SampleEvent_GUID) Then row.Delete()
                    Next
                    ' AcceptChanges removes the rows marked for deletion. Without it, the next
                    ' loop would read SampleEvent_GUID from deleted rows, which throws, and the
                    ' excluded events would still drive the protocol and sample data fetches.
                    _ExportData.SampleEvent.AcceptChanges()
                End If


                ' Each sample event that survives exclusion is recorded for the later steps. Its
                ' monitoring status links are fetched once per resolved project unit, so 4 sample
                ' events and 2 project units give 8 queries.
                For Each TempRow As PELTALINExportImport.SampleEventRow In _ExportData.SampleEvent.Rows
                    SampleEventGuidList.Add(TempRow.SampleEvent_GUID)
                    Dim SampleEventIdparam As String = "@SampleEvent"
                    SetAdapterGuidParameterCE(MMMonitoringStatusSampleEventAdapter, SampleEventIdparam, TempRow.SampleEvent_GUID)
                    Dim ProjUnitIdparam As String = "@ProjUnit"
                    For Each TempGuid In TempProjectUnitGuidList
                        SetAdapterGuidParameterCE(MMMonitoringStatusSampleEventAdapter, ProjUnitIdparam, TempGuid)
                        MMMonitoringStatusSampleEventAdapter.Fill(_ExportData.MM_MonitoringStatus_SampleEvent)
                    Next
                Next


                ' The protocols are taken from the protocol data instance's in-memory data set,
                ' all of them, whatever was selected.
                For Each TempRow In _ProtocolDataInstance.DataSet.Protocol
                    If Not ProtocolGuidList.Contains(TempRow.Protocol_GUID) Then ProtocolGuidList.Add(TempRow.Protocol_GUID)
                Next
                Dim TempMethodGuidList As New List(Of Guid)
                ' Only methods linked to one of those protocols through MM_Protocol_Method are
                ' kept, and each method is listed once even when several protocols share it.
                For Each TempRow In _ProtocolDataInstance.DataSet.MM_Protocol_Method
                    If ProtocolGuidList.Contains(TempRow.MM_Protocol_GUID) AndAlso Not TempMethodGuidList.Contains(TempRow.MM_Method_GUID) Then TempMethodGuidList.Add(TempRow.MM_Method_GUID)
                Next

                ' All method-level tables for one method are fetched together, with the parameter
                ' set on every adapter before the first Fill.
                For Each TempGuid In TempMethodGuidList
                    Dim MethodIDparam As String = "@MethodGuid"
                    SetAdapterGuidParameterCE(SampleAttributeByMethodAdapter, MethodIDparam, TempGuid)
                    SetAdapterGuidParameterCE(MethodAttributeByMethodAdapter, MethodIDparam, TempGuid)
                    SetAdapterGuidParameterCE(LUDataLevelByMethodAdapter, MethodIDparam, TempGuid)
                    SetAdapterGuidParameterCE(LUUnitByMethodAdapter, MethodIDparam, TempGuid)
                    SetAdapterGuidParameterCE(LUDataTypeByMethodAdapter, MethodIDparam, TempGuid)
                    SetAdapterGuidParameterCE(MethodAttributeCodeByMethodAdapter, MethodIDparam, TempGuid)
                    SetAdapterGuidParameterCE(SampleAttributeCodeByMethodAdapter, MethodIDparam, TempGuid)
                    SetAdapterGuidParameterCE(MethodByMethodAdapter, MethodIDparam, TempGuid)
                    SetAdapterGuidParameterCE(MethodVersionByMethodAdapter, MethodIDparam, TempGuid)
                    SetAdapterGuidParameterCE(MMMethodReferenceByMethodAdapter, MethodIDparam, TempGuid)
                    SetAdapterGuidParameterCE(MMOrganizationMethodadapter, MethodIDparam, TempGuid)
                    SetAdapterGuidParameterCE(OrganizationByMethodAdapter, MethodIDparam, TempGuid)
                    SetAdapterGuidParameterCE(OrganizationGroupByMethodAdapter, MethodIDparam, TempGuid)
                    SetAdapterGuidParameterCE(MMProtocolMethodAdapter, MethodIDparam, TempGuid)
                    SetAdapterGuidParameterCE(ReferenceBookByMethodAdapter, MethodIDparam, TempGuid)
                    SetAdapterGuidParameterCE(ReferenceJournalByMethodAdapter, MethodIDparam, TempGuid)
                    SetAdapterGuidParameterCE(ReferenceWebsiteByMethodAdapter, MethodIDparam, TempGuid)
                    SetAdapterGuidParameterCE(LUShapeAdapter, MethodIDparam, TempGuid)

                    SampleAttributeByMethodAdapter.Fill(_ExportData.SampleAttribute)
                    MethodAttributeByMethodAdapter.Fill(_ExportData.MethodAttribute)
                    LUDataLevelByMethodAdapter.Fill(_ExportData.LU_DataLevel)
                    LUUnitByMethodAdapter.Fill(_ExportData.LU_Unit)
                    LUDataTypeByMethodAdapter.Fill(_ExportData.LU_DataType)
                    MethodAttributeCodeByMethodAdapter.Fill(_ExportData.MethodAttributeCode)
                    SampleAttributeCodeByMethodAdapter.Fill(_ExportData.SampleAttributeCode)
                    MethodByMethodAdapter.Fill(_ExportData.Method)
                    MethodVersionByMethodAdapter.Fill(_ExportData.MethodVersion)
                    MMMethodReferenceByMethodAdapter.Fill(_ExportData.MM_Method_Reference)
                    MMOrganizationMethodadapter.Fill(_ExportData.MM_Organization_Method)
                    OrganizationByMethodAdapter.Fill(_ExportData.Organization)
                    OrganizationGroupByMethodAdapter.Fill(_ExportData.OrganizationGroup)
                    MMProtocolMethodAdapter.Fill(_ExportData.MM_Protocol_Method)
                    ReferenceBookByMethodAdapter.Fill(_ExportData.Reference_Book)
                    ReferenceJournalByMethodAdapter.Fill(_ExportData.Reference_Journal)
                    ReferenceWebsiteByMethodAdapter.Fill(_ExportData.Reference_WebSite)
                    LUShapeAdapter.Fill(_ExportData.LU_Shape)
                Next

                ' For each protocol, the sample event to protocol links are queried once per
                ' surviving sample event. When no sample events remain, this inner loop runs zero
                ' times and no links are exported, while the protocol and project rows below are
                ' still filled.
                For Each TempGuid In ProtocolGuidList
                    Dim ProtocolIDparam As String = "@ProtocolGuid"
                    SetAdapterGuidParameterCE(MMSampleEventProtocolAdapter, ProtocolIDparam, TempGuid)
                    Dim SampleEventparam As String = "@SampleEvent"
                    For Each SampleEventguid In SampleEventGuidList
                        SetAdapterGuidParameterCE(MMSampleEventProtocolAdapter, SampleEventparam, SampleEventguid)
                        MMSampleEventProtocolAdapter.Fill(_ExportData.MM_SampleEvent_Protocol)
                    Next
                    SetAdapterGuidParameterCE(ProtocolAdapter, ProtocolIDparam, TempGuid)
                    SetAdapterGuidParameterCE(MMProjectProtocolAdapter, ProtocolIDparam, TempGuid)
                    SetAdapterGuidParameterCE(ProjectAdapter, ProtocolIDparam, TempGuid)
                    SetAdapterGuidParameterCE(ProgramAdapter, ProtocolIDparam, TempGuid)
                    SetAdapterGuidParameterCE(LUContactAdapter, ProtocolIDparam, TempGuid)
                    SetAdapterGuidParameterCE(ProtocolVersionAdapter, ProtocolIDparam, TempGuid)

                    ProtocolAdapter.Fill(_ExportData.Protocol)
                    MMProjectProtocolAdapter.Fill(_ExportData.MM_Project_Protocol)
                    ProjectAdapter.Fill(_ExportData.Project)
                    ProgramAdapter.Fill(_ExportData.Program)
                    LUContactAdapter.Fill(_ExportData.LU_Contact)
                    ProtocolVersionAdapter.Fill(_ExportData.ProtocolVersion)
                Next

                Dim SampleRowId As Integer = 0
                Dim AttributeRowId As Integer = 0
                ' The sample data fetch chain runs only when at least one sample event remains.
                ' Each stage reads the IDs found by the stage before it: sample data by event,
                ' then sample rows and attribute data by sample row ID, then attribute rows by
                ' attribute row ID.
                If SampleEventGuidList.Count > 0 Then
                    ' These adapters are made here and are not in CreatedAdapters, so each one
                    ' disposes its command and itself explicitly once its stage is finished.
                    Dim SampleDataBySampleEventGuidAdapter As SqlCeDataAdapter = SqlCeDataAdapters.CreateDataAdapter(SqlCeDataAdapters.AdapterType.ExportImportSampleDataBySampleEventGUID, SqlCEConnection)
                    ' Each parameter is created once here, and only its Value is replaced inside
                    ' the loops. This avoids adding a new parameter for every ID.
                    SampleDataBySampleEventGuidAdapter.SelectCommand.Parameters.AddWithValue("@SampleEvent", System.Guid.Empty)
                    Dim SampleRowBySampleRowId As SqlCeDataAdapter = SqlCeDataAdapters.CreateDataAdapter(SqlCeDataAdapters.AdapterType.ExportImportSampleRowBySampleRowId, SqlCEConnection)
                    SampleRowBySampleRowId.SelectCommand.Parameters.AddWithValue("@SampleRowId", -1)
                    Dim AttributeDataBySampleRowId As SqlCeDataAdapter = SqlCeDataAdapters.CreateDataAdapter(SqlCeDataAdapters.AdapterType.ExportImportAttributeDataBySampleRowId, SqlCEConnection)
                    AttributeDataBySampleRowId.SelectCommand.Parameters.AddWithValue("@SampleRowId", -1)
                    Dim AttributeRowByAttributeRowId As SqlCeDataAdapter = SqlCeDataAdapters.CreateDataAdapter(SqlCeDataAdapters.AdapterType.ExportImportAttributeRowByAttributeRowId, SqlCEConnection)
                    AttributeRowByAttributeRowId.SelectCommand.Parameters.AddWithValue("@AttributeRowId", -1)
                    For Each sampleEventGuid In SampleEventGuidList
                        SampleDataBySampleEventGuidAdapter.SelectCommand.Parameters("@SampleEvent").Value = sampleEventGuid
                        SampleDataBySampleEventGuidAdapter.Fill(_ExportData.SampleData)
                    Next
                    SampleDataBySampleEventGuidAdapter.SelectCommand.Dispose()
                    SampleDataBySampleEventGuidAdapter.Dispose()

                    Dim SampleDataIdList As New List(Of Integer)
                    ' Many sample data rows can share one sample row ID, so SampleDataIdList
                    ' ensures each sample row and its attribute data are queried once. For
                    ' example, IDs 7, 7 and 9 produce two queries, for 7 and for 9.
                    For Each TempRow In _ExportData.SampleData
                        If Not SampleDataIdList.Contains(TempRow.SampleData_SampleRow_ID) Then
                            SampleRowBySampleRowId.SelectCommand.Parameters("@SampleRowId").Value = TempRow.SampleData_SampleRow_ID
                            SampleRowBySampleRowId.Fill(_ExportData.SampleRow)
                            AttributeDataBySampleRowId.SelectCommand.Parameters("@SampleRowId").Value = TempRow.SampleData_SampleRow_ID
                            AttributeDataBySampleRowId.Fill(_ExportData.AttributeData)
                            SampleDataIdList.Add(TempRow.SampleData_SampleRow_ID)
                        End If
                    Next
                    SampleRowBySampleRowId.SelectCommand.Dispose()
                    SampleRowBySampleRowId.Dispose()
                    AttributeDataBySampleRowId.SelectCommand.Dispose()
                    AttributeDataBySampleRowId.Dispose()

                    Dim AttributeDataIdList As New List(Of Integer)
                    ' The same deduplication is applied here: each distinct attribute row ID is
                    ' queried once, however many attribute data rows refer to it.
                    For Each TempRow In _ExportData.AttributeData
                        If Not AttributeDataIdList.Contains(TempRow.AttributeData_DataRow_ID) Then
                            AttributeRowByAttributeRowId.SelectCommand.Parameters("@AttributeRowId").Value = TempRow.AttributeData_DataRow_ID
                            AttributeRowByAttributeRowId.Fill(_ExportData.AttributeRow)
                            AttributeDataIdList.Add(TempRow.AttributeData_DataRow_ID)
                        End If
                    Next
                    AttributeRowByAttributeRowId.SelectCommand.Dispose()
                    AttributeRowByAttributeRowId.Dispose()
                End If

                ' These tables are filled without setting any parameter here, so they are the same
                ' whatever the selection.
                DataGridViewSettingsAdapter.Fill(_ExportData.DataGridViewSettings)
                CWDFuelConstAdapter.Fill(_ExportData.FuelConstants_CWD)
                DLFuelConstAdapter.Fill(_ExportData.FuelConstants_DL)
                ExpDLFuelConstAdapter.Fill(_ExportData.FuelConstants_ExpDL)
                FWDFuelConstAdapter.Fill(_ExportData.FuelConstants_FWD)
                VegFuelConstAdapter.Fill(_ExportData.FuelConstants_Veg)
                LUlifecycleAdapter.Fill(_ExportData.LU_LifeCycle)
                LUmacroPlotTypeAdapter.Fill(_ExportData.LU_MacroPlot_Type)
                MSLMAdapter.Fill(_ExportData.MasterSpecies_LastModified)
                PELTALINVersionAdapter.Fill(_ExportData.Settings)

                ' The connection is closed explicitly before the Using block ends, once every read
                ' is done.
                SqlCEConnection.Close()
            End Using
        Catch ex As Exception
            ' This reports row errors in what was collected before the failure. The error is then
            ' rethrown, so the partial data set is not returned.
            Import_Helpers.PrintAllErrs(_ExportData)
            ' The bare Throw after logging rethrows the same exception with its original stack
            ' trace, so the caller sees where the export failed.
            ErrorModule.ExceptionHandling.LogExceptionInFunction(ex, False)
            Throw
        Finally
            ' The Finally block runs on success and on failure. Each command is disposed before
            ' its adapter, and the null check covers adapters without a select command.
            For Each TempAdapter As SqlCeDataAdapter In CreatedAdapters
                If TempAdapter.SelectCommand IsNot Nothing Then TempAdapter.SelectCommand.Dispose()
                TempAdapter.Dispose()
            Next
        End Try
        ' This line is reached only when the Try block finished without an exception, because the
        ' Catch block always rethrows.
        Return _ExportData
    End Function

End Class
End Namespace
