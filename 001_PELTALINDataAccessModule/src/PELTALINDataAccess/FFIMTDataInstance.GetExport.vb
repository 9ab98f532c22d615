' Builds one export dataset for a chosen set of registration units, project units and macro plots,
' read from a SQL Server project database, a SQL CE master species file and the in-memory protocol
' dataset. GetExport first loads whole lookup tables into a throwaway dataset and uses them to
' widen the caller's GUID lists: macro plots lead to project units and registration units, and an
' empty selection leads to every registration unit. It then fills the export tables in dependency
' order: registration-unit data, master species and life forms, project units, macro plots and
' sample events, then method and protocol data. Last come the flattened sample and attribute rows
' and the unfiltered setting and constant tables. Each parameterised adapter is created once and
' reused, with its GUID parameters reset before every Fill.
#Region " Using "

Imports System.Data.SqlClient
Imports System.Data.SqlServerCe
Imports PELTALIN.DataAccessModule.PELTALINDataAccess
Imports PELTALIN.ErrorModule
Imports PELTALIN.Utilities
' The many-tables database uses the local database's queries (SqlCEQuery).
Imports SqlMTQuery = PELTALIN.DataAccessModule.SqlCEQuery


#End Region

Namespace PELTALINDataAccess

    Partial Public Class FFIMTDataInstance
        Implements IDataInstance
