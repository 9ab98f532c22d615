#Region "Imports statements"

Imports System.Data.SqlServerCe
Imports PELTALIN.DataAccessModule.ProtocolManagerDataAccess
Imports System.Linq
Imports PELTALIN.Utilities

#End Region

Namespace PELTALINDataAccess
Partial Public Class PELTALINDataInstance
    Implements IDataInstance

#Region "Export Import"

    ''' <summary>
    ''' Creates a data object to use for export import. 
    ''' </summary>
    ''' <param name="registrationUnitGuids">registration units to get for export</param>
    ''' <param name="projectUnitGuids">project units to get for export</param>
    ''' <param name="macroPlotGuids">Macroplots to get for export</param>
    ''' <param name="excludeSampleEventGuids">Guids of sample events to exclude from the import</param>
    ''' <remarks>If registrationUnitGuids, macroPlotGuids and projectUnitGuids are contain no guids, 
    ''' we are assuming that this call requires that everything be returned.
    ''' If you specify a macroPlot it will bring back any projectUnits and regUnits for that macroplot. 
    ''' If you specify a projectUnit, it will bring back any regUnits for that projectUnit, and any macroPlots for the projectUnit. 
    ''' If you specify a regUnit, it will bring back any projectUnits, macroplots and projectunit_macroplot combinations 
    ''' for all the macroplots associated with that regUnit
    ''' </remarks>
    Public Function GetImport( _
                         ByVal myConnection As String, _
                         ByVal registrationUnitGuids As String, _
                         ByVal projectUnitGuids As String, _
                         ByVal macroPlotGuids As String, _
                         ByVal excludeSampleEventGuids As String) As PELTALINExportImport Implements IDataInstance.GetImport

        ' Created outside the Try, so the Catch can report whatever was filled before a failure.
        Dim result As New PELTALINExportImport
        Try
            ' This one connection serves every adapter in the method except the master species
            ' adapter.
            Using sqlConnection = New SqlCeConnection(myConnection)
                sqlConnection.Open()

                ' Each adapter created here is bound to sqlConnection and is reused with new
                ' parameter values in the loops below.
                Dim schemaVersionAdapter As SqlCeDataAdapter = SqlCeDataAdapters.CreateDataAdapter(SqlCeDataAdapters.AdapterType.Schema_Version, sqlConnection)

                Dim registrationUnitStandaloneAdapter As SqlCeDataAdapter = SqlCeDataAdapters.CreateDataAdapter(SqlCeDataAdapters.AdapterType.RegistrationUnitById, sqlConnection)
                Dim projectUnitStandaloneAdapter As SqlCeDataAdapter = SqlCeDataAdapters.CreateDataAdapter(SqlCeDataAdapters.AdapterType.ProjectUnitWithAuditById, sqlConnection)

                Dim localSpeciesStandAloneAdapter As SqlCeDataAdapter = SqlCeDataAdapters.CreateDataAdapter(SqlCeDataAdapters.AdapterType.LocalSpeciesByRegUnitId, sqlConnection)
                Dim auxSpeciesStandAloneAdapter As SqlCeDataAdapter = SqlCeDataAdapters.CreateDataAdapter(SqlCeDataAdapters.AdapterType.AuxSpeciesByRegUnit, sqlConnection)
                Dim lifeFormByMSGuidAdapter As SqlCeDataAdapter = SqlCeDataAdapters.CreateDataAdapter(SqlCeDataAdapters.AdapterType.LU_LifeFormByByMSGuid, sqlConnection)
                Dim lifeFormAdapter As SqlCeDataAdapter = SqlCeDataAdapters.CreateDataAdapter(SqlCeDataAdapters.AdapterType.LU_LifeFormByLifeFormGuid, sqlConnection)
                Dim mmMasterSpeciesPickListExportAdapter As SqlCeDataAdapter = SqlCeDataAdapters.CreateDataAdapter(SqlCeDataAdapters.AdapterType.MM_LocalSpeciesPickListByRegId, sqlConnection)
                Dim speciesPickListExportAdapter As SqlCeDataAdapter = SqlCeDataAdapters.CreateDataAdapter(SqlCeDataAdapters.AdapterType.SpeciesPickListByRegId, sqlConnection)

                Dim candidatePlotExportAdapter As SqlCeDataAdapter = SqlCeDataAdapters.CreateDataAdapter(SqlCeDataAdapters.AdapterType.CandidatePlotByRegId, sqlConnection)
                Dim candidatePlotFromProjUnitAdapter As SqlCeDataAdapter = SqlCeDataAdapters.CreateDataAdapter(SqlCeDataAdapters.AdapterType.CandidatePlotByProjUnit, sqlConnection)

                Dim projUnitMacroPlotExportAdapter As SqlCeDataAdapter = SqlCeDataAdapters.CreateDataAdapter(SqlCeDataAdapters.AdapterType.MM_ProjectUnitMacroPlotByProjUnitAndMacroPlot, sqlConnection)
                Dim macroPlotStandaloneAdapter As SqlCeDataAdapter = SqlCeDataAdapters.CreateDataAdapter(SqlCeDataAdapters.AdapterType.MacroPlotWithAuditByMacroPlot, sqlConnection)

                Dim metadataExportAdapter As SqlCeDataAdapter = SqlCeDataAdapters.CreateDataAdapter(SqlCeDataAdapters.AdapterType.MetaDataByProjUnit, sqlConnection)
                Dim monitoringStatusExportAdapter As SqlCeDataAdapter = SqlCeDataAdapters.CreateDataAdapter(SqlCeDataAdapters.AdapterType.MonitoringStatusByProjUnit, sqlConnection)
                Dim mmMonitoringStatusSampleEventExportAdapter As SqlCeDataAdapter = SqlCeDataAdapters.CreateDataAdapter(SqlCeDataAdapters.AdapterType.MM_MonitoringStatus_SampleEventByProjUnitAndSampleEvent, sqlConnection)

                Dim sampleEventStandaloneAdapter As SqlCeDataAdapter = SqlCeDataAdapters.CreateDataAdapter(SqlCeDataAdapters.AdapterType.SampleEventWithAuditByMacroPlot, sqlConnection)
                Dim mmSampleEventProtocolExportAdapter As SqlCeDataAdapter = SqlCeDataAdapters.CreateDataAdapter(SqlCeDataAdapters.AdapterType.MM_SampleEvent_ProtocolBySampleEventAndProtocol, sqlConnection)

                Dim sampleAttributeExportAdapter As SqlCeDataAdapter = SqlCeDataAdapters.CreateDataAdapter(SqlCeDataAdapters.AdapterType.SampleAttributeByMethod, sqlConnection)
                Dim methodAttributeExportAdapter As SqlCeDataAdapter = SqlCeDataAdapters.CreateDataAdapter(SqlCeDataAdapters.AdapterType.MethodAttributeMyMethod, sqlConnection)
                Dim luDataLevelByMethodAdapter As SqlCeDataAdapter = SqlCeDataAdapters.CreateDataAdapter(SqlCeDataAdapters.AdapterType.LU_DataLevelByMethod, sqlConnection)
                Dim luUnitByMethodAdapter As SqlCeDataAdapter = SqlCeDataAdapters.CreateDataAdapter(SqlCeDataAdapters.AdapterType.LU_UnitByMethod, sqlConnection)
                Dim luDataTypeByMethodAdapter As SqlCeDataAdapter = SqlCeDataAdapters.CreateDataAdapter(SqlCeDataAdapters.AdapterType.LU_DataTypeByMethod, sqlConnection)
                Dim methodAttributeCodeByMethodAdapter As SqlCeDataAdapter = SqlCeDataAdapters.CreateDataAdapter(SqlCeDataAdapters.AdapterType.MethodAttributeCodeByMethod, sqlConnection)
                Dim sampleAttributeCodeByMethodAdapter As SqlCeDataAdapter = SqlCeDataAdapters.CreateDataAdapter(SqlCeDataAdapters.AdapterType.SampleAttributeCodeByMethod, sqlConnection)
                Dim methodsByMethodAdapter As SqlCeDataAdapter = SqlCeDataAdapters.CreateDataAdapter(SqlCeDataAdapters.AdapterType.MethodbyMethod, sqlConnection)
                Dim methodVersionByMethodAdapter As SqlCeDataAdapter = SqlCeDataAdapters.CreateDataAdapter(SqlCeDataAdapters.AdapterType.MethodVersionByMethod, sqlConnection)
                Dim mMMethodReferenceByMethodAdapter As SqlCeDataAdapter = SqlCeDataAdapters.CreateDataAdapter(SqlCeDataAdapters.AdapterType.MM_Method_ReferenceByMethod, sqlConnection)
                Dim mMOrganizationMethodByMethodAdapter As SqlCeDataAdapter = SqlCeDataAdapters.CreateDataAdapter(SqlCeDataAdapters.AdapterType.MM_OrganizationMethodByMethod, sqlConnection)
                Dim OrganizationByMethodAdapter As SqlCeDataAdapter = SqlCeDataAdapters.CreateDataAdapter(SqlCeDataAdapters.AdapterType.OrganizationByMethod, sqlConnection)
                Dim organizationGroupByMethodAdapter As SqlCeDataAdapter = SqlCeDataAdapters.CreateDataAdapter(SqlCeDataAdapters.AdapterType.OrganizationGroupByMethod, sqlConnection)
                Dim mmProtocolMethodByMethodAdapter As SqlCeDataAdapter = SqlCeDataAdapters.CreateDataAdapter(SqlCeDataAdapters.AdapterType.MM_Protocol_MethodByMethod, sqlConnection)

                Dim protocolByProtocolAdapter As SqlCeDataAdapter = SqlCeDataAdapters.CreateDataAdapter(SqlCeDataAdapters.AdapterType.ProtocolByProtocol, sqlConnection)
                Dim mmProtocolMethodByProtocolAdapter As SqlCeDataAdapter = SqlCeDataAdapters.CreateDataAdapter(SqlCeDataAdapters.AdapterType.MM_Project_ProtocolByProtocol, sqlConnection)
                Dim projectByProtocolAdapter As SqlCeDataAdapter = SqlCeDataAdapters.CreateDataAdapter(SqlCeDataAdapters.AdapterType.ProjectByProtocol, sqlConnection)
                Dim programByProtocolAdapter As SqlCeDataAdapter = SqlCeDataAdapters.CreateDataAdapter(SqlCeDataAdapters.AdapterType.ProgramByProtocol, sqlConnection)
                Dim LUContactByProtocolAdapter As SqlCeDataAdapter = SqlCeDataAdapters.CreateDataAdapter(SqlCeDataAdapters.AdapterType.LU_ContactByProtocol, sqlConnection)
                Dim ProtocolVersionByProtocolAdapter As SqlCeDataAdapter = SqlCeDataAdapters.CreateDataAdapter(SqlCeDataAdapters.AdapterType.ProtocolVersionByProtocol, sqlConnection)

                Dim referenceBookByMethodAdapter As SqlCeDataAdapter = SqlCeDataAdapters.CreateDataAdapter(SqlCeDataAdapters.AdapterType.Reference_BookByMethod, sqlConnection)
                Dim referenceJournalByMethodAdapter As SqlCeDataAdapter = SqlCeDataAdapters.CreateDataAdapter(SqlCeDataAdapters.AdapterType.Reference_JournalByMethod, sqlConnection)
                Dim referenceWebSiteByMethodAdapter As SqlCeDataAdapter = SqlCeDataAdapters.CreateDataAdapter(SqlCeDataAdapters.AdapterType.Reference_WebsiteByMethod, sqlConnection)

                Dim dataGridViewSettingsAdapter As SqlCeDataAdapter = SqlCeDataAdapters.CreateDataAdapter(SqlCeDataAdapters.AdapterType.DataGridViewSettings, sqlConnection)

                Dim fuelConstantsCWDAdapter As SqlCeDataAdapter = SqlCeDataAdapters.CreateDataAdapter(SqlCeDataAdapters.AdapterType.FuelConstants_CWD, sqlConnection)
                Dim fuelConstantsDLAdapter As SqlCeDataAdapter = SqlCeDataAdapters.CreateDataAdapter(SqlCeDataAdapters.AdapterType.FuelConstants_DL, sqlConnection)
                Dim fuelConstantsExpDLAdapter As SqlCeDataAdapter = SqlCeDataAdapters.CreateDataAdapter(SqlCeDataAdapters.AdapterType.FuelConstants_ExpDL, sqlConnection)
                Dim fuelConstantsFWDAdapter As SqlCeDataAdapter = SqlCeDataAdapters.CreateDataAdapter(SqlCeDataAdapters.AdapterType.FuelConstants_FWD, sqlConnection)
                Dim fuelConstantsVegAdapter As SqlCeDataAdapter = SqlCeDataAdapters.CreateDataAdapter(SqlCeDataAdapters.AdapterType.FuelConstants_Veg, sqlConnection)

                Dim luLifeCycleAdapter As SqlCeDataAdapter = SqlCeDataAdapters.CreateDataAdapter(SqlCeDataAdapters.AdapterType.LU_LifeCycle, sqlConnection)
                Dim luMacroPlotTypeAdapter As SqlCeDataAdapter = SqlCeDataAdapters.CreateDataAdapter(SqlCeDataAdapters.AdapterType.LU_MacroPlot_Type, sqlConnection)
                Dim luShapeByMethodAdapter As SqlCeDataAdapter = SqlCeDataAdapters.CreateDataAdapter(SqlCeDataAdapters.AdapterType.LU_ShapeByMethod, sqlConnection)

                Dim masterSpeciesLastModifiedAdapter As SqlCeDataAdapter = SqlCeDataAdapters.CreateDataAdapter(SqlCeDataAdapters.AdapterType.MasterSpecies_LastModified, sqlConnection)

                Dim settingsAdapter As SqlCeDataAdapter = SqlCeDataAdapters.CreateDataAdapter(SqlCeDataAdapters.AdapterType.Settings, sqlConnection)


                'STEP I:: FILL OUT LIST OF GUIDS NEEDED IN EXPORT
                '==================================================================================================
                'Any registration unit that has a project unit macroplot in macroplotguids will need to be pulled, project unit macro plots, macro plots, projectunits, regunits will be moved over via macroplots 
                Dim passedInMacroPlotGuids As List(Of Guid) = PELTALIN.Utilities.DataViewTools.TransformGuidStringsToList(macroPlotGuids)
                ' Counts are taken before the lists grow. The later branch tests therefore see
                ' what the caller asked for, not what the expansion has added.
                Dim initialMacroPlotGuidCount As Integer = passedInMacroPlotGuids.Count
                Dim passedInProjUnitGuids As List(Of Guid) = PELTALIN.Utilities.DataViewTools.TransformGuidStringsToList(projectUnitGuids)
                Dim initialProjUnitGuidCount As Integer = passedInProjUnitGuids.Count

                'Any macroplot registration unit, or project unit registation unit not caught in the macroplot calls above will get caught here
                Dim passedInRegUnitGuids As List(Of Guid) = PELTALIN.Utilities.DataViewTools.TransformGuidStringsToList(registrationUnitGuids)
                'Not touched guid list
                Dim masterListOfGuidsOfRegUnits As List(Of Guid) = PELTALIN.Utilities.DataViewTools.TransformGuidStringsToList(registrationUnitGuids)
                'Current number of records in registration unit list
                Dim initialRegUnitGuidCount As Integer = masterListOfGuidsOfRegUnits.Count

                'SAMPLE EVENTS THAT ARE NOT ACCEPTED
                Dim sampleEventGuidsToRemove As List(Of Guid) = PELTALIN.Utilities.DataViewTools.TransformGuidStringsToList(excludeSampleEventGuids)
                ' Filled only after exclusions are applied. The protocol links and the sample data
                ' below are keyed on this list.
                Dim sampleEventGuids As New List(Of Guid)
                'This is for the protocols in regunits
                Dim protocolGuidsInRegUnit As New List(Of Guid)

                'This bit here:
                ' takes the regunits at the 'top' of our candidate chain
                ' and then gets all the regulnits related to them through the chain of project units and macroplots
                ' 1 regunit > n ProjUnits >n Macroplots > all regunits related to those macroplots.
                Using xDataSet As New PELTALINDataSet

                    ' These adapters take no parameters and load whole tables into the scratch
                    ' dataset. The guid chain below can then be walked in memory with DataView
                    ' filters instead of one query per step. The dataset is disposed at the end of
                    ' its Using block, and none of it reaches the result.
                    Dim registrationUnitExportAdapter As SqlCeDataAdapter = SqlCeDataAdapters.CreateDataAdapter(SqlCeDataAdapters.AdapterType.RegistrationUnit, sqlConnection)
                    Dim projectUnitExportAdapter As SqlCeDataAdapter = SqlCeDataAdapters.CreateDataAdapter(SqlCeDataAdapters.AdapterType.ProjectUnit, sqlConnection)
                    Dim macroPlotExportAdapter As SqlCeDataAdapter = SqlCeDataAdapters.CreateDataAdapter(SqlCeDataAdapters.AdapterType.MacroPlot, sqlConnection)
                    Dim mmProjectUnitMacroPlotExportAdapter As SqlCeDataAdapter = SqlCeDataAdapters.CreateDataAdapter(SqlCeDataAdapters.AdapterType.MM_ProjectUnit_MacroPlot, sqlConnection)
                    Dim mmSampleEventProtocolInSampleEventExportAdapter As SqlCeDataAdapter = SqlCeDataAdapters.CreateDataAdapter(SqlCeDataAdapters.AdapterType.MM_SampleEvent_Protocol, sqlConnection)

                    registrationUnitExportAdapter.Fill(xDataSet.RegistrationUnit)

                    projectUnitExportAdapter.Fill(xDataSet.ProjectUnit)

                    macroPlotExportAdapter.Fill(xDataSet.MacroPlot)

                    mmProjectUnitMacroPlotExportAdapter.Fill(xDataSet.MM_ProjectUnit_MacroPlot)

                    mmSampleEventProtocolInSampleEventExportAdapter.Fill(xDataSet.MM_SampleEvent_Protocol)

                    'IF THERE ARE NO REGUNIT, MACROPLOT OR PROJECTUNITS PASSED IN
                    'MORE WORK HAS TO BE DONE
                    'WE HAVE TO GET REGISTRATION UNITS FROM THE BOTTOM UP
                    'THE REASON WE GZ ALL THE OTHER CALLS IS BECAUSE WE ID CANDIDATES FOR
                    'EUNIS REGISTRATION UNITS
                    'THEY ARE IN BOTH THE MM_PU_MP table AND IN THE REGUNIT TABLE
                    If initialRegUnitGuidCount = 0 AndAlso initialProjUnitGuidCount = 0 AndAlso _
                        initialMacroPlotGuidCount = 0 Then
                        ' With no selection at all, every registration unit is added here. The
                        ' project unit and macroplot steps below then cascade from that full list,
                        ' so the whole database is exported.
                        Dim myRegUnitDataView As New System.Data.DataView(xDataSet.RegistrationUnit)
                        Dim regUnitDataRows As System.Data.DataRowView
                        For Each regUnitDataRows In myRegUnitDataView
                            Dim bText As PELTALINDataSet.RegistrationUnitRow = CType(regUnitDataRows.Row, PELTALINDataSet.RegistrationUnitRow)
                            'Grab the regunit id and throw it at the regunitguids col
                            'if it is not already in there
                            If Not masterListOfGuidsOfRegUnits.Contains(bText.RegistrationUnit_GUID) Then
                                masterListOfGuidsOfRegUnits.Add(bText.RegistrationUnit_GUID)
                            End If
                        Next
                    End If
                    'going from macroplot to projectunit, to regunit
                    'if we have macroplots passed through from the regunits or the projectunits
                    'then compare the list of guids against this list to get the parents
                    If passedInMacroPlotGuids.Count > 0 Then
                        'move from macroplot to projectunits to regunit
                        'Find the project unit macro plots which contain the called for project units
                        '1> Work from projectunitmacroplot table matching on macroplot guids
                        'grab the macroplot_registrationunitids
                        'get the projunitguid

                        'take the macroplots passed in
                        'stick the project units related to the macroplots into the projectunitguid list's dataview
                        Dim projUnitDataView As New System.Data.DataView(xDataSet.MM_ProjectUnit_MacroPlot)
                        ' Selects the link rows whose macroplot is one of the passed macroplots.
                        ' Each linked project unit is added once.
                        projUnitDataView.RowFilter = PELTALIN.Utilities.DataViewTools.GetFilterStringByGuids("MM_MacroPlot_GUID", passedInMacroPlotGuids, False)

                        Dim projUnitDataRows As System.Data.DataRowView
                        ' This must run before the project unit to registration unit step, so that
                        ' project units found only through the passed macroplots also contribute
                        ' their registration units.
                        For Each projUnitDataRows In projUnitDataView
                            Dim bText As PELTALINDataSet.MM_ProjectUnit_MacroPlotRow = CType(projUnitDataRows.Row, PELTALINDataSet.MM_ProjectUnit_MacroPlotRow)
                            'Grab the projunit id and throw it at the projunitguids col
                            'if it is not already in there
                            If Not passedInProjUnitGuids.Contains(bText.MM_ProjectUnit_GUID) Then
                                passedInProjUnitGuids.Add(bText.MM_ProjectUnit_GUID)
                            End If
                        Next


                        'move from projectunits to regunit
                        'At this point we know that there are macroplots passed in
                        'we need to find project units and candidate plots associated with it
                        'and registration units associate with the projectunit

                        'Find the Registration unit that the macroplot's project unit is associated with
                        'project unit<->macroplot<->projectunit<->registraionunit
                        '2>Then go to implied projectunit to get the guid of the regunit associated  with it

                        'take the macroplots passed in
                        'stick the reg units related to the macroplots into the reg unit guid list's dataview
                        Dim regUnitDataView As New System.Data.DataView(xDataSet.MacroPlot)
                        ' Adds the registration unit that owns each passed macroplot, taken from
                        ' the macroplot row itself rather than from a project unit.
                        regUnitDataView.RowFilter = PELTALIN.Utilities.DataViewTools.GetFilterStringByGuids("MacroPlot_GUID", passedInMacroPlotGuids, False)

                        Dim regUnitDataRows As System.Data.DataRowView
                        For Each regUnitDataRows In regUnitDataView
                            Dim bText As PELTALINDataSet.MacroPlotRow = CType(regUnitDataRows.Row, PELTALINDataSet.MacroPlotRow)
                            'Grab the regunit id and throw it at the regunitguids col
                            'if it is not already in there
                            If Not masterListOfGuidsOfRegUnits.Contains(bText.MacroPlot_RegistrationUnit_GUID) Then
                                masterListOfGuidsOfRegUnits.Add(bText.MacroPlot_RegistrationUnit_GUID)
                            End If
                        Next

                    End If

                    'This time working from projectunits down we know macroplot guid
                    'we need to go from projectunits to regunits
                    ' proj unit<->proj unit macro plot<->macroplot<->reg unit

                    'These projectunits are gathered from a list specified by the search on the user's screen. 
                    'This list of project guids may cause need to be expanded to macroplots and registration units
                    'get the registraion unit guids from the passed in projectunit guids

                    If passedInProjUnitGuids.Count > 0 Then
                        Dim regUnitByProjUnitDataView As New System.Data.DataView(xDataSet.ProjectUnit)
                        ' Adds the registration unit of every project unit in the list, including
                        ' those just found through macroplots.
                        regUnitByProjUnitDataView.RowFilter = PELTALIN.Utilities.DataViewTools.GetFilterStringByGuids("ProjectUnit_GUID", passedInProjUnitGuids, False)


                        Dim regUnitDataRows As System.Data.DataRowView
                        For Each regUnitDataRows In regUnitByProjUnitDataView
                            Dim bText As PELTALINDataSet.ProjectUnitRow = CType(regUnitDataRows.Row, PELTALINDataSet.ProjectUnitRow)

                            'Grab the regunit id and throw it at the regunitguids col
                            'if it is not already in there
                            If Not masterListOfGuidsOfRegUnits.Contains(bText.ProjectUnit_RegistrationUnitGUID) Then
                                masterListOfGuidsOfRegUnits.Add(bText.ProjectUnit_RegistrationUnitGUID)
                            End If
                        Next

                    End If

                    'This time working from regunits down to projectunits
                    'REGUNIT->PROJECTUNIT

                    If passedInProjUnitGuids.Count = 0 Then
                        ' This test runs after the macroplot step, which may already have added
                        ' project units. When macroplots were passed in, this branch is therefore
                        ' skipped, and a registration unit brings only the project units tied to
                        ' those macroplots, not all of its own.
                        Dim projUnitByRegUnitDataView As New System.Data.DataView(xDataSet.ProjectUnit)
                        ' Takes every project unit whose registration unit is in the grown list,
                        ' which includes registration units reached through macroplots.
                        projUnitByRegUnitDataView.RowFilter = PELTALIN.Utilities.DataViewTools.GetFilterStringByGuids("ProjectUnit_RegistrationUnitGUID", masterListOfGuidsOfRegUnits, False)

                        Dim projUnitDataRows As System.Data.DataRowView
                        For Each projUnitDataRows In projUnitByRegUnitDataView
                            Dim bText As PELTALINDataSet.ProjectUnitRow = CType(projUnitDataRows.Row, PELTALINDataSet.ProjectUnitRow)

                            'Grab the projunit id and throw it at the projunitguids list
                            'if it is not already in there
                            If Not passedInProjUnitGuids.Contains(bText.ProjectUnit_GUID) Then
                                passedInProjUnitGuids.Add(bText.ProjectUnit_GUID)
                            End If
                        Next

                    End If

                    'This time working from projectunits and regunits down to macroplots
                    If initialMacroPlotGuidCount = 0 Then
                        'Find the project unit macro plots which contain the called for project units
                        '1> Work from projectunitmacroplot table matching on projectunit guids

                        'get the macroplot guid from the projunitguids
                        Dim regMacroPlotDataView As New System.Data.DataView(xDataSet.MM_ProjectUnit_MacroPlot)
                        ' The branch above uses the count taken before any expansion, so when the
                        ' caller named macroplots, no further macroplots are added, even for
                        ' registration units found later. Example: registration unit R is passed
                        ' in, with project units P1 and P2, links P1-M1 and P1-M2, and R owning
                        ' M1, M2 and M3. This loop yields M1 and M2, the next adds M3, so three
                        ' macroplots are exported.
                        regMacroPlotDataView.RowFilter = PELTALIN.Utilities.DataViewTools.GetFilterStringByGuids("MM_ProjectUnit_GUID", passedInProjUnitGuids, False)
                        Dim regMacroPlotDataRows As System.Data.DataRowView
                        For Each regMacroPlotDataRows In regMacroPlotDataView
                            Dim bText As PELTALINDataSet.MM_ProjectUnit_MacroPlotRow = CType(regMacroPlotDataRows.Row, PELTALINDataSet.MM_ProjectUnit_MacroPlotRow)
                            'Grab the macroplot guid and throw it at the macroplot guids list
                            'if it is not already in there
                            If Not passedInMacroPlotGuids.Contains(bText.MM_MacroPlot_GUID) Then
                                passedInMacroPlotGuids.Add(bText.MM_MacroPlot_GUID)
                            End If
                        Next

                        'get the macroplot guids from the reg unit guids
                        Dim regUnitByProjUnitDataView As New System.Data.DataView(xDataSet.MacroPlot)
                        ' Also picks up macroplots owned by the registration units, whether or not
                        ' they are linked to any project unit.
                        regUnitByProjUnitDataView.RowFilter = PELTALIN.Utilities.DataViewTools.GetFilterStringByGuids("MacroPlot_RegistrationUnit_GUID", masterListOfGuidsOfRegUnits, False)


                        Dim regUnitDataRows As System.Data.DataRowView
                        For Each regUnitDataRows In regUnitByProjUnitDataView
                            Dim bText As PELTALINDataSet.MacroPlotRow = CType(regUnitDataRows.Row, PELTALINDataSet.MacroPlotRow)
                            'Grab the macroplot guid and throw it at the macroplot guids list
                            'if it is not already in there
                            If Not passedInMacroPlotGuids.Contains(bText.MacroPlot_GUID) Then
                                passedInMacroPlotGuids.Add(bText.MacroPlot_GUID)
                            End If
                        Next
                    End If


                End Using
                '==================================================================================================
                'FILL OUT LIST OF GUIDS NEEDED IN EXPORT

                'STEP II
                ' these lines fill out the master list
                ' via the exportadapters
                ' we take a candidate list of guids
                ' and fill out all the other related data
                '==================================================================================================

                '==================================================================================================
                'FILL OUT ALL REG UNITS AND OTHER REGISTRATION UNIT STUFF
                schemaVersionAdapter.Fill(result.Schema_Version)

                ' The adapters are given new parameter values for each registration unit. Fill
                ' adds to the rows already in the result tables, so each table accumulates across
                ' the loop.
                For Each regUnitGuid In masterListOfGuidsOfRegUnits
                    Dim regGuidParameter As String = "@RegUnit"
                    SetAdapterGuidParameterCE(registrationUnitStandaloneAdapter, regGuidParameter, regUnitGuid)
                    SetAdapterGuidParameterCE(localSpeciesStandAloneAdapter, regGuidParameter, regUnitGuid)
                    SetAdapterGuidParameterCE(auxSpeciesStandAloneAdapter, regGuidParameter, regUnitGuid)

                    SetAdapterGuidParameterCE(mmMasterSpeciesPickListExportAdapter, regGuidParameter, regUnitGuid)
                    SetAdapterGuidParameterCE(speciesPickListExportAdapter, regGuidParameter, regUnitGuid)
                    SetAdapterGuidParameterCE(candidatePlotExportAdapter, regGuidParameter, regUnitGuid)

                    'Using the registration unit export/import grab the table of reg unit
                    'Using the local species stand alone, associated master
                    'species and species pick list items into the main output
                    registrationUnitStandaloneAdapter.Fill(result.RegistrationUnit)
                    localSpeciesStandAloneAdapter.Fill(result.LocalSpecies)
                    auxSpeciesStandAloneAdapter.Fill(result.AuxSpecies)
                    mmMasterSpeciesPickListExportAdapter.Fill(result.MM_LocalSpecies_SpeciesPickList)
                    speciesPickListExportAdapter.Fill(result.SpeciesPickList)

                    'If the registration unit is one of the ones we are pulling candidate plot
                    'pull candidate plots belonging to those guys into the result.Candidate plot
                    'table
                    If passedInRegUnitGuids.Contains(regUnitGuid) Then
                        ' passedInRegUnitGuids holds only the caller's registration units. It is
                        ' parsed separately from masterListOfGuidsOfRegUnits, which grows with
                        ' every unit reached through the chain. Units reached that way get
                        ' candidate plots only through their project units in the project unit
                        ' loop.
                        candidatePlotExportAdapter.Fill(result.CandidatePlot)
                    End If

                Next

                ' open a connection to the constant master species file and pull any species from the master species file 
                'via the dataset.
                '==================================================================================================
                Using speciesconnection = New SqlCeConnection(String.Format("Data Source={0};", [masterSpeciesFile]))
                    ' The master species live in a separate database file, so they need their own
                    ' connection. The adapter below is bound to it, not to sqlConnection.
                    speciesconnection.Open()
                    Dim masterSpeciesExportAdapter As SqlCeDataAdapter = SqlCeDataAdapters.CreateDataAdapter(SqlCeDataAdapters.AdapterType.MasterSpeciesByGuid, speciesconnection)
                    'add the master species info to the result file by looking at the 
                    'local species guids, finding the unique ones and getting the assoc'd
                    'master species information from the master species database
                    'specifically we are looking for the defaultlifeform guide and preferedlifeform guid
                    'for the master species which make up the majority of the information below
                    For Each xGuid In (From ls In result.LocalSpecies Where Not ls.IsLocalSpecies_MasterSpeciesGUIDNull() Select ls.LocalSpecies_MasterSpeciesGUID).Distinct()
                        ' Distinct and the null check mean each master species is queried once.
                        ' Local species with no master species guid are skipped.
                        SetAdapterGuidParameterCE(masterSpeciesExportAdapter, "@SpeciesGuid", xGuid)
                        masterSpeciesExportAdapter.Fill(result.MasterSpecies)
                    Next
                    speciesConnection.Close()
                End Using
                '==================================================================================================

                'Make a list of guids that are going to be placed into the lifeform table, because the master species dumps them in
                'put them in the list
                Dim masterListOfGuidsOfLifeFormsInMasterSpecies As New List(Of Guid)

                ' Life form guids are collected from the default column and the three numbered
                ' life form columns and deduplicated, so each LU_LifeForm row is fetched once
                ' below. Null columns add nothing.
                For Each xRow In result.MasterSpecies
                    If Not xRow.IsMasterSpecies_DefaultLifeFormGUIDNull Then
                        If Not masterListOfGuidsOfLifeFormsInMasterSpecies.Contains(xRow.MasterSpecies_DefaultLifeFormGUID) Then
                            masterListOfGuidsOfLifeFormsInMasterSpecies.Add(xRow.MasterSpecies_DefaultLifeFormGUID)
                        End If
                    End If
                    If Not xRow.IsMasterSpecies_LifeForm1GUIDNull Then
                        If Not masterListOfGuidsOfLifeFormsInMasterSpecies.Contains(xRow.MasterSpecies_LifeForm1GUID) Then
                            masterListOfGuidsOfLifeFormsInMasterSpecies.Add(xRow.MasterSpecies_LifeForm1GUID)
                        End If
                    End If
                    If Not xRow.IsMasterSpecies_LifeForm2GUIDNull Then
                        If Not masterListOfGuidsOfLifeFormsInMasterSpecies.Contains(xRow.MasterSpecies_LifeForm2GUID) Then
                            masterListOfGuidsOfLifeFormsInMasterSpecies.Add(xRow.MasterSpecies_LifeForm2GUID)
                        End If
                    End If
                    If Not xRow.IsMasterSpecies_LifeForm3GUIDNull Then
                        If Not masterListOfGuidsOfLifeFormsInMasterSpecies.Contains(xRow.MasterSpecies_LifeForm3GUID) Then
                            masterListOfGuidsOfLifeFormsInMasterSpecies.Add(xRow.MasterSpecies_LifeForm3GUID)
                        End If
                    End If
                Next

                'Add in the masterspecies_preferedlifeform_GUIDS
                For Each xGuid In (From ls In result.LocalSpecies Where Not ls.IsLocalSpecies_PreferedLifeForm_GUIDNull Select ls.LocalSpecies_PreferedLifeForm_GUID).Distinct()
                    ' Preferred life forms of local species go into the same deduplicated list.
                    If Not masterListOfGuidsOfLifeFormsInMasterSpecies.Contains(xGuid) Then
                        masterListOfGuidsOfLifeFormsInMasterSpecies.Add(xGuid)
                    End If
                Next

                'we want the default lifeform from auxspecies guids in master species table
                For Each xDefaultGuidFromAuxSpecies In (From ls In result.LocalSpecies Where Not ls.IsLocalSpecies_AuxSpeciesGUIDNull Select ls.AuxSpeciesRow.AuxSpecies_DefaultLifeFormGUID).Distinct()
                    ' This reads the related AuxSpecies row through the typed relation, so it
                    ' depends on result.AuxSpecies already holding every aux species referenced by
                    ' result.LocalSpecies. The aux species fill in the registration unit loop has
                    ' to stay before this line.
                    If Not masterListOfGuidsOfLifeFormsInMasterSpecies.Contains(xDefaultGuidFromAuxSpecies) Then
                        masterListOfGuidsOfLifeFormsInMasterSpecies.Add(xDefaultGuidFromAuxSpecies)
                    End If
                Next

                'stick those lifeform ids in the lifeform list
                For Each xGuid In masterListOfGuidsOfLifeFormsInMasterSpecies
                    Dim lifeFormGuid As String = "@LifeFormGuid"
                    SetAdapterGuidParameterCE(lifeFormAdapter, lifeFormGuid, xGuid)
                    ' One fill per distinct life form guid.
                    lifeFormAdapter.Fill(result.LU_LifeForm)
                Next

                'STEP II
                ' these lines fill out the master list
                ' via the exportadapters
                ' we take a candidate list of guids
                ' and fill out all the other related data
                '==================================================================================================

                '==================================================================================================
                'FILL OUT PROJUNITS 
                'projectunits connected to registration units
                For Each projUnitGuid In passedInProjUnitGuids
                    ' This covers project units named by the caller and those found through
                    ' macroplots or registration units. Candidate plots found here go into the
                    ' same CandidatePlot table as the ones filled per registration unit.
                    Dim projUnitParameterGuid As String = "@ProjUnit"
                    SetAdapterGuidParameterCE(projectUnitStandaloneAdapter, projUnitParameterGuid, projUnitGuid)
                    SetAdapterGuidParameterCE(candidatePlotFromProjUnitAdapter, projUnitParameterGuid, projUnitGuid)
                    SetAdapterGuidParameterCE(metadataExportAdapter, projUnitParameterGuid, projUnitGuid)
                    SetAdapterGuidParameterCE(monitoringStatusExportAdapter, projUnitParameterGuid, projUnitGuid)


                    projectUnitStandaloneAdapter.Fill(result.ProjectUnit)
                    candidatePlotFromProjUnitAdapter.Fill(result.CandidatePlot)
                    metadataExportAdapter.Fill(result.MetaData)
                    monitoringStatusExportAdapter.Fill(result.MonitoringStatus)
                Next
                '==================================================================================================
                'FILL OUT PROJUNITS 


                '==================================================================================================
                'FILL OUT MACRO PLOTS because macroplots come down with specific project unit informations
                'macroplots connected to project units
                For Each macroPlotGuid In passedInMacroPlotGuids
                    Dim macroPlotParameterGuid As String = "@MacroPlot"
                    SetAdapterGuidParameterCE(projUnitMacroPlotExportAdapter, macroPlotParameterGuid, macroPlotGuid)
                    ' For each macroplot, the link table is queried once per project unit, so M
                    ' macroplots and P project units cost M×P fills. Only pairs that exist in the
                    ' database add rows. Example: 3 macroplots and 4 project units give 12 fills.
                    For Each projUnitGuid In passedInProjUnitGuids
                        Dim projUnitGuidString As String = "@ProjUnit"
                        SetAdapterGuidParameterCE(projUnitMacroPlotExportAdapter, projUnitGuidString, projUnitGuid)
                        projUnitMacroPlotExportAdapter.Fill(result.MM_ProjectUnit_MacroPlot)
                    Next

                    SetAdapterGuidParameterCE(macroPlotStandaloneAdapter, macroPlotParameterGuid, macroPlotGuid)
                    SetAdapterGuidParameterCE(sampleEventStandaloneAdapter, macroPlotParameterGuid, macroPlotGuid)


                    'Each macroPlotGuid is accompanied by
                    ' its projUnitMacroPlot, macroPlot, SampleEvents
                    macroPlotStandaloneAdapter.Fill(result.MacroPlot)
                    ' Every sample event of the macroplot is loaded. Exclusions are applied only
                    ' after all macroplots are in.
                    sampleEventStandaloneAdapter.Fill(result.SampleEvent)
                Next
                '==================================================================================================
                'FILL OUT MACRO PLOTS because macroplots come down with specific project unit informations



                If sampleEventGuidsToRemove.Count > 0 Then
                    'RemoveList
                    For Each sampleEventToDelete As PELTALINExportImport.SampleEventRow In result.SampleEvent.Rows
                        If sampleEventGuidsToRemove.Contains(sampleEventToDelete.SampleEvent_GUID) Then
                            ' Rows loaded by Fill are in the Unchanged state, so Delete only marks
                            ' them as Deleted. The For Each over Rows therefore keeps its count,
                            ' and AcceptChanges below removes the marked rows. Rows in the Added
                            ' state would instead be dropped at once and break the enumeration.
                            sampleEventToDelete.Delete()
                        End If
                    Next

                    ' This must run before the next loop for two reasons. Reading SampleEvent_GUID
                    ' from a row still marked Deleted throws. And sampleEventGuids must hold only
                    ' the kept events, because the protocol links and the sample data below are
                    ' all keyed on that list.
                    result.SampleEvent.AcceptChanges()
                End If

                'sampleEventGuid helper for future calls
                '==================================================================================================
                'FILL OUT SAMPLE EVENTS and CORELATES
                For Each sampleEvent As PELTALINExportImport.SampleEventRow In result.SampleEvent.Rows
                    'put the sample events in the list
                    sampleEventGuids.Add(sampleEvent.SampleEvent_GUID)
                    'monitoring statuses connected to sampleevents and project units

                    Dim sampleEventGuidString As String = "@SampleEvent"
                    SetAdapterGuidParameterCE(mmMonitoringStatusSampleEventExportAdapter, sampleEventGuidString, sampleEvent.SampleEvent_GUID)
                    Dim projUnitGuidString As String = "@ProjUnit"
                    ' This uses the same pairing as the macroplot loop: one fill per sample event
                    ' and project unit. Example: 20 kept sample events and 2 project units give 40
                    ' fills.
                    For Each projUnitGuid In passedInProjUnitGuids
                        SetAdapterGuidParameterCE(mmMonitoringStatusSampleEventExportAdapter, projUnitGuidString, projUnitGuid)
                        mmMonitoringStatusSampleEventExportAdapter.Fill(result.MM_MonitoringStatus_SampleEvent)
                    Next


                Next

                '==================================================================================================
                'FILL OUT SAMPLE EVENTS and CORELATES







                '==================================================================================================
                'FILL OUT PROTOCOLS FOR METHODS
                '1. get all protocols available
                '2.get the list of protocolids
                '3.for each protocolid get the methods through the mm_protocol_method

                'BAIL ON RETREIVING THROUGH THE DB, TOO MANY CONNECTIONS/LOCKS WHEN RETREIVING PROTOCOLS
                Dim protocolDataTablePM As ProtocolManagerDataAccess.PMDataSet.ProtocolDataTable
                'We need to find the protocols of which the regunit
                'is a component

                '1 get the regunit children
                'then get the initial set of candidate protocols
                'use the candidate protocols to delve into monitoring status

                protocolDataTablePM = _ProtocolDataInstance.DataSet.Protocol
                ' The protocols come from the in-memory dataset of _ProtocolDataInstance, not from
                ' sqlConnection. Every row in that table is taken, so protocolGuidsInRegUnit holds
                ' all loaded protocols, whichever registration units were chosen.
                For Each protocolItem As ProtocolManagerDataAccess.PMDataSet.ProtocolRow In protocolDataTablePM
                    If Not protocolGuidsInRegUnit.Contains(protocolItem.Protocol_GUID) Then
                        protocolGuidsInRegUnit.Add(protocolItem.Protocol_GUID)
                    End If
                Next

                'we need to the candidate methods in the protocol
                'work those candidates and populate our protocol tables
                'The candidate protocols need to be a member of the regunit chain
                Dim methodGuidsInRegUnit As New List(Of Guid)
                ' Only method links whose protocol is in the list count. Each method guid is kept
                ' once, so each method's tables are filled once below.
                For Each protoMethodItem As ProtocolManagerDataAccess.PMDataSet.MM_Protocol_MethodRow In _ProtocolDataInstance.DataSet.MM_Protocol_Method
                    If protocolGuidsInRegUnit.Contains(protoMethodItem.MM_Protocol_GUID) Then
                        If Not methodGuidsInRegUnit.Contains(protoMethodItem.MM_Method_GUID) Then
                            methodGuidsInRegUnit.Add(protoMethodItem.MM_Method_GUID)
                        End If
                    End If
                Next

                'using the guids we have that are part of protocols, attached to reg units
                'We pull various pieces of the exportimport data set.
                'We get things like attributes, the method, the methodversion, the metho reference,
                'more importantly the mm_protocol_method information, this is how we actually connect
                ' the various methods to the various protocols. 
                For Each method In methodGuidsInRegUnit
                    Dim methodParameterGuid As String = "@MethodGuid"
                    SetAdapterGuidParameterCE(sampleAttributeExportAdapter, methodParameterGuid, method)
                    SetAdapterGuidParameterCE(methodAttributeExportAdapter, methodParameterGuid, method)
                    SetAdapterGuidParameterCE(luDataLevelByMethodAdapter, methodParameterGuid, method)
                    SetAdapterGuidParameterCE(luUnitByMethodAdapter, methodParameterGuid, method)
                    SetAdapterGuidParameterCE(luDataTypeByMethodAdapter, methodParameterGuid, method)
                    SetAdapterGuidParameterCE(methodAttributeCodeByMethodAdapter, methodParameterGuid, method)
                    SetAdapterGuidParameterCE(sampleAttributeCodeByMethodAdapter, methodParameterGuid, method)
                    SetAdapterGuidParameterCE(methodsByMethodAdapter, methodParameterGuid, method)
                    SetAdapterGuidParameterCE(methodVersionByMethodAdapter, methodParameterGuid, method)
                    SetAdapterGuidParameterCE(mMMethodReferenceByMethodAdapter, methodParameterGuid, method)
                    SetAdapterGuidParameterCE(mMOrganizationMethodByMethodAdapter, methodParameterGuid, method)
                    SetAdapterGuidParameterCE(OrganizationByMethodAdapter, methodParameterGuid, method)
                    SetAdapterGuidParameterCE(organizationGroupByMethodAdapter, methodParameterGuid, method)
                    SetAdapterGuidParameterCE(mmProtocolMethodByMethodAdapter, methodParameterGuid, method)

                    SetAdapterGuidParameterCE(referenceBookByMethodAdapter, methodParameterGuid, method)
                    SetAdapterGuidParameterCE(referenceJournalByMethodAdapter, methodParameterGuid, method)
                    SetAdapterGuidParameterCE(referenceWebSiteByMethodAdapter, methodParameterGuid, method)

                    SetAdapterGuidParameterCE(luShapeByMethodAdapter, methodParameterGuid, method)


                    sampleAttributeExportAdapter.Fill(result.SampleAttribute)
                    methodAttributeExportAdapter.Fill(result.MethodAttribute)
                    luDataLevelByMethodAdapter.Fill(result.LU_DataLevel)
                    luUnitByMethodAdapter.Fill(result.LU_Unit)
                    luDataTypeByMethodAdapter.Fill(result.LU_DataType)
                    methodAttributeCodeByMethodAdapter.Fill(result.MethodAttributeCode)
                    sampleAttributeCodeByMethodAdapter.Fill(result.SampleAttributeCode)
                    methodsByMethodAdapter.Fill(result.Method)
                    methodVersionByMethodAdapter.Fill(result.MethodVersion)
                    mMMethodReferenceByMethodAdapter.Fill(result.MM_Method_Reference)
                    mMOrganizationMethodByMethodAdapter.Fill(result.MM_Organization_Method)
                    OrganizationByMethodAdapter.Fill(result.Organization)
                    organizationGroupByMethodAdapter.Fill(result.OrganizationGroup)
                    mmProtocolMethodByMethodAdapter.Fill(result.MM_Protocol_Method)

                    referenceBookByMethodAdapter.Fill(result.Reference_Book)
                    referenceJournalByMethodAdapter.Fill(result.Reference_Journal)
                    referenceWebSiteByMethodAdapter.Fill(result.Reference_WebSite)

                    luShapeByMethodAdapter.Fill(result.LU_Shape)

                Next

                'what about protocols? no longer part of OM. 
                'mm_sampleevent_Protocol unlinks methods
                'mm_protocol_method will link them in.
                'ok now we have methods and method infos, we need to get the protocols if any
                'hooked up to the sampleevents.
                'they are coupled by mm_sample_event.protocol, protocolmethod, and sampleevent guids
                For Each protocolGuid In protocolGuidsInRegUnit
                    ' Links between protocols and sample events are looked up for every protocol
                    ' against every kept sample event. With no kept sample events the inner loop
                    ' adds nothing, but each protocol's own tables are still filled.
                    Dim parameterProtocolGuid As String = "@ProtocolGuid"
                    SetAdapterGuidParameterCE(mmSampleEventProtocolExportAdapter, parameterProtocolGuid, protocolGuid)
                    Dim sampleEventGuidString As String = "@SampleEvent"
                    For Each xSampleEventGuid In sampleEventGuids
                        SetAdapterGuidParameterCE(mmSampleEventProtocolExportAdapter, sampleEventGuidString, xSampleEventGuid)
                        mmSampleEventProtocolExportAdapter.Fill(result.MM_SampleEvent_Protocol)
                    Next
                    SetAdapterGuidParameterCE(protocolByProtocolAdapter, parameterProtocolGuid, protocolGuid)
                    SetAdapterGuidParameterCE(mmProtocolMethodByProtocolAdapter, parameterProtocolGuid, protocolGuid)
                    SetAdapterGuidParameterCE(projectByProtocolAdapter, parameterProtocolGuid, protocolGuid)
                    SetAdapterGuidParameterCE(programByProtocolAdapter, parameterProtocolGuid, protocolGuid)
                    SetAdapterGuidParameterCE(LUContactByProtocolAdapter, parameterProtocolGuid, protocolGuid)
                    SetAdapterGuidParameterCE(ProtocolVersionByProtocolAdapter, parameterProtocolGuid, protocolGuid)

                    protocolByProtocolAdapter.Fill(result.Protocol)

                    mmProtocolMethodByProtocolAdapter.Fill(result.MM_Project_Protocol)
                    projectByProtocolAdapter.Fill(result.Project)
                    programByProtocolAdapter.Fill(result.Program)
                    LUContactByProtocolAdapter.Fill(result.LU_Contact)
                    ProtocolVersionByProtocolAdapter.Fill(result.ProtocolVersion)
                Next
                '==================================================================================================
                'FILL OUT PROTOCOLS FOR METHODS


                '==================================================================================================
                'export/import sampledata and attributedata.

                ' Skipped when no sample events are left, either because the chosen macroplots
                ' have none or because all of them were excluded.
                If sampleEventGuids.Count > 0 Then
                    Dim sampleDataBySampleEvent As SqlCeDataAdapter = SqlCeDataAdapters.CreateDataAdapter(SqlCeDataAdapters.AdapterType.ExportImportSampleDataBySampleEventGUID, sqlConnection)
                    ' Each parameter is created once here, and its value is overwritten before
                    ' every Fill below.
                    sampleDataBySampleEvent.SelectCommand.Parameters.AddWithValue("@SampleEvent", Guid.Empty)
                    Dim sampleRowAdapter As SqlCeDataAdapter = SqlCeDataAdapters.CreateDataAdapter(SqlCeDataAdapters.AdapterType.ExportImportSampleRowBySampleRowId, sqlConnection)
                    sampleRowAdapter.SelectCommand.Parameters.AddWithValue("@SampleRowId", -1)
                    Dim attributeRowAdapter As SqlCeDataAdapter = SqlCeDataAdapters.CreateDataAdapter(SqlCeDataAdapters.AdapterType.ExportImportAttributeDataBySampleRowId, sqlConnection)
                    attributeRowAdapter.SelectCommand.Parameters.AddWithValue("@SampleRowId", -1)
                    Dim attributeAdapter As SqlCeDataAdapter = SqlCeDataAdapters.CreateDataAdapter(SqlCeDataAdapters.AdapterType.ExportImportAttributeRowByAttributeRowId, sqlConnection)
                    attributeAdapter.SelectCommand.Parameters.AddWithValue("@AttributeRowId", -1)


                    'put the sample data into our dataset
                    For Each xItem In sampleEventGuids
                        ' One query per kept sample event. Fill adds to the rows already in
                        ' result.SampleData.
                        sampleDataBySampleEvent.SelectCommand.Parameters("@SampleEvent").Value = xItem
                        sampleDataBySampleEvent.Fill(result.SampleData)
                    Next
                    sampleDataBySampleEvent.SelectCommand.Dispose()
                    sampleDataBySampleEvent.Dispose()

                    Dim sampleDataRowIds As New List(Of Integer)

                    ' Several SampleData rows can share one sample row, so each SampleRow_ID is
                    ' fetched once, together with its AttributeData. Example: 10 SampleData rows
                    ' spread over 3 sample rows give 3 fills of each adapter.
                    For Each xSampleData In result.SampleData
                        If Not sampleDataRowIds.Contains(xSampleData.SampleData_SampleRow_ID) Then
                            sampleRowAdapter.SelectCommand.Parameters("@SampleRowId").Value = xSampleData.SampleData_SampleRow_ID
                            sampleRowAdapter.Fill(result.SampleRow)

                            attributeRowAdapter.SelectCommand.Parameters("@SampleRowId").Value = xSampleData.SampleData_SampleRow_ID
                            attributeRowAdapter.Fill(result.AttributeData)

                            sampleDataRowIds.Add(xSampleData.SampleData_SampleRow_ID)
                        End If
                    Next

                    sampleRowAdapter.SelectCommand.Dispose()
                    sampleRowAdapter.Dispose()
                    attributeRowAdapter.SelectCommand.Dispose()
                    attributeRowAdapter.Dispose()

                    Dim attributeDataRowIds As New List(Of Integer)
                    ' This runs only after all AttributeData is in, and fetches each attribute row
                    ' once per distinct DataRow_ID.
                    For Each xAttributeData In result.AttributeData

                        If Not attributeDataRowIds.Contains(xAttributeData.AttributeData_DataRow_ID) Then
                            attributeAdapter.SelectCommand.Parameters("@AttributeRowId").Value = xAttributeData.AttributeData_DataRow_ID
                            attributeAdapter.Fill(result.AttributeRow)

                            attributeDataRowIds.Add(xAttributeData.AttributeData_DataRow_ID)
                        End If
                    Next

                    attributeAdapter.SelectCommand.Dispose()
                    attributeAdapter.Dispose()

                End If
                '==================================================================================================
                'export/import sampledata and attributedata.


                '==================================================================================================
                'FILL OUT remaining tables.
                dataGridViewSettingsAdapter.Fill(result.DataGridViewSettings)

                ' These tables are copied whole, regardless of which units, plots or events were
                ' chosen.
                fuelConstantsCWDAdapter.Fill(result.FuelConstants_CWD)
                fuelConstantsDLAdapter.Fill(result.FuelConstants_DL)
                fuelConstantsExpDLAdapter.Fill(result.FuelConstants_ExpDL)
                fuelConstantsFWDAdapter.Fill(result.FuelConstants_FWD)
                fuelConstantsVegAdapter.Fill(result.FuelConstants_Veg)

                luLifeCycleAdapter.Fill(result.LU_LifeCycle)
                luMacroPlotTypeAdapter.Fill(result.LU_MacroPlot_Type)

                masterSpeciesLastModifiedAdapter.Fill(result.MasterSpecies_LastModified)

                settingsAdapter.Fill(result.Settings)
                '==================================================================================================
                'FILL OUT remaining tables.

                'Finishs the fill requests
                sqlConnection.Close()

            End Using

        Catch ex As System.Exception
            ' Any exception ends the export here. It is logged and rethrown, so a partly
            ' filled result is never returned to the caller.
            Import_Helpers.PrintAllErrs(result)
            PELTALIN.ErrorModule.ExceptionHandling.LogExceptionInFunction(ex, False)
            Throw
        End Try

        ' Reached only on success.
        Return result
    End Function
#End Region

End Class
End Namespace