#Region " GetExport "

        ''' <summary>
        ''' Returns all records and fields of all database tables given the registration unit to be extracted and exported.
        ''' </summary>
        ''' <param name="connectionString">Connection string used for the database.</param>
        ''' <param name="registrationUnitGuids">Registration unit GUID.</param>
        ''' <param name="projectUnitGuids">Project unit GUID.</param>
        ''' <param name="macroPlotGuids">Macroplot GUID.</param>
        ''' <param name="excludeSampleEventGuids">Exclude sample event guids.</param>
        ''' <returns>Data set containing the information extracted.</returns>
        Public Function GetExport( _
         ByVal connectionString As String, _
         ByVal registrationUnitGuids As String, _
         ByVal projectUnitGuids As String, _
         ByVal macroPlotGuids As String, _
         ByVal excludeSampleEventGuids As String _
         ) As PELTALINExportImport Implements IDataInstance.GetExport

            ' Holds the whole result. Every stage below fills more of its tables, and it is also
            ' what the error handler reports on.
            Dim dSet As New PELTALINExportImport

            Try
                ' The connection is opened once and stays open for every Fill below.
                ' DataAdapter.Fill leaves an already open connection open, so the many fills run
                ' over one connection instead of opening and closing it each time.
                Using projectConnection As New SqlConnection(connectionString)
                    projectConnection.Open()

                    ' Every adapter is built here before any Fill. The parameterised ones are
                    ' reused inside the loops below, with only their GUID parameter values changed
                    ' between fills.
                    Dim sa_schemaVersion As SqlDataAdapter = InitAdapter(projectConnection, SqlMTQuery.Sel_SchemaVersion)

                    Dim sa_regUnit As SqlDataAdapter = InitAdapter(projectConnection, SqlMTQuery.Sel_RegistrationUnitById)
                    Dim sa_projUnit As SqlDataAdapter = InitAdapter(projectConnection, SqlMTQuery.Sel_ProjectUnitById)

                    Dim sa_LocSps As SqlDataAdapter = InitAdapter(projectConnection, SqlMTQuery.Sel_LocalSpeciesByRegUnit)
                    Dim sa_AuxSps As SqlDataAdapter = InitAdapter(projectConnection, SqlMTQuery.Sel_AuxSpeciesByRegUnit)
                    Dim sa_LUlifeFormByMSGuid As SqlDataAdapter = InitAdapter(projectConnection, SqlMTQuery.Sel_LU_LifeFormByByMSGuid)
                    Dim sa_LUlifeFormByLFGuid As SqlDataAdapter = InitAdapter(projectConnection, SqlMTQuery.Sel_LU_LifeFormByLifeFormGuid)
                    Dim sa_MM_LclSpsPickList As SqlDataAdapter = InitAdapter(projectConnection, SqlMTQuery.Sel_MM_LocalSpeciesPickListByRegId)
                    Dim sa_SpsPickList As SqlDataAdapter = InitAdapter(projectConnection, SqlMTQuery.Sel_SpeciesPickListByRegId)

                    Dim sa_CandPlots As SqlDataAdapter = InitAdapter(projectConnection, SqlMTQuery.Sel_CandidatePlotByRegId)
                    Dim sa_CandPlotsByProjUnit As SqlDataAdapter = InitAdapter(projectConnection, SqlMTQuery.Sel_CandidatePlotByProjUnit)
                    Dim sa_MM_ProjUnitMacroPlot As SqlDataAdapter = InitAdapter(projectConnection, SqlMTQuery.Sel_MM_ProjectUnitMacroPlotByProjUnitAndMacroPlot)
                    Dim sa_MacroPlots As SqlDataAdapter = InitAdapter(projectConnection, SqlMTQuery.Sel_MacroPlotByMacroPlot)
                    Dim sa_Metadata As SqlDataAdapter = InitAdapter(projectConnection, SqlMTQuery.Sel_MetaDataByProjUnit)
                    Dim sa_MonitorStatus As SqlDataAdapter = InitAdapter(projectConnection, SqlMTQuery.Sel_MonitoringStatusByProjUnit)
                    Dim sa_MM_MonStatusSampEvnt As SqlDataAdapter = InitAdapter(projectConnection, SqlMTQuery.Sel_MM_MonitoringStatus_SampleEventByProjUnitAndSampleEvent)
                    Dim sa_SampleEvents As SqlDataAdapter = InitAdapter(projectConnection, SqlMTQuery.Sel_SampleEventByMacroPlot)
                    Dim sa_MM_SampPro As SqlDataAdapter = InitAdapter(projectConnection, SqlMTQuery.Sel_MM_SampleEvent_ProtocolBySampleEventAndProtocol)

                    Dim sa_SampAttByMeth As SqlDataAdapter = InitAdapter(projectConnection, SqlMTQuery.Sel_SampleAttributeByMethod)
                    Dim sa_MethodAttByMeth As SqlDataAdapter = InitAdapter(projectConnection, SqlMTQuery.Sel_MethodAttributeMyMethod)
                    Dim sa_LUdataLevelByMeth As SqlDataAdapter = InitAdapter(projectConnection, SqlMTQuery.Sel_LU_DataLevelByMethod)
                    Dim sa_LUunitByMeth As SqlDataAdapter = InitAdapter(projectConnection, SqlMTQuery.Sel_LU_UnitByMethod)
                    Dim sa_LUdataTypeByMeth As SqlDataAdapter = InitAdapter(projectConnection, SqlMTQuery.Sel_LU_DataTypeByMethod)
                    Dim sa_MethodAttCodeByMeth As SqlDataAdapter = InitAdapter(projectConnection, SqlMTQuery.Sel_MethodAttributeCodeByMethod)
                    Dim sa_SampleAttCodeByMeth As SqlDataAdapter = InitAdapter(projectConnection, SqlMTQuery.Sel_SampleAttributeCodeByMethod)
                    Dim sa_MethodByMeth As SqlDataAdapter = InitAdapter(projectConnection, SqlMTQuery.Sel_MethodbyMethod)
                    Dim sa_MethodVersionByMeth As SqlDataAdapter = InitAdapter(projectConnection, SqlMTQuery.Sel_MethodVersionByMethod)
                    Dim sa_MM_MethodRefByMeth As SqlDataAdapter = InitAdapter(projectConnection, SqlMTQuery.Sel_MM_Method_ReferenceByMethod)
                    Dim sa_MM_OrgMethByMeth As SqlDataAdapter = InitAdapter(projectConnection, SqlMTQuery.Sel_MM_OrganizationMethodByMethod)
                    Dim sa_OrgByMeth As SqlDataAdapter = InitAdapter(projectConnection, SqlMTQuery.Sel_OrganizationByMethod)
                    Dim sa_OrgGrpByMeth As SqlDataAdapter = InitAdapter(projectConnection, SqlMTQuery.Sel_OrganizationGroupByMethod)
                    Dim sa_MM_ProtMethByMeth As SqlDataAdapter = InitAdapter(projectConnection, SqlMTQuery.Sel_MM_Protocol_MethodByMethod)

                    Dim sa_ProtByProt As SqlDataAdapter = InitAdapter(projectConnection, SqlMTQuery.Sel_ProtocolByProtocol)
                    Dim sa_MM_ProtProjByProt As SqlDataAdapter = InitAdapter(projectConnection, SqlMTQuery.Sel_MM_Project_ProtocolByProtocol)
                    Dim sa_ProjByProt As SqlDataAdapter = InitAdapter(projectConnection, SqlMTQuery.Sel_ProjectByProtocol)
                    Dim sa_ProgByProt As SqlDataAdapter = InitAdapter(projectConnection, SqlMTQuery.Sel_ProgramByProtocol)
                    Dim sa_LUcontactByProt As SqlDataAdapter = InitAdapter(projectConnection, SqlMTQuery.Sel_LU_ContactByProtocol)
                    Dim sa_ProtVersionByProt As SqlDataAdapter = InitAdapter(projectConnection, SqlMTQuery.Sel_ProtocolVersionByProtocol)

                    Dim sa_RefByMeth As SqlDataAdapter = InitAdapter(projectConnection, SqlMTQuery.Sel_Reference_BookByMethod)
                    Dim sa_JouByMeth As SqlDataAdapter = InitAdapter(projectConnection, SqlMTQuery.Sel_Reference_JournalByMethod)
                    Dim sa_WebsiByMeth As SqlDataAdapter = InitAdapter(projectConnection, SqlMTQuery.Sel_Reference_WebsiteByMethod)

                    Dim sa_DataGridViewSettings As SqlDataAdapter = InitAdapter(projectConnection, SqlMTQuery.Sel_DataGridViewSettings)
                    Dim sa_fueConstCWD As SqlDataAdapter = InitAdapter(projectConnection, SqlMTQuery.Sel_FuelConstants_CWD)
                    Dim sa_fueConstDL As SqlDataAdapter = InitAdapter(projectConnection, SqlMTQuery.Sel_FuelConstants_DL)
                    Dim sa_fueConstExDL As SqlDataAdapter = InitAdapter(projectConnection, SqlMTQuery.Sel_FuelConstants_ExpDL)
                    Dim sa_fueConstFWD As SqlDataAdapter = InitAdapter(projectConnection, SqlMTQuery.Sel_FuelConstants_FWD)
                    Dim sa_fueConstVeg As SqlDataAdapter = InitAdapter(projectConnection, SqlMTQuery.Sel_FuelConstants_Veg)
                    Dim sa_LU_lifeCycle As SqlDataAdapter = InitAdapter(projectConnection, SqlMTQuery.Sel_LU_LifeCycle)
                    Dim sa_LU_macroPlotType As SqlDataAdapter = InitAdapter(projectConnection, SqlMTQuery.Sel_LU_MacroPlot_Type)
                    Dim sa_LU_shapeByMeth As SqlDataAdapter = InitAdapter(projectConnection, SqlMTQuery.Sel_LU_ShapeByMethod)
                    Dim sa_MSLastModified As SqlDataAdapter = InitAdapter(projectConnection, SqlMTQuery.Sel_MasterSpecies_LastModified)
                    Dim sa_Settings As SqlDataAdapter = InitAdapter(projectConnection, SqlMTQuery.Sel_Settings)

                    ' The count is taken before macroPlotGuidsList can grow. The later "If
                    ' macroPlotGuidCount = 0" test therefore asks whether the caller supplied
                    ' macro plots, not whether any were derived.
                    Dim macroPlotGuidsList As List(Of Guid) _
                        = DataViewTools.TransformGuidStringsToList(macroPlotGuids)

                    Dim macroPlotGuidCount As Int32 = macroPlotGuidsList.Count

                    Dim projectUnitGuidsList As List(Of Guid) _
                        = DataViewTools.TransformGuidStringsToList(projectUnitGuids)

                    ' This count, like the macro plot count, is taken before projectUnitGuidsList
                    ' can grow. It is used only in the test that decides whether to select every
                    ' registration unit.
                    Dim projectUnitGuidCount As Int32 = projectUnitGuidsList.Count

                    'if multiple reg units, no longer assumes they are already in the correct 
                    '    order or unique, the next two lines fix that

                    Dim regUnitGuidsForSelectList As List(Of Guid) _
                        = DataViewTools.TransformGuidStringsToList(registrationUnitGuids)

                    ' The second parse of the same string is never extended. It keeps exactly the
                    ' caller's registration units, so candidate plots are fetched by registration
                    ' unit only for those.
                    Dim regUnitGuidsForExcludeList As List(Of Guid) _
                        = DataViewTools.TransformGuidStringsToList(registrationUnitGuids)

                    Dim regUnitGuidCount As Int32 = regUnitGuidsForExcludeList.Count

                    ' Sample events whose GUID is in this list are removed after the sample events
                    ' are filled.
                    Dim excludeSampleEventGuidsList As List(Of Guid) _
                        = DataViewTools.TransformGuidStringsToList(excludeSampleEventGuids)

                    ' These three lists are filled in the sample event and protocol loops further
                    ' down. They then drive the MM_SampleEvent_Protocol fills and the sample data
                    ' flattening.
                    Dim sampleEventGuidList As New List(Of Guid)
                    Dim protocolGuidList As New List(Of Guid)
                    Dim sampleEventList As New List(Of PELTALINDataSet.SampleEventRow)

                    ' The helper dataset is used only to resolve which units and plots fall within
                    ' the export scope. It is disposed at End Using, before any export table is
                    ' filled.
                    Using datasetLookupHelp As New PELTALINDataSet

                        Dim regUnitAdapter As SqlDataAdapter _
                            = InitAdapter(projectConnection, SqlMTQuery.Sel_RegistrationUnit)
                        Dim projUnitAdapter As SqlDataAdapter _
                            = InitAdapter(projectConnection, SqlMTQuery.Sel_ProjectUnit)

                        Dim macroPlotAdapter As SqlDataAdapter _
                            = InitAdapter(projectConnection, SqlMTQuery.Sel_MacroPlot)
                        Dim projectMacroPlotAdapter As SqlDataAdapter _
                            = InitAdapter(projectConnection, SqlMTQuery.Sel_MM_ProjectUnit_MacroPlot)

                        Dim sampleEventAdapter As SqlDataAdapter _
                            = InitAdapter(projectConnection, SqlMTQuery.Sel_SampleEvent)
                        Dim sampleEventProtAdapter As SqlDataAdapter _
                            = InitAdapter(projectConnection, SqlMTQuery.Sel_MM_SampleEvent_Protocol)

                        ' These adapters have no GUID filter, so each Fill loads the complete
                        ' table. The scope resolution below then filters in memory through
                        ' DataViews.
                        regUnitAdapter.Fill(datasetLookupHelp.RegistrationUnit)
                        projUnitAdapter.Fill(datasetLookupHelp.ProjectUnit)

                        macroPlotAdapter.Fill(datasetLookupHelp.MacroPlot)
                        projectMacroPlotAdapter.Fill(datasetLookupHelp.MM_ProjectUnit_MacroPlot)

                        sampleEventAdapter.Fill(datasetLookupHelp.SampleEvent)
                        sampleEventProtAdapter.Fill(datasetLookupHelp.MM_SampleEvent_Protocol)

                        'grab all region units if this is the first time it has been run 
                        '   (if not are adding records to an existing one)
                        If regUnitGuidCount = 0 AndAlso
                                projectUnitGuidCount = 0 AndAlso
                                macroPlotGuidCount = 0 Then

                            ' With no registration unit, project unit or macro plot given, every
                            ' registration unit is selected. For example, empty strings for all
                            ' three GUID arguments give three zero counts, so a database with
                            ' units A and B exports both.
                            Dim regUnitView As New DataView(datasetLookupHelp.RegistrationUnit)
                            For Each drView As DataRowView In regUnitView
                                Dim regUnitRow As PELTALINDataSet.RegistrationUnitRow _
                                    = CType(drView.Row, PELTALINDataSet.RegistrationUnitRow)

                                If regUnitGuidsForSelectList.Contains(regUnitRow.RegistrationUnit_GUID) = False Then

                                    regUnitGuidsForSelectList.Add(regUnitRow.RegistrationUnit_GUID)

                                End If
                            Next
                        End If

                        'Get all macro plots in the project unit(s)
                        If macroPlotGuidsList.Count > 0 Then
                            ' Each project unit linked to one of the given macro plots is added.
                            ' The registration-unit step and the macro plot step below then see
                            ' the derived project units as well.
                            Dim macroPlotView As New DataView(datasetLookupHelp.MM_ProjectUnit_MacroPlot)
                            macroPlotView.RowFilter = DataViewTools.GetFilterStringByGuids("MM_MacroPlot_GUID", macroPlotGuidsList, False)
                            For Each drView As DataRowView In macroPlotView
                                Dim macroPlotRow As PELTALINDataSet.MM_ProjectUnit_MacroPlotRow = _
                                  CType(drView.Row, PELTALINDataSet.MM_ProjectUnit_MacroPlotRow)

                                If projectUnitGuidsList.Contains(macroPlotRow.MM_ProjectUnit_GUID) = False Then
                                    projectUnitGuidsList.Add(macroPlotRow.MM_ProjectUnit_GUID)
                                End If
                            Next
                        End If

                        'Get the registration unit of all macro plots in the project unit(s)
                        If macroPlotGuidsList.Count > 0 Then
                            ' The registration unit that owns each given macro plot is added. Its
                            ' species, pick lists and registration unit row are then exported even
                            ' if the caller named only the plot.
                            Dim macroPlotView As New DataView(datasetLookupHelp.MacroPlot)
                            macroPlotView.RowFilter = DataViewTools.GetFilterStringByGuids("MacroPlot_GUID", macroPlotGuidsList, False)
                            For Each drView As DataRowView In macroPlotView
                                Dim macroPlotRow As PELTALINDataSet.MacroPlotRow = _
                                  CType(drView.Row, PELTALINDataSet.MacroPlotRow)

                                If regUnitGuidsForSelectList.Contains(macroPlotRow.MacroPlot_RegistrationUnit_GUID) = False Then

                                    regUnitGuidsForSelectList.Add(macroPlotRow.MacroPlot_RegistrationUnit_GUID)

                                End If
                            Next
                        End If

                        'Get the registration unit of project units
                        If projectUnitGuidsList.Count > 0 Then
                            ' This also runs over project units derived from macro plots in the
                            ' step above. For example, one macro plot linked to project unit P in
                            ' registration unit R puts R into the select list through both the
                            ' plot and P.
                            Dim projectUnitView As New DataView(datasetLookupHelp.ProjectUnit)
                            projectUnitView.RowFilter = DataViewTools.GetFilterStringByGuids("ProjectUnit_GUID", projectUnitGuidsList, False)
                            For Each drView As DataRowView In projectUnitView
                                Dim projectUnitRow As PELTALINDataSet.ProjectUnitRow = _
                                  CType(drView.Row, PELTALINDataSet.ProjectUnitRow)

                                If regUnitGuidsForSelectList.Contains(projectUnitRow.ProjectUnit_RegistrationUnitGUID) = False Then

                                    regUnitGuidsForSelectList.Add(projectUnitRow.ProjectUnit_RegistrationUnitGUID)

                                End If
                            Next
                        End If

                        'Get all project units within the registration units
                        If projectUnitGuidsList.Count = 0 Then
                            ' The list is tested for emptiness only after the macro plot step has
                            ' had its chance to add project units. For example, given only
                            ' registration unit R, every project unit whose
                            ' ProjectUnit_RegistrationUnitGUID is R is added.
                            Dim regUnitProjUnitView As New DataView(datasetLookupHelp.ProjectUnit)
                            regUnitProjUnitView.RowFilter = DataViewTools.GetFilterStringByGuids("ProjectUnit_RegistrationUnitGUID", _
                                                                                                 regUnitGuidsForSelectList, False)
                            For Each drView As DataRowView In regUnitProjUnitView
                                Dim projectUnitRow As PELTALINDataSet.ProjectUnitRow = _
                                  CType(drView.Row, PELTALINDataSet.ProjectUnitRow)

                                If projectUnitGuidsList.Contains(projectUnitRow.ProjectUnit_GUID) = False Then
                                    projectUnitGuidsList.Add(projectUnitRow.ProjectUnit_GUID)
                                End If
                            Next
                        End If

                        'Get all macroplots in the project units
                        If macroPlotGuidCount = 0 Then
                            ' When the caller gave no macro plots, two sources are merged. The
                            ' first is the plots linked to any selected project unit; the second,
                            ' below, is every plot owned by any selected registration unit.
                            ' Contains keeps each plot GUID once.
                            Dim projectMacroPlotView As New DataView(datasetLookupHelp.MM_ProjectUnit_MacroPlot)
                            projectMacroPlotView.RowFilter = DataViewTools.GetFilterStringByGuids("MM_ProjectUnit_GUID", _
                                                                                                  projectUnitGuidsList, False)
                            For Each drView As DataRowView In projectMacroPlotView
                                Dim projectMacroPlotRow As PELTALINDataSet.MM_ProjectUnit_MacroPlotRow = _
                                    CType(drView.Row, PELTALINDataSet.MM_ProjectUnit_MacroPlotRow)

                                If macroPlotGuidsList.Contains(projectMacroPlotRow.MM_MacroPlot_GUID) = False Then
                                    macroPlotGuidsList.Add(projectMacroPlotRow.MM_MacroPlot_GUID)
                                End If
                            Next

                            'get all macroplots in remaining registration units of these project units
                            projectMacroPlotView = New DataView(datasetLookupHelp.MacroPlot)
                            ' This second pass also picks up macro plots in the selected
                            ' registration units that are not linked to any project unit.
                            projectMacroPlotView.RowFilter = DataViewTools.GetFilterStringByGuids("MacroPlot_RegistrationUnit_GUID", _
                                                                                                  regUnitGuidsForSelectList, False)
                            For Each drView As DataRowView In projectMacroPlotView
                                Dim projectMacroPlotRow As PELTALINDataSet.MacroPlotRow = _
                                    CType(drView.Row, PELTALINDataSet.MacroPlotRow)

                                If macroPlotGuidsList.Contains(projectMacroPlotRow.MacroPlot_GUID) = False Then
                                    macroPlotGuidsList.Add(projectMacroPlotRow.MacroPlot_GUID)
                                End If
                            Next

                        End If

                    End Using

                    ' This adapter has no parameter, so one Fill loads the schema version once for
                    ' the whole export.
                    sa_schemaVersion.Fill(dSet.Schema_Version)

                    ' Each selected registration unit is handled once. Each Fill appends rows to
                    ' the same export table, so the tables gather the rows of all selected units.
                    For Each regUnitGuid As Guid In regUnitGuidsForSelectList

                        Dim regUnitGuidParameterName As String = "@RegUnit"

                        ' Visual Basic identifiers are case-insensitive, so sa_RegUnit and
                        ' regUnitguidParameterName are the variables declared as sa_regUnit and
                        ' regUnitGuidParameterName.
                        SetAdapterGuidParameter(sa_RegUnit, regUnitguidParameterName, regUnitGuid)
                        SetAdapterGuidParameter(sa_LocSps, regUnitguidParameterName, regUnitGuid)
                        SetAdapterGuidParameter(sa_AuxSps, regUnitguidParameterName, regUnitGuid)
                        SetAdapterGuidParameter(sa_MM_LclSpsPickList, regUnitguidParameterName, regUnitGuid)
                        SetAdapterGuidParameter(sa_SpsPickList, regUnitguidParameterName, regUnitGuid)
                        SetAdapterGuidParameter(sa_CandPlots, regUnitguidParameterName, regUnitGuid)

                        sa_RegUnit.Fill(dSet.RegistrationUnit)
                        sa_LocSps.Fill(dSet.LocalSpecies)
                        sa_AuxSps.Fill(dSet.AuxSpecies)
                        sa_MM_LclSpsPickList.Fill(dSet.MM_LocalSpecies_SpeciesPickList)
                        sa_SpsPickList.Fill(dSet.SpeciesPickList)
                        ' Registration units derived from macro plots or project units are skipped
                        ' here. Their candidate plots reach the export only through the
                        ' per-project-unit CandidatePlot fill further down.
                        If regUnitGuidsForExcludeList.Contains(regUnitGuid) Then
                            sa_CandPlots.Fill(dSet.CandidatePlot)
                        End If
                    Next

                    ' Master species come from a separate SQL CE database file named by
                    ' masterspeciesFile, not from the project connection. This step must run after
                    ' LocalSpecies is filled, because that table supplies the GUIDs.
                    Using masterSpeciesConnection As New SqlCeConnection(String.Format("Data Source={0};", masterspeciesFile))
                        masterSpeciesConnection.Open()
                        Dim sa_masterSpeciesCE As SqlCeDataAdapter = SqlCeDataAdapters.CreateDataAdapter( _
                                                                            SqlCeDataAdapters.AdapterType.MasterSpeciesByGuid, masterSpeciesConnection)
                        ' Distinct keeps a master species referenced by several local species from
                        ' being queried more than once. Local species without a master species
                        ' GUID are skipped.
                        For Each masterSpecies As Guid In _
                           (From ls As PELTALINExportImport.LocalSpeciesRow In _
                                dSet.LocalSpecies _
                                    Where Not ls.IsLocalSpecies_MasterSpeciesGUIDNull _
                                    Select ls.LocalSpecies_MasterSpeciesGUID).Distinct

                            Dim masterSpeciesGuidParameterName As String = "@SpeciesGuid"
                            SetAdapterGuidParameterCE(sa_masterSpeciesCE, masterSpeciesGuidParameterName, masterSpecies)
                            sa_masterSpeciesCE.Fill(dSet.MasterSpecies)
                        Next
                        ' The explicit Close comes before the Using block's own dispose of the
                        ' connection.
                        masterSpeciesConnection.Close()
                    End Using

                    'build list of life forms that need to be exported
                    Dim lifeFormList As New List(Of Guid)
                    ' The life form list is gathered from three sources, each guarded by Contains
                    ' so every GUID appears once. The sources are the four life form columns of
                    ' each master species row, the preferred life form of each local species, and
                    ' the default life form of each local species' aux species.
                    For Each masterSpecies As PELTALINExportImport.MasterSpeciesRow In dSet.MasterSpecies
                        If masterSpecies.IsMasterSpecies_DefaultLifeFormGUIDNull = False Then
                            If Not lifeFormList.Contains(masterSpecies.MasterSpecies_DefaultLifeFormGUID) Then
                                lifeFormList.Add(masterSpecies.MasterSpecies_DefaultLifeFormGUID)
                            End If
                        End If
                        If masterSpecies.IsMasterSpecies_LifeForm1GUIDNull = False Then
                            If Not lifeFormList.Contains(masterSpecies.MasterSpecies_LifeForm1GUID) Then
                                lifeFormList.Add(masterSpecies.MasterSpecies_LifeForm1GUID)
                            End If
                        End If
                        If masterSpecies.IsMasterSpecies_LifeForm2GUIDNull = False Then
                            If Not lifeFormList.Contains(masterSpecies.MasterSpecies_LifeForm2GUID) Then
                                lifeFormList.Add(masterSpecies.MasterSpecies_LifeForm2GUID)
                            End If
                        End If
                        If masterSpecies.IsMasterSpecies_LifeForm3GUIDNull = False Then
                            If Not lifeFormList.Contains(masterSpecies.MasterSpecies_LifeForm3GUID) Then
                                lifeFormList.Add(masterSpecies.MasterSpecies_LifeForm3GUID)
                            End If
                        End If
                    Next

                    'also need life forms from the local species too
                    For Each lifeFormGuid As Guid In _
                       (From ls As PELTALINExportImport.LocalSpeciesRow In _
                            dSet.LocalSpecies _
                                Where Not ls.IsLocalSpecies_PreferedLifeForm_GUIDNull _
                                Select ls.LocalSpecies_PreferedLifeForm_GUID).Distinct
                        If Not lifeFormList.Contains(lifeFormGuid) Then
                            lifeFormList.Add(lifeFormGuid)
                        End If
                    Next
                    ' ls.AuxSpeciesRow follows the dataset relation to the AuxSpecies row filled
                    ' earlier for the same registration unit. Only local species with a non-null
                    ' aux species GUID are visited.
                    For Each lifeFormGuid As Guid In _
                       (From ls As PELTALINExportImport.LocalSpeciesRow In _
                            dSet.LocalSpecies _
                                Where Not ls.IsLocalSpecies_AuxSpeciesGUIDNull _
                                Select ls.AuxSpeciesRow.AuxSpecies_DefaultLifeFormGUID).Distinct
                        If Not lifeFormList.Contains(lifeFormGuid) Then
                            lifeFormList.Add(lifeFormGuid)
                        End If
                    Next


                    ' do life form last, using filled in master species entries

                    For Each lifeFormGuid As Guid In lifeFormList
                        ' Each collected life form is queried once, so LU_LifeForm holds just the
                        ' life forms referenced by the exported species. This is why it has to
                        ' come after MasterSpecies and LocalSpecies are filled.
                        Dim lifeFormGuidParameterName As String = "@LifeFormGuid"
                        SetAdapterGuidParameter(sa_LUlifeFormByLFGuid, lifeFormGuidParameterName, lifeFormGuid)
                        sa_LUlifeFormByLFGuid.Fill(dSet.LU_LifeForm)
                    Next

                    ' This loop runs over the caller's project units together with any derived
                    ' from macro plots or registration units during scope resolution.
                    For Each projectUnitGuid As Guid In projectUnitGuidsList

                        Dim projectUnitGuidParameterName As String = "@ProjUnit"

                        SetAdapterGuidParameter(sa_ProjUnit, projectUnitGuidParameterName, projectUnitGuid)
                        SetAdapterGuidParameter(sa_CandPlotsByProjUnit, projectUnitGuidParameterName, projectUnitGuid)
                        SetAdapterGuidParameter(sa_Metadata, projectUnitGuidParameterName, projectUnitGuid)
                        SetAdapterGuidParameter(sa_MonitorStatus, projectUnitGuidParameterName, projectUnitGuid)

                        sa_projUnit.Fill(dSet.ProjectUnit)
                        sa_CandPlotsByProjUnit.Fill(dSet.CandidatePlot)
                        sa_Metadata.Fill(dSet.MetaData)
                        sa_MonitorStatus.Fill(dSet.MonitoringStatus)

                    Next

                    ' The link table is queried for every pairing of macro plot and project unit,
                    ' with both parameters set before each Fill. For example, 2 macro plots and 3
                    ' project units give 6 fills of MM_ProjectUnit_MacroPlot.
                    For Each macroPlotGuid As Guid In macroPlotGuidsList
                        Dim macroPlotGuidParameterName As String = "@MacroPlot"
                        SetAdapterGuidParameter(sa_MM_ProjUnitMacroPlot, macroPlotGuidParameterName, macroPlotGuid)

                        Dim projectUnitGuidParameterName As String = "@ProjUnit"
                        For Each projectUnitGuid As Guid In projectUnitGuidsList
                            SetAdapterGuidParameter(sa_MM_ProjUnitMacroPlot, projectUnitGuidParameterName, projectUnitGuid)
                            sa_MM_ProjUnitMacroPlot.Fill(dSet.MM_ProjectUnit_MacroPlot)
                        Next

                        SetAdapterGuidParameter(sa_MacroPlots, macroPlotGuidParameterName, macroPlotGuid)
                        SetAdapterGuidParameter(sa_SampleEvents, macroPlotGuidParameterName, macroPlotGuid)

                        sa_MacroPlots.Fill(dSet.MacroPlot)
                        sa_SampleEvents.Fill(dSet.SampleEvent)
                    Next

                    ' Excluded events are removed only after every macro plot has been filled. The
                    ' protocol links, the monitoring status links and the sample data flattening
                    ' below then never see them.
                    If excludeSampleEventGuidsList.Count > 0 Then
                        For Each sampleEventRow As PELTALINExportImport.SampleEventRow In dSet.SampleEvent.Rows
                            If excludeSampleEventGuidsList.Contains(sampleEventRow.SampleEvent_GUID) Then
                                sampleEventRow.Delete()
                            End If
                        Next
                        ' AcceptChanges removes the rows marked by Delete, so the later loops over
                        ' dSet.SampleEvent.Rows enumerate only the remaining events.
                        dSet.SampleEvent.AcceptChanges()
                    End If


                    ' Each remaining sample event adds its GUID to sampleEventGuidList, for the
                    ' protocol link fills, and adds a copied row to sampleEventList, for
                    ' DataTableFactory.
                    For Each sampleEventRow As PELTALINExportImport.SampleEventRow In dSet.SampleEvent.Rows

                        ' collect sample event ids for later
                        sampleEventGuidList.Add(sampleEventRow.SampleEvent_GUID)
                        ' build query copies to the project database
                        Dim sampleEventListRow As PELTALINDataSet.SampleEventRow = _dataset.SampleEvent.NewSampleEventRow
                        ' The copy goes into a new row of the SampleEvent table in _dataset. The
                        ' row is never added to that table; it only lives in sampleEventList,
                        ' which is passed to DataTableFactory in the sample data step.
                        sampleEventListRow.Item("SampleEvent_GUID") = sampleEventRow.Item("SampleEvent_GUID")
                        sampleEventListRow.Item("SampleEvent_Original_GUID") = sampleEventRow.Item("SampleEvent_Original_GUID")
                        sampleEventListRow.Item("SampleEvent_Date") = sampleEventRow.Item("SampleEvent_Date")
                        sampleEventListRow.Item("SampleEvent_Plot_GUID") = sampleEventRow.Item("SampleEvent_Plot_GUID")
                        sampleEventListRow.Item("SampleEvent_Comment") = sampleEventRow.Item("SampleEvent_Comment")
                        sampleEventListRow.Item("SampleEvent_DefaultMonitoringStatus") = sampleEventRow.Item("SampleEvent_DefaultMonitoringStatus")
                        sampleEventListRow.Item("SampleEvent_TreatmentUnit") = sampleEventRow.Item("SampleEvent_TreatmentUnit")
                        sampleEventListRow.Item("SampleEvent_UV1") = sampleEventRow.Item("SampleEvent_UV1")
                        sampleEventListRow.Item("SampleEvent_UV2") = sampleEventRow.Item("SampleEvent_UV2")
                        sampleEventListRow.Item("SampleEvent_UV3") = sampleEventRow.Item("SampleEvent_UV3")
                        sampleEventListRow.Item("SampleEvent_Who") = sampleEventRow.Item("SampleEvent_Who")
                        sampleEventList.Add(sampleEventListRow)

                        Dim sampleEventGuidParameterName As String = "@SampleEvent"

                        ' The sample event parameter is set once per event. The project unit
                        ' parameter then changes for each pairing, giving one Fill per event and
                        ' project unit combination.
                        SetAdapterGuidParameter(sa_MM_MonStatusSampEvnt, sampleEventGuidParameterName, sampleEventRow.SampleEvent_GUID)

                        Dim projectUnitGuidParameterName As String = "@ProjUnit"

                        For Each projectUnitGuid As Guid In projectUnitGuidsList
                            SetAdapterGuidParameter(sa_MM_MonStatusSampEvnt, projectUnitGuidParameterName, projectUnitGuid)
                            sa_MM_MonStatusSampEvnt.Fill(dSet.MM_MonitoringStatus_SampleEvent)
                        Next

                    Next

                    ' Every protocol in the in-memory protocol dataset is collected, whatever the
                    ' exported sample events use. Contains skips a GUID already in the list.
                    Dim pManageProtocol As ProtocolManagerDataAccess.PMDataSet.ProtocolDataTable = _
                       _ProtocolDataInstance.DataSet.Protocol
                    For Each protocolRow As ProtocolManagerDataAccess.PMDataSet.ProtocolRow In pManageProtocol
                        If protocolGuidList.Contains(protocolRow.Protocol_GUID) = False Then protocolGuidList.Add(protocolRow.Protocol_GUID)
                    Next
                    ' Each method linked to one of the collected protocols through
                    ' MM_Protocol_Method is gathered once. These methods drive the per-method
                    ' fills of attributes, lookups, organisations and references.
                    Dim pManageMethodGuidList As New List(Of Guid)
                    For Each mmProtocolMethod As ProtocolManagerDataAccess.PMDataSet.MM_Protocol_MethodRow In _
                        _ProtocolDataInstance.DataSet.MM_Protocol_Method
                        If protocolGuidList.Contains(mmProtocolMethod.MM_Protocol_GUID) Then
                            If pManageMethodGuidList.Contains(mmProtocolMethod.MM_Method_GUID) = False Then
                                pManageMethodGuidList.Add(mmProtocolMethod.MM_Method_GUID)
                            End If
                        End If
                    Next

                    ' All eighteen method-scoped adapters get the same @MethodGuid before their
                    ' fills. Each method therefore adds its own attributes, codes, lookup values
                    ' and references to the shared tables.
                    For Each methodGuid As Guid In pManageMethodGuidList

                        Dim pManageMethodGuidParameterName As String = "@MethodGuid"

                        SetAdapterGuidParameter(sa_SampAttByMeth, pManageMethodGuidParameterName, methodGuid)
                        SetAdapterGuidParameter(sa_MethodAttByMeth, pManageMethodGuidParameterName, methodGuid)
                        SetAdapterGuidParameter(sa_LUdataLevelByMeth, pManageMethodGuidParameterName, methodGuid)
                        SetAdapterGuidParameter(sa_LUunitByMeth, pManageMethodGuidParameterName, methodGuid)
                        SetAdapterGuidParameter(sa_LUdataTypeByMeth, pManageMethodGuidParameterName, methodGuid)
                        SetAdapterGuidParameter(sa_MethodAttCodeByMeth, pManageMethodGuidParameterName, methodGuid)
                        SetAdapterGuidParameter(sa_SampleAttCodeByMeth, pManageMethodGuidParameterName, methodGuid)
                        SetAdapterGuidParameter(sa_MethodByMeth, pManageMethodGuidParameterName, methodGuid)
                        SetAdapterGuidParameter(sa_MethodVersionByMeth, pManageMethodGuidParameterName, methodGuid)
                        SetAdapterGuidParameter(sa_MM_MethodRefByMeth, pManageMethodGuidParameterName, methodGuid)
                        SetAdapterGuidParameter(sa_MM_OrgMethByMeth, pManageMethodGuidParameterName, methodGuid)
                        SetAdapterGuidParameter(sa_OrgByMeth, pManageMethodGuidParameterName, methodGuid)
                        SetAdapterGuidParameter(sa_OrgGrpByMeth, pManageMethodGuidParameterName, methodGuid)
                        SetAdapterGuidParameter(sa_MM_ProtMethByMeth, pManageMethodGuidParameterName, methodGuid)
                        SetAdapterGuidParameter(sa_RefByMeth, pManageMethodGuidParameterName, methodGuid)
                        SetAdapterGuidParameter(sa_JouByMeth, pManageMethodGuidParameterName, methodGuid)
                        SetAdapterGuidParameter(sa_WebsiByMeth, pManageMethodGuidParameterName, methodGuid)
                        SetAdapterGuidParameter(sa_LU_shapeByMeth, pManageMethodGuidParameterName, methodGuid)

                        sa_SampAttByMeth.Fill(dSet.SampleAttribute)
                        sa_MethodAttByMeth.Fill(dSet.MethodAttribute)
                        sa_LUdataLevelByMeth.Fill(dSet.LU_DataLevel)
                        sa_LUunitByMeth.Fill(dSet.LU_Unit)
                        sa_LUdataTypeByMeth.Fill(dSet.LU_DataType)
                        sa_MethodAttCodeByMeth.Fill(dSet.MethodAttributeCode)
                        sa_SampleAttCodeByMeth.Fill(dSet.SampleAttributeCode)
                        sa_MethodByMeth.Fill(dSet.Method)
                        sa_MethodVersionByMeth.Fill(dSet.MethodVersion)
                        sa_MM_MethodRefByMeth.Fill(dSet.MM_Method_Reference)
                        sa_MM_OrgMethByMeth.Fill(dSet.MM_Organization_Method)
                        sa_OrgByMeth.Fill(dSet.Organization)
                        sa_OrgGrpByMeth.Fill(dSet.OrganizationGroup)
                        sa_MM_ProtMethByMeth.Fill(dSet.MM_Protocol_Method)
                        sa_RefByMeth.Fill(dSet.Reference_Book)
                        sa_JouByMeth.Fill(dSet.Reference_Journal)
                        sa_WebsiByMeth.Fill(dSet.Reference_WebSite)
                        sa_LU_shapeByMeth.Fill(dSet.LU_Shape)
                    Next


                    ' For each protocol, MM_SampleEvent_Protocol is filled once per remaining
                    ' sample event. The protocol's own project, program, contact and version rows
                    ' are filled after that.
                    For Each protocolGuid As Guid In protocolGuidList

                        Dim protocolGuidParameterName As String = "@ProtocolGuid"

                        SetAdapterGuidParameter(sa_MM_SampPro, protocolGuidParameterName, protocolGuid)

                        Dim sampleGuidParameterName As String = "@SampleEvent"
                        For Each sampleGuid As Guid In sampleEventGuidList
                            SetAdapterGuidParameter(sa_MM_SampPro, sampleGuidParameterName, sampleGuid)
                            sa_MM_SampPro.Fill(dSet.MM_SampleEvent_Protocol)
                        Next

                        SetAdapterGuidParameter(sa_ProtByProt, protocolGuidParameterName, protocolGuid)
                        SetAdapterGuidParameter(sa_MM_ProtProjByProt, protocolGuidParameterName, protocolGuid)
                        SetAdapterGuidParameter(sa_ProjByProt, protocolGuidParameterName, protocolGuid)
                        SetAdapterGuidParameter(sa_ProgByProt, protocolGuidParameterName, protocolGuid)
                        SetAdapterGuidParameter(sa_LUcontactByProt, protocolGuidParameterName, protocolGuid)
                        SetAdapterGuidParameter(sa_ProtVersionByProt, protocolGuidParameterName, protocolGuid)

                        sa_ProtByProt.Fill(dSet.Protocol)
                        sa_MM_ProtProjByProt.Fill(dSet.MM_Project_Protocol)
                        sa_ProjByProt.Fill(dSet.Project)
                        sa_ProgByProt.Fill(dSet.Program)
                        sa_LUcontactByProt.Fill(dSet.LU_Contact)
                        sa_ProtVersionByProt.Fill(dSet.ProtocolVersion)

                    Next

                    ' Both counters keep running across every method and sample data row. For
                    ' example, a first method with 3 sample data rows and a second with 2 give
                    ' SampleRow_ID values 1 to 5.
                    Dim sampleDataCount As Integer = 0
                    Dim attributeDataCount As Integer = 0

                    ' With no sample events left after exclusion, no sample or attribute rows are
                    ' built.
                    If sampleEventGuidList.Count > 0 Then
                        For Each method As ProtocolManagerDataAccess.PMDataSet.MethodRow _
                            In _ProtocolDataInstance.DataSet.Method.Rows

                            ' The loop runs over every method row in the protocol dataset, not
                            ' only those in pManageMethodGuidList. The adapter gets the copied
                            ' sample event rows so it can return that method's sample data for
                            ' those events.
                            Dim dtAdpt As DataTableTableAdapter _
                                = DataTableFactory.GetDataTableTableAdapter(_ProtocolDataInstance, method, sampleEventList, Me)

                            For Each sampleData As DataRow In _
                                dtAdpt.SampleAttributeDataTable.Rows
                                sampleDataCount += 1
                                ' The row's own GUID is read from the key column named by
                                ' SampleDataPrimaryKeyName.
                                Dim sampleDataGuid As Guid = CType(sampleData.Item(SampleDataPrimaryKeyName), Guid)
                                Dim sampleDataOriginalGuid As Guid
                                ' A null original GUID falls back to the row's own GUID, so
                                ' SampleRow_Original_GUID is always set.
                                If IsDBNull(sampleData.Item("SampleData_Original_GUID")) Then
                                    sampleDataOriginalGuid = sampleDataGuid
                                Else
                                    sampleDataOriginalGuid = CType(sampleData.Item("SampleData_Original_GUID"), Guid)
                                End If

                                Dim sampleRowRowRow As PELTALINExportImport.SampleRowRow _
                                    = dSet.SampleRow.NewSampleRowRow

                                sampleRowRowRow.SampleRow_DataRow_GUID = sampleDataGuid
                                sampleRowRowRow.SampleRow_Original_GUID = sampleDataOriginalGuid
                                ' The running count gives each exported sample row a sequential ID
                                ' that is unique across all methods.
                                sampleRowRowRow.SampleRow_ID = sampleDataCount
                                sampleRowRowRow.Item("SampleRow_CreatedBy") = sampleData.Item("SampleData_CreatedBy")
                                sampleRowRowRow.Item("SampleRow_CreatedDate") = sampleData.Item("SampleData_CreatedDate")
                                sampleRowRowRow.Item("SampleRow_ModifiedBy") = sampleData.Item("SampleData_ModifiedBy")
                                sampleRowRowRow.Item("SampleRow_ModifiedDate") = sampleData.Item("SampleData_ModifiedDate")
                                ' The sample row is added before the SampleData and AttributeData
                                ' rows that take it as a parent.
                                dSet.SampleRow.AddSampleRowRow(sampleRowRowRow)

                                For Each sampleAttributeRow As ProtocolManagerDataAccess.PMDataSet.SampleAttributeRow _
                                    In method.GetSampleAttributeRows

                                    ' Each sample attribute of the method names a column of the
                                    ' sample data row. Only non-null values become SampleData
                                    ' rows, and each value is stored as text through ToString.
                                    If sampleData.IsNull(sampleAttributeRow.SampleAtt_FieldName) = False Then

                                        ' The parent sample event is looked up in the export's own
                                        ' SampleEvent table by the GUID held in the sample data
                                        ' row.
                                        dSet.SampleData.AddSampleDataRow(sampleAttributeRow.SampleAtt_ID, _
                                           sampleRowRowRow, _
                                           dSet.SampleEvent.FindBySampleEvent_GUID(CType(sampleData.Item("SampleData_SampleEvent_GUID"), Guid)), _
                                           sampleData.Item(sampleAttributeRow.SampleAtt_FieldName).ToString)

                                    End If
                                Next

                                ' The adapter returns the attribute data rows that belong to this
                                ' sample data row. Each one becomes an AttributeRow plus one
                                ' AttributeData row per non-null method attribute column.
                                For Each attData As DataRow In dtAdpt.GetAttributeDataGivenSampleData(sampleData)

                                    attributeDataCount += 1

                                    Dim attributeDataGuid As Guid = CType(attData.Item("AttributeData_DataRow_GUID"), Guid)
                                    Dim attributeDataOriginalGuid As Guid
                                    ' As for sample rows, a null original GUID falls back to the
                                    ' attribute row's own GUID.
                                    If IsDBNull(attData.Item("AttributeData_Original_GUID")) Then
                                        attributeDataOriginalGuid = attributeDataGuid
                                    Else
                                        attributeDataOriginalGuid = CType(attData.Item("AttributeData_Original_GUID"), Guid)
                                    End If

                                    Dim attributeRowRowRow As PELTALINExportImport.AttributeRowRow _
                                        = dSet.AttributeRow.NewAttributeRowRow

                                    attributeRowRowRow.AttributeRow_DataRow_GUID = attributeDataGuid
                                    attributeRowRowRow.AttributeRow_Original_GUID = attributeDataOriginalGuid
                                    ' attributeDataCount runs across all sample rows and methods,
                                    ' so AttributeRow_ID is unique across the export in the same
                                    ' way as SampleRow_ID.
                                    attributeRowRowRow.AttributeRow_ID = attributeDataCount
                                    attributeRowRowRow.Item("AttributeRow_CreatedBy") = attData.Item("AttributeData_CreatedBy")
                                    attributeRowRowRow.Item("AttributeRow_CreatedDate") = attData.Item("AttributeData_CreatedDate")
                                    attributeRowRowRow.Item("AttributeRow_ModifiedBy") = attData.Item("AttributeData_ModifiedBy")
                                    attributeRowRowRow.Item("AttributeRow_ModifiedDate") = attData.Item("AttributeData_ModifiedDate")
                                    dSet.AttributeRow.AddAttributeRowRow(attributeRowRowRow)

                                    For Each methodAttributeRow As ProtocolManagerDataAccess.PMDataSet.MethodAttributeRow _
                                        In method.GetMethodAttributeRows

                                        ' Method attributes whose column is null in this attribute
                                        ' data row are skipped.
                                        If attData.IsNull(methodAttributeRow.MethodAtt_FieldName) = False Then

                                            ' Each value references both its attribute row and the
                                            ' sample row it belongs to, so an import can link
                                            ' attribute data back to its sample data.
                                            dSet.AttributeData.AddAttributeDataRow( _
                                               methodAttributeRow.MethodAtt_ID, _
                                               attributeRowRowRow, _
                                               sampleRowRowRow, _
                                               attData.Item(methodAttributeRow.MethodAtt_FieldName).ToString)

                                        End If
                                    Next
                                Next
                            Next
                        Next
                    End If

                    ' These adapters take no parameters, so each Fill copies its complete table
                    ' into the export.
                    sa_DataGridViewSettings.Fill(dSet.DataGridViewSettings)
                    sa_fueConstCWD.Fill(dSet.FuelConstants_CWD)
                    sa_fueConstDL.Fill(dSet.FuelConstants_DL)
                    sa_fueConstExDL.Fill(dSet.FuelConstants_ExpDL)
                    sa_fueConstFWD.Fill(dSet.FuelConstants_FWD)
                    sa_fueConstVeg.Fill(dSet.FuelConstants_Veg)
                    sa_LU_lifeCycle.Fill(dSet.LU_LifeCycle)
                    sa_LU_macroPlotType.Fill(dSet.LU_MacroPlot_Type)
                    sa_MSLastModified.Fill(dSet.MasterSpecies_LastModified)
                    sa_Settings.Fill(dSet.Settings)

                    ' The explicit Close comes before the Using block's own dispose of the
                    ' connection.
                    projectConnection.Close()

                End Using
            Catch ex As Exception
                ' Exceptions are logged and then rethrown, so a dataset filled only up to the
                ' point of failure is never returned as a normal result.
                Import_Helpers.PrintAllErrs(dSet)
                ExceptionHandling.LogExceptionInFunction(ex, False)
                ' Throw without an argument rethrows the caught exception with its original stack
                ' trace.
                Throw
            End Try

            ' dSet is returned only when every stage above completed without an exception.
            Return dSet

        End Function

#End Region

    End Class

End Namespace
