Public Class SqlCEQuery
    ' SQL SELECT strings must be named Sel_Select 
    '    the basis for finding the DataAdapter name.
    ' SQL UPDATE strings must be named Upd_Select 
    '    the basis for finding the DataAdapter name.
    ' SQL INSERT strings must be named Ins_Select
    '    the basis for finding the DataAdapter name.

    ' these SQL_SELECT need the RegistrationUnit_GUID to complete the string.

    Public Shared Sel_RegUnitLocalSpecies As String = "SELECT [LocalSpecies_GUID],[LocalSpecies_RegistrationUnitGUID],[LocalSpecies_MasterSpeciesGUID],[LocalSpecies_AuxSpeciesGUID],[LocalSpecies_Symbol],[LocalSpecies_Description],[LocalSpecies_PreferedLifeForm_GUID],[LocalSpecies_CommonName],[LocalSpecies_LifeCycle],[LocalSpecies_UserAdded],[LocalSpecies_Nativity],[LocalSpecies_Invasive],[LocalSpecies_Cultural],[LocalSpecies_Concern],[LocalSpecies_Retired],[LocalSpecies_Comment],[LocalSpecies_UV1],[LocalSpecies_UV2],[LocalSpecies_UV3],MasterSpecies.MasterSpecies_SymbolKey AS LSparent_SymbolKey,MasterSpecies.MasterSpecies_Synonym_SymbolKey AS LSparent_Synonym_SymbolKey,COALESCE(MasterSpecies.MasterSpecies_Symbol,AuxSpecies.AuxSpecies_Symbol) AS LSparent_Symbol,COALESCE(MasterSpecies.MasterSpecies_DefaultLifeFormGUID,AuxSpecies.AuxSpecies_DefaultLifeFormGUID) AS LSparent_DefaultLifeFormGUID,COALESCE(MasterSpecies.MasterSpecies_ScientificName,AuxSpecies.AuxSpecies_ScientificName) AS LSparent_ScientificName,MasterSpecies.MasterSpecies_CommonName AS LSparent_CommonName,COALESCE(MasterSpecies.MasterSpecies_ITIS_TSN,AuxSpecies.AuxSpecies_ITIS_TSN) AS LSParent_ITIS_TSN,COALESCE(MasterSpecies.MasterSpecies_Genus, AuxSpecies.AuxSpecies_Genus) AS LSparent_Genus,COALESCE(MasterSpecies.MasterSpecies_NotBiological, AuxSpecies.AuxSpecies_NotBiological) AS LSparent_NotBiological,COALESCE(MasterSpecies.MasterSpecies_Family,AuxSpecies.AuxSpecies_Family) AS LSparent_Family,MasterSpecies.MasterSpecies_LifeForm1GUID AS LSparent_LifeForm1GUID,MasterSpecies.MasterSpecies_LifeForm2GUID AS LSparent_LifeForm2GUID,MasterSpecies.MasterSpecies_LifeForm3GUID AS LSparent_LifeForm3GUID,MasterSpecies.MasterSpecies_Nativity AS LSparent_Nativity,MasterSpecies.MasterSpecies_Lifecycle AS LSparent_Lifecycle,MasterSpecies.MasterSpecies_PreferredName AS LSparent_PreferredName,AuxSpecies.AuxSpecies_IsUnlisted AS LSparent_IsUnlisted,AuxSpecies.AuxSpecies_IsUnknown AS LSparent_IsUnknown FROM LocalSpecies LEFT OUTER JOIN MasterSpecies ON LocalSpecies.LocalSpecies_MasterSpeciesGUID = MasterSpecies.MasterSpecies_GUID LEFT OUTER JOIN AuxSpecies ON LocalSpecies.LocalSpecies_AuxSpeciesGUID = AuxSpecies.AuxSpecies_GUID WHERE [LocalSpecies_RegistrationUnitGUID] = @RegUnit ORDER BY LocalSpecies_Symbol"
    ''' <summary>
    ''' Pick lists are chosen by their own SpeciesPickList_RegistrationUnitGUID and sorted by name.
    ''' Sel_SpeciesPickListByRegId further down reaches pick lists only through
    ''' MM_LocalSpecies_SpeciesPickList rows whose local species belong to the unit, so the two
    ''' results can differ. A list of this unit with no members appears only here. A list owned by
    ''' another unit that holds one of this unit's local species appears only there.
    ''' </summary>
    Public Shared Sel_RegUnitSpeciesPickList As String = "SELECT [SpeciesPickList_GUID],[SpeciesPickList_RegistrationUnitGUID],[SpeciesPickList_Name],[SpeciesPickList_Describe],[SpeciesPickList_UV1],[SpeciesPickList_UV2],[SpeciesPickList_UV3] FROM SpeciesPickList WHERE [SpeciesPickList_RegistrationUnitGUID] = @RegUnit ORDER BY SpeciesPickList_Name"
    ''' <summary>
    ''' Aux species are picked by their own registration-unit column here. Sel_AuxSpeciesByRegUnit,
    ''' further down, instead picks those referenced by the unit's local species, so the two can
    ''' return different sets.
    ''' </summary>
    Public Shared Sel_RegUnitAuxSpecies As String = "SELECT [AuxSpecies_GUID],[AuxSpecies_RegistrationUnitGUID],[AuxSpecies_DefaultLifeFormGUID],[AuxSpecies_Symbol],[AuxSpecies_ScientificName],[AuxSpecies_ITIS_TSN],[AuxSpecies_Family],[AuxSpecies_Genus],[AuxSpecies_IsUnknown],[AuxSpecies_IsUnlisted],[AuxSpecies_NotBiological] FROM AuxSpecies WHERE [AuxSpecies_RegistrationUnitGUID] = @RegUnit"
    ''' <summary>
    ''' Filters on the registration unit's own GUID. The ORDER BY has an effect only if more than
    ''' one row carries that GUID.
    ''' </summary>
    Public Shared Sel_RegUnitRegistrationUnit As String = "SELECT [RegistrationUnit_GUID] ,[RegistrationUnit_Name] ,[RegistrationUnit_Comment] ,[RegistrationUnit_UV1] ,[RegistrationUnit_UV2] ,[RegistrationUnit_UV3] FROM [RegistrationUnit] WHERE [RegistrationUnit_GUID] = @RegUnit ORDER BY RegistrationUnit_Name"
    ''' <summary>
    ''' Candidate plots are chosen by their own registration-unit column, not through
    ''' CandidatePlot_ProjectUnit_GUID. A candidate whose project unit is NULL, or belongs to
    ''' another registration unit, still comes back when its own unit matches.
    ''' CandidatePlot_Original_GUID is the last column here, but the second one in
    ''' Sel_CandidatePlotByRegId and Sel_CandidatePlotByProjUnit.
    ''' </summary>
    Public Shared Sel_RegUnitCandidatePlot As String = "SELECT [CandidatePlot_GUID], [CandidatePlot_RegistrationUnitGUID], [CandidatePlot_ProjectUnit_GUID], [CandidatePlot_Name], [CandidatePlot_UTM_X], [CandidatePlot_UTM_Y], [CandidatePlot_UTMzone], [CandidatePlot_CreateDate], [CandidatePlot_DNBRpoint], [CandidatePlot_DNBRmean], [CandidatePlot_DBNRmin], [CandidatePlot_DNBRmax], [CandidatePlot_Accept], [CandidatePlot_Reject], [CandidatePlot_RejectWhy], [CandidatePlot_Comment], [CandidatePlot_UV1], [CandidatePlot_UV2], [CandidatePlot_UV3], CandidatePlot_Original_GUID FROM CandidatePlot WHERE [CandidatePlot_RegistrationUnitGUID] = @RegUnit ORDER BY CandidatePlot_Name"
    ''' <summary>
    ''' Project units come back in name order. Queries that reach monitoring statuses and metadata
    ''' through ProjectUnit depend on these same ProjectUnit_RegistrationUnitGUID values.
    ''' </summary>
    Public Shared Sel_RegUnitProjectUnit As String = "SELECT [ProjectUnit_GUID], [ProjectUnit_RegistrationUnitGUID], [ProjectUnit_Name], [ProjectUnit_Agency], [ProjectUnit_Area], [ProjectUnit_AreaUnits], [ProjectUnit_DateIn], [ProjectUnit_DateOut], [ProjectUnit_Grid], [ProjectUnit_Objective], [ProjectUnit_Description], [ProjectUnit_CreateCode], [ProjectUnit_Comment], [ProjectUnit_UV1], [ProjectUnit_UV2], [ProjectUnit_UV3], ProjectUnit_Original_GUID FROM [ProjectUnit] WHERE [ProjectUnit_RegistrationUnitGUID] = @RegUnit ORDER BY ProjectUnit_Name"
    ''' <summary>
    ''' The column order here differs from Sel_MacroPlot and Sel_MacroPlotByMacroPlot. Code that
    ''' reads these results should go by column name, not by position.
    ''' </summary>
    Public Shared Sel_RegUnitMacroPlot As String = "SELECT [MacroPlot_GUID], [MacroPlot_RegistrationUnit_GUID], [MacroPlot_Name], [MacroPlot_Purpose], [MacroPlot_LocatedBy], [MacroPlot_Type], [MacroPlot_DD_Lat], [MacroPlot_DD_Long], [MacroPlot_UTM_X], [MacroPlot_UTM_Y], [MacroPlot_UTMzone], [MacroPlot_PDOP], [MacroPlot_Precision], [MacroPlot_DateIn], [MacroPlot_DateOut], [MacroPlot_FutureVisit], [MacroPlot_Elevation], [MacroPlot_ElevationUnits], [MacroPlot_Azimuth], [MacroPlot_Aspect], [MacroPlot_SlopeHill], [MacroPlot_SlopeTransect], [MacroPlot_StartPoint], [MacroPlot_Directions], [MacroPlot_MetaData], [MacroPlot_Datum], [MacroPlot_Comment], [MacroPlot_UV1], [MacroPlot_UV2], [MacroPlot_UV3], [MacroPlot_UV4], [MacroPlot_UV5], [MacroPlot_UV6], [MacroPlot_UV7], [MacroPlot_UV8], MacroPlot_Original_GUID FROM MacroPlot WHERE [MacroPlot_RegistrationUnit_GUID] = @RegUnit ORDER BY MacroPlot_Name"
    ''' <summary>
    ''' Monitoring statuses reach the registration unit only through their project unit. A status
    ''' whose project unit row is missing is not returned. Ordering is by MonitoringStatus_Order
    ''' across all project units together, not grouped per unit.
    ''' </summary>
    Public Shared Sel_RegUnitMonitoringStatus As String = "SELECT [MonitoringStatus_GUID], [MonitoringStatus_ProjectUnit_GUID], [MonitoringStatus_Prefix], [MonitoringStatus_Base], [MonitoringStatus_Suffix], [MonitoringStatus_Order], [MonitoringStatus_Comment], [MonitoringStatus_UV1], [MonitoringStatus_UV2], [MonitoringStatus_UV3], [MonitoringStatus_Name], MonitoringStatus_Original_GUID FROM MonitoringStatus JOIN ProjectUnit ON ProjectUnit_GUID = MonitoringStatus_ProjectUnit_GUID WHERE [ProjectUnit_RegistrationUnitGUID] = @RegUnit ORDER BY MonitoringStatus_Order"
    ''' <summary>
    ''' Sample events carry no registration-unit column, so the inner join to MacroPlot through
    ''' SampleEvent_Plot_GUID supplies the filter, and an event whose plot row does not exist is
    ''' left out. Rows are sorted by SampleEvent_Date across all plots of the unit, so events of
    ''' different plots interleave. For example, an event on plot B dated before one on plot A comes
    ''' first.
    ''' </summary>
    Public Shared Sel_RegUnitSampleEvent As String = "SELECT [SampleEvent_GUID], [SampleEvent_Plot_GUID], [SampleEvent_Date], [SampleEvent_DefaultMonitoringStatus], [SampleEvent_Who], [SampleEvent_Comment], [SampleEvent_UV1], [SampleEvent_UV2], [SampleEvent_UV3], SampleEvent_TreatmentUnit, SampleEvent_Original_GUID FROM SampleEvent JOIN MacroPlot ON MacroPlot_GUID = SampleEvent_Plot_GUID WHERE [MacroPlot_RegistrationUnit_GUID] = @RegUnit ORDER BY SampleEvent_Date"
    ''' <summary>
    ''' Metadata reaches the registration unit only through its project unit, so the inner join
    ''' drops metadata rows whose MetaData_ProjectUnit_GUID has no ProjectUnit row. The two-key sort
    ''' gives date order and breaks ties on the same date by MetaData_Name. MetaData_Original_GUID
    ''' is last here but second in Sel_MetaDataByProjUnit.
    ''' </summary>
    Public Shared Sel_RegUnitMetaData As String = "SELECT [MetaData_GUID], [MetaData_ProjectUnit_GUID], [MetaData_Code], [MetaData_Name], [MetaData_BurnPrescribe], [MetaData_ManageObj], [MetaData_MonitoringObj], [MetaData_ObjVar], [MetaData_PysDesc], [MetaData_BioDesc], [MetaData_RejectCriteria], [MetaData_FieldInst], [MetaData_Date], [MetaData_Comment], [MetaData_HyperlinkDocs], [MetaData_lock], MetaData_Original_GUID FROM MetaData JOIN ProjectUnit ON ProjectUnit_GUID = MetaData_ProjectUnit_GUID WHERE [ProjectUnit_RegistrationUnitGUID] = @RegUnit ORDER BY MetaData_Date, MetaData_Name"
    Public Shared Sel_RegUnitMM_ProjectUnit_MacroPlot As String = "SELECT [MM_ProjectUnit_GUID], [MM_MacroPlot_GUID] FROM MacroPlot JOIN [RegistrationUnit] ON [RegistrationUnit_GUID] = [MacroPlot_RegistrationUnit_GUID] JOIN ProjectUnit ON ProjectUnit_RegistrationUnitGUID = [RegistrationUnit_GUID] JOIN MM_ProjectUnit_MacroPlot ON MM_ProjectUnit_GUID = ProjectUnit_GUID AND MM_MacroPlot_GUID = MacroPlot_GUID WHERE [RegistrationUnit_GUID] = @RegUnit"
    Public Shared Sel_RegUnitMM_MonitoringStatus_SampleEvent As String = "SELECT [MM_MonitoringStatus_GUID], [MM_SampleEvent_GUID] FROM MM_MonitoringStatus_SampleEvent JOIN SampleEvent ON MM_SampleEvent_GUID = SampleEvent_GUID JOIN MonitoringStatus ON MM_MonitoringStatus_GUID = MonitoringStatus_GUID JOIN MacroPlot ON MacroPlot_GUID = SampleEvent_Plot_GUID JOIN ProjectUnit ON ProjectUnit_GUID = MonitoringStatus_ProjectUnit_GUID JOIN [RegistrationUnit] ON [RegistrationUnit_GUID] = [MacroPlot_RegistrationUnit_GUID] AND [RegistrationUnit_GUID] = [ProjectUnit_RegistrationUnitGUID] WHERE [RegistrationUnit_GUID] = @RegUnit"
    Public Shared Sel_RegUnitMM_SampleEvent_Protocol As String = "SELECT [MM_SampleEvent_GUID], [MM_Protocol_GUID] FROM MM_SampleEvent_Protocol JOIN SampleEvent ON SampleEvent_GUID = MM_SampleEvent_GUID JOIN MacroPlot ON MacroPlot_GUID = SampleEvent_Plot_GUID JOIN [RegistrationUnit] ON [RegistrationUnit_GUID] = [MacroPlot_RegistrationUnit_GUID] WHERE [RegistrationUnit_GUID] = @RegUnit"
    ''' <summary>
    ''' The WHERE on RegistrationUnit_GUID discards the rows the LEFT OUTER JOIN keeps without a
    ''' match, so this acts as an inner join. Membership is chosen by the pick list's registration
    ''' unit, not by the local species' unit.
    ''' </summary>
    Public Shared Sel_RegUnitMM_LocalSpecies_SpeciesPickList As String = "SELECT [MM_SpeciesPickList_GUID],[MM_LocalSpecies_GUID] FROM MM_LocalSpecies_SpeciesPickList JOIN [SpeciesPickList] ON MM_SpeciesPickList_GUID = SpeciesPickList_GUID LEFT OUTER JOIN RegistrationUnit ON [RegistrationUnit_GUID] = [SpeciesPickList_RegistrationUnitGUID] WHERE [RegistrationUnit_GUID] = @RegUnit"

    ' Simple queries

    ' Reference Library

    ' Schema_Version
    Public Shared Sel_SchemaVersion As String = "SELECT Schema_GUID, Schema_Name, Schema_Version FROM Schema_Version"
    ''' <summary>
    ''' Schema_Version rows are only read and inserted. A version is recorded by adding a row, and
    ''' the select above returns every row with no ORDER BY.
    ''' </summary>
    Public Shared Upd_SchemaVersion As String = ""
    ''' <summary>
    ''' The three values pair with the three columns by position.
    ''' </summary>
    Public Shared Ins_SchemaVersion As String = "INSERT INTO Schema_Version ([Schema_GUID], [Schema_Name], [Schema_Version]) VALUES (@Schema_GUID, @Schema_Name, @Schema_Version)"
    Public Shared Del_SchemaVersion As String = ""

    ' Lookups

    ' LU_LifeCycle
    Public Shared Sel_LU_LifeCycle As String = "SELECT LU_LifeCycle_GUID, LU_LifeCycle_Name, LU_LifeCycle_Descritpion FROM LU_LifeCycle ORDER BY LU_LifeCycle_Name"
    Public Shared Upd_LU_LifeCycle As String = ""
    Public Shared Ins_LU_LifeCycle As String = ""
    Public Shared Del_LU_LifeCycle As String = ""

    ' LU_LifeForm
    Public Shared Sel_LU_LifeForm As String = "SELECT LU_LifeForm_GUID, LU_LifeForm_Name, LU_LifeForm_Description FROM LU_LifeForm ORDER BY LU_LifeForm_Name"
    ''' <summary>
    ''' Sel_LU_LifeForm above returns every life form sorted by name. The two life-form lookups
    ''' later in this class return the same three columns in the same order, unsorted.
    ''' </summary>
    Public Shared Upd_LU_LifeForm As String = ""
    Public Shared Ins_LU_LifeForm As String = ""
    Public Shared Del_LU_LifeForm As String = ""

    ' LocalSpecies
    Public Shared Sel_LocalSpecies As String = "SELECT LocalSpecies_GUID, LocalSpecies_RegistrationUnitGUID, LocalSpecies_MasterSpeciesGUID, LocalSpecies_AuxSpeciesGUID, LocalSpecies_Symbol, LocalSpecies_Description, LocalSpecies_PreferedLifeForm_GUID, LocalSpecies_CommonName, LocalSpecies_LifeCycle, LocalSpecies_UserAdded, LocalSpecies_Nativity, LocalSpecies_Invasive, LocalSpecies_Cultural, LocalSpecies_Concern, LocalSpecies_Retired, LocalSpecies_Comment, LocalSpecies_UV1, LocalSpecies_UV2, LocalSpecies_UV3 FROM LocalSpecies ORDER BY LocalSpecies_Symbol"
    Public Shared Upd_LocalSpecies As String = "UPDATE [LocalSpecies] SET [LocalSpecies_GUID] = @LocalSpecies_GUID, [LocalSpecies_RegistrationUnitGUID] = @LocalSpecies_RegistrationUnitGUID, [LocalSpecies_MasterSpeciesGUID] = @LocalSpecies_MasterSpeciesGUID, [LocalSpecies_AuxSpeciesGUID] = @LocalSpecies_AuxSpeciesGUID, [LocalSpecies_Symbol] = @LocalSpecies_Symbol, [LocalSpecies_Description] = @LocalSpecies_Description, [LocalSpecies_PreferedLifeForm_GUID] = @LocalSpecies_PreferedLifeForm_GUID, [LocalSpecies_CommonName] = @LocalSpecies_CommonName, [LocalSpecies_LifeCycle] = @LocalSpecies_LifeCycle, [LocalSpecies_UserAdded] = @LocalSpecies_UserAdded, [LocalSpecies_Nativity] = @LocalSpecies_Nativity, [LocalSpecies_Invasive] = @LocalSpecies_Invasive, [LocalSpecies_Cultural] = @LocalSpecies_Cultural, [LocalSpecies_Concern] = @LocalSpecies_Concern, [LocalSpecies_Retired] = @LocalSpecies_Retired, [LocalSpecies_Comment] = @LocalSpecies_Comment, [LocalSpecies_UV1] = @LocalSpecies_UV1, [LocalSpecies_UV2] = @LocalSpecies_UV2, [LocalSpecies_UV3] = @LocalSpecies_UV3 WHERE (([LocalSpecies_GUID] = @Original_LocalSpecies_GUID) AND ([LocalSpecies_RegistrationUnitGUID] = @Original_LocalSpecies_RegistrationUnitGUID) AND ((@IsNull_LocalSpecies_MasterSpeciesGUID = 1 AND [LocalSpecies_MasterSpeciesGUID] IS NULL) OR ([LocalSpecies_MasterSpeciesGUID] = @Original_LocalSpecies_MasterSpeciesGUID)) AND ((@IsNull_LocalSpecies_AuxSpeciesGUID = 1 AND [LocalSpecies_AuxSpeciesGUID] IS NULL) OR ([LocalSpecies_AuxSpeciesGUID] = @Original_LocalSpecies_AuxSpeciesGUID)) AND ((@IsNull_LocalSpecies_Symbol = 1 AND [LocalSpecies_Symbol] IS NULL) OR ([LocalSpecies_Symbol] = @Original_LocalSpecies_Symbol)) AND ((@IsNull_LocalSpecies_Description = 1 AND [LocalSpecies_Description] IS NULL) OR ([LocalSpecies_Description] = @Original_LocalSpecies_Description)) AND ((@IsNull_LocalSpecies_PreferedLifeForm_GUID = 1 AND [LocalSpecies_PreferedLifeForm_GUID] IS NULL) OR ([LocalSpecies_PreferedLifeForm_GUID] = @Original_LocalSpecies_PreferedLifeForm_GUID)) AND ((@IsNull_LocalSpecies_CommonName = 1 AND [LocalSpecies_CommonName] IS NULL) OR ([LocalSpecies_CommonName] = @Original_LocalSpecies_CommonName)) AND ((@IsNull_LocalSpecies_LifeCycle = 1 AND [LocalSpecies_LifeCycle] IS NULL) OR ([LocalSpecies_LifeCycle] = @Original_LocalSpecies_LifeCycle)) AND ([LocalSpecies_UserAdded] = @Original_LocalSpecies_UserAdded) AND ([LocalSpecies_Nativity] = @Original_LocalSpecies_Nativity) AND ([LocalSpecies_Invasive] = @Original_LocalSpecies_Invasive) AND ([LocalSpecies_Cultural] = @Original_LocalSpecies_Cultural) AND ([LocalSpecies_Concern] = @Original_LocalSpecies_Concern) AND ([LocalSpecies_Retired] = @Original_LocalSpecies_Retired) AND ((@IsNull_LocalSpecies_Comment = 1 AND [LocalSpecies_Comment] IS NULL) OR ([LocalSpecies_Comment] = @Original_LocalSpecies_Comment)) AND ((@IsNull_LocalSpecies_UV1 = 1 AND [LocalSpecies_UV1] IS NULL) OR ([LocalSpecies_UV1] = @Original_LocalSpecies_UV1)) AND ((@IsNull_LocalSpecies_UV2 = 1 AND [LocalSpecies_UV2] IS NULL) OR ([LocalSpecies_UV2] = @Original_LocalSpecies_UV2)) AND ((@IsNull_LocalSpecies_UV3 = 1 AND [LocalSpecies_UV3] IS NULL) OR ([LocalSpecies_UV3] = @Original_LocalSpecies_UV3))); SELECT LocalSpecies_GUID, LocalSpecies_RegistrationUnitGUID, LocalSpecies_MasterSpeciesGUID, LocalSpecies_AuxSpeciesGUID, LocalSpecies_Symbol, LocalSpecies_Description, LocalSpecies_PreferedLifeForm_GUID, LocalSpecies_CommonName, LocalSpecies_LifeCycle, LocalSpecies_UserAdded, LocalSpecies_Nativity, LocalSpecies_Invasive, LocalSpecies_Cultural, LocalSpecies_Concern, LocalSpecies_Retired, LocalSpecies_Comment, LocalSpecies_UV1, LocalSpecies_UV2, LocalSpecies_UV3 FROM LocalSpecies WHERE (LocalSpecies_GUID = @LocalSpecies_GUID) ORDER BY LocalSpecies_Symbol"
    ''' <summary>
    ''' The column list and the VALUES list pair up by position, 19 entries each. Adding or moving a
    ''' column means editing both lists in the same place. The caller supplies LocalSpecies_GUID,
    ''' and the trailing SELECT reads the new row back by that same value.
    ''' </summary>
    Public Shared Ins_LocalSpecies As String = "INSERT INTO [LocalSpecies] ([LocalSpecies_GUID], [LocalSpecies_RegistrationUnitGUID], [LocalSpecies_MasterSpeciesGUID], [LocalSpecies_AuxSpeciesGUID], [LocalSpecies_Symbol], [LocalSpecies_Description], [LocalSpecies_PreferedLifeForm_GUID], [LocalSpecies_CommonName], [LocalSpecies_LifeCycle], [LocalSpecies_UserAdded], [LocalSpecies_Nativity], [LocalSpecies_Invasive], [LocalSpecies_Cultural], [LocalSpecies_Concern], [LocalSpecies_Retired], [LocalSpecies_Comment], [LocalSpecies_UV1], [LocalSpecies_UV2], [LocalSpecies_UV3]) VALUES (@LocalSpecies_GUID, @LocalSpecies_RegistrationUnitGUID, @LocalSpecies_MasterSpeciesGUID, @LocalSpecies_AuxSpeciesGUID, @LocalSpecies_Symbol, @LocalSpecies_Description, @LocalSpecies_PreferedLifeForm_GUID, @LocalSpecies_CommonName, @LocalSpecies_LifeCycle, @LocalSpecies_UserAdded, @LocalSpecies_Nativity, @LocalSpecies_Invasive, @LocalSpecies_Cultural, @LocalSpecies_Concern, @LocalSpecies_Retired, @LocalSpecies_Comment, @LocalSpecies_UV1, @LocalSpecies_UV2, @LocalSpecies_UV3); SELECT LocalSpecies_GUID, LocalSpecies_RegistrationUnitGUID, LocalSpecies_MasterSpeciesGUID, LocalSpecies_AuxSpeciesGUID, LocalSpecies_Symbol, LocalSpecies_Description, LocalSpecies_PreferedLifeForm_GUID, LocalSpecies_CommonName, LocalSpecies_LifeCycle, LocalSpecies_UserAdded, LocalSpecies_Nativity, LocalSpecies_Invasive, LocalSpecies_Cultural, LocalSpecies_Concern, LocalSpecies_Retired, LocalSpecies_Comment, LocalSpecies_UV1, LocalSpecies_UV2, LocalSpecies_UV3 FROM LocalSpecies WHERE (LocalSpecies_GUID = @LocalSpecies_GUID) ORDER BY LocalSpecies_Symbol"
    Public Shared Del_LocalSpecies As String = "DELETE FROM [LocalSpecies] WHERE (([LocalSpecies_GUID] = @Original_LocalSpecies_GUID) AND ([LocalSpecies_RegistrationUnitGUID] = @Original_LocalSpecies_RegistrationUnitGUID) AND ((@IsNull_LocalSpecies_MasterSpeciesGUID = 1 AND [LocalSpecies_MasterSpeciesGUID] IS NULL) OR ([LocalSpecies_MasterSpeciesGUID] = @Original_LocalSpecies_MasterSpeciesGUID)) AND ((@IsNull_LocalSpecies_AuxSpeciesGUID = 1 AND [LocalSpecies_AuxSpeciesGUID] IS NULL) OR ([LocalSpecies_AuxSpeciesGUID] = @Original_LocalSpecies_AuxSpeciesGUID)) AND ((@IsNull_LocalSpecies_Symbol = 1 AND [LocalSpecies_Symbol] IS NULL) OR ([LocalSpecies_Symbol] = @Original_LocalSpecies_Symbol)) AND ((@IsNull_LocalSpecies_Description = 1 AND [LocalSpecies_Description] IS NULL) OR ([LocalSpecies_Description] = @Original_LocalSpecies_Description)) AND ((@IsNull_LocalSpecies_PreferedLifeForm_GUID = 1 AND [LocalSpecies_PreferedLifeForm_GUID] IS NULL) OR ([LocalSpecies_PreferedLifeForm_GUID] = @Original_LocalSpecies_PreferedLifeForm_GUID)) AND ((@IsNull_LocalSpecies_CommonName = 1 AND [LocalSpecies_CommonName] IS NULL) OR ([LocalSpecies_CommonName] = @Original_LocalSpecies_CommonName)) AND ((@IsNull_LocalSpecies_LifeCycle = 1 AND [LocalSpecies_LifeCycle] IS NULL) OR ([LocalSpecies_LifeCycle] = @Original_LocalSpecies_LifeCycle)) AND ([LocalSpecies_UserAdded] = @Original_LocalSpecies_UserAdded) AND ([LocalSpecies_Nativity] = @Original_LocalSpecies_Nativity) AND ([LocalSpecies_Invasive] = @Original_LocalSpecies_Invasive) AND ([LocalSpecies_Cultural] = @Original_LocalSpecies_Cultural) AND ([LocalSpecies_Concern] = @Original_LocalSpecies_Concern) AND ([LocalSpecies_Retired] = @Original_LocalSpecies_Retired) AND ((@IsNull_LocalSpecies_Comment = 1 AND [LocalSpecies_Comment] IS NULL) OR ([LocalSpecies_Comment] = @Original_LocalSpecies_Comment)) AND ((@IsNull_LocalSpecies_UV1 = 1 AND [LocalSpecies_UV1] IS NULL) OR ([LocalSpecies_UV1] = @Original_LocalSpecies_UV1)) AND ((@IsNull_LocalSpecies_UV2 = 1 AND [LocalSpecies_UV2] IS NULL) OR ([LocalSpecies_UV2] = @Original_LocalSpecies_UV2)) AND ((@IsNull_LocalSpecies_UV3 = 1 AND [LocalSpecies_UV3] IS NULL) OR ([LocalSpecies_UV3] = @Original_LocalSpecies_UV3)))"

    ' SpeciesPickList
    Public Shared Sel_SpeciesPickList As String = "SELECT SpeciesPickList_GUID, SpeciesPickList_Name, SpeciesPickList_Describe, SpeciesPickList_UV1, SpeciesPickList_UV2, SpeciesPickList_UV3, SpeciesPickList_RegistrationUnitGUID FROM SpeciesPickList"
    ''' <summary>
    ''' Sel_SpeciesPickList above returns the lists of every unit, unsorted. Its registration-unit
    ''' GUID is the last column, while the registration-unit selects put it second.
    ''' </summary>
    Public Shared Upd_SpeciesPickList As String = ""
    Public Shared Ins_SpeciesPickList As String = ""
    Public Shared Del_SpeciesPickList As String = ""

    ' MasterSpecies
    Public Shared Sel_MasterSpecies As String = "SELECT    MasterSpecies_GUID, MasterSpecies_PLANTS_GUID, MasterSpecies_SymbolKey, MasterSpecies_Synonym_SymbolKey, MasterSpecies_Symbol, MasterSpecies_DefaultLifeFormGUID, MasterSpecies_ScientificName, MasterSpecies_CommonName, MasterSpecies_ITIS_TSN, MasterSpecies_Genus, MasterSpecies_Family, MasterSpecies_LifeForm1GUID, MasterSpecies_LifeForm2GUID, MasterSpecies_LifeForm3GUID, MasterSpecies_NotBiological, MasterSpecies_Nativity, MasterSpecies_Lifecycle, MasterSpecies_PreferredName FROM MasterSpecies "

    ''' <summary>
    ''' Sel_MasterSpecies above has neither WHERE nor ORDER BY, so it returns the whole table in no
    ''' guaranteed order. The extra spaces in its text do not change the result. Its columns are in
    ''' the same order as in Sel_MasterSpeciesByGuid further down, with MasterSpecies_PreferredName
    ''' last in both.
    ''' </summary>
    Public Shared Upd_MasterSpecies As String = ""
    Public Shared Ins_MasterSpecies As String = ""
    Public Shared Del_MasterSpecies As String = ""

    ' AuxSpecies
    Public Shared Sel_AuxSpecies As String = "SELECT AuxSpecies_GUID, AuxSpecies_RegistrationUnitGUID, AuxSpecies_DefaultLifeFormGUID, AuxSpecies_Symbol, AuxSpecies_ScientificName, AuxSpecies_ITIS_TSN, AuxSpecies_Family, AuxSpecies_Genus, AuxSpecies_IsUnknown, AuxSpecies_IsUnlisted, AuxSpecies_NotBiological FROM AuxSpecies"

    ''' <summary>
    ''' Sel_AuxSpecies above returns the aux species of every registration unit, unsorted.
    ''' Sel_RegUnitAuxSpecies and Sel_AuxSpeciesByRegUnit return the same eleven columns in the same
    ''' order but narrow the rows to one unit.
    ''' </summary>
    Public Shared Upd_AuxSpecies As String = ""
    Public Shared Ins_AuxSpecies As String = ""
    Public Shared Del_AuxSpecies As String = ""

    ' MM_LocalSpecies_SpeciesPickList
    Public Shared Sel_MM_LocalSpecies_SpeciesPickList As String = "SELECT MM_SpeciesPickList_GUID, MM_LocalSpecies_GUID FROM MM_LocalSpecies_SpeciesPickList"
    ''' <summary>
    ''' Sel_RegUnitMM_LocalSpecies_SpeciesPickList selects links by the pick list's unit, and
    ''' Sel_MM_LocalSpeciesPickListByRegId selects them by the local species' unit. A link from a
    ''' pick list of unit A to a local species of unit B is returned by the first for A and by the
    ''' second for B.
    ''' </summary>
    Public Shared Upd_MM_LocalSpecies_SpeciesPickList As String = ""
    Public Shared Ins_MM_LocalSpecies_SpeciesPickList As String = ""
    Public Shared Del_MM_LocalSpecies_SpeciesPickList As String = ""

    ' RegistrationUnit
    Public Shared Sel_RegistrationUnit As String = "SELECT RegistrationUnit_GUID, RegistrationUnit_Name, RegistrationUnit_Comment, RegistrationUnit_UV1, RegistrationUnit_UV2, RegistrationUnit_UV3 FROM RegistrationUnit ORDER BY RegistrationUnit_Name"
    ''' <summary>
    ''' Sel_RegistrationUnit above lists every unit by name. Sel_RegistrationUnitById returns the
    ''' same six columns, in the same order, for one GUID and has no ORDER BY.
    ''' </summary>
    Public Shared Upd_RegistrationUnit As String = ""
    Public Shared Ins_RegistrationUnit As String = ""
    Public Shared Del_RegistrationUnit As String = ""

    ' CandidatePlot
    Public Shared Sel_CandidatePlot As String = "SELECT CandidatePlot_GUID, CandidatePlot_RegistrationUnitGUID, CandidatePlot_ProjectUnit_GUID, CandidatePlot_Name, CandidatePlot_UTM_X, CandidatePlot_UTM_Y, CandidatePlot_UTMzone, CandidatePlot_CreateDate, CandidatePlot_DNBRpoint, CandidatePlot_DNBRmean,CandidatePlot_DBNRmin, CandidatePlot_DNBRmax, CandidatePlot_Accept, CandidatePlot_Reject, CandidatePlot_RejectWhy, CandidatePlot_Comment, CandidatePlot_UV1, CandidatePlot_UV2, CandidatePlot_UV3, CandidatePlot_Original_GUID FROM CandidatePlot ORDER BY CandidatePlot_Name"

    Public Shared Upd_CandidatePlot As String = ""
    Public Shared Ins_CandidatePlot As String = ""
    Public Shared Del_CandidatePlot As String = ""

    ' LU_MacroPlot_Type
    Public Shared Sel_LU_MacroPlot_Type As String = "SELECT LU_MacroPlotType_GUID, LU_MacroPlotType_Name, LU_MacroPlotType_Description FROM LU_MacroPlot_Type ORDER BY LU_MacroPlotType_Name"
    Public Shared Upd_LU_MacroPlot_Type As String = ""
    Public Shared Ins_LU_MacroPlot_Type As String = ""
    Public Shared Del_LU_MacroPlot_Type As String = ""

    ' ProjectUnit
    Public Shared Sel_ProjectUnit As String = "SELECT ProjectUnit_GUID, ProjectUnit_RegistrationUnitGUID, ProjectUnit_Name, ProjectUnit_Agency, ProjectUnit_Area, ProjectUnit_AreaUnits, ProjectUnit_DateIn, ProjectUnit_DateOut, ProjectUnit_Grid, ProjectUnit_Objective, ProjectUnit_Description, ProjectUnit_CreateCode, ProjectUnit_Comment, ProjectUnit_UV1, ProjectUnit_UV2, ProjectUnit_UV3, ProjectUnit_Original_GUID FROM ProjectUnit ORDER BY ProjectUnit_Name"
    ''' <summary>
    ''' Sel_ProjectUnit above lists the project units of every registration unit in name order. Its
    ''' 17 columns match Sel_ProjectUnitById position for position, and the audit variant adds four
    ''' more columns after them.
    ''' </summary>
    Public Shared Upd_ProjectUnit As String = ""
    Public Shared Ins_ProjectUnit As String = ""
    Public Shared Del_ProjectUnit As String = ""

    ' MacroPlot
    Public Shared Sel_MacroPlot As String = "SELECT MacroPlot_GUID, MacroPlot_RegistrationUnit_GUID, MacroPlot_Name, MacroPlot_Purpose, MacroPlot_LocatedBy, MacroPlot_Type, MacroPlot_DD_Lat, MacroPlot_DD_Long, MacroPlot_UTM_X, MacroPlot_UTM_Y, MacroPlot_UTMzone, MacroPlot_PDOP, MacroPlot_Precision, MacroPlot_DateIn, MacroPlot_DateOut, Macroplot_FutureVisit, MacroPlot_Elevation, Macroplot_ElevationUnits, MacroPlot_Azimuth, MacroPlot_Aspect, MacroPlot_SlopeHill, MacroPlot_SlopeTransect, MacroPlot_StartPoint, MacroPlot_Datum, MacroPlot_Metadata, MacroPlot_Directions, MacroPlot_Comment, MacroPlot_UV1, MacroPlot_UV2, MacroPlot_UV3, MacroPlot_UV4, MacroPlot_UV5, MacroPlot_UV6, MacroPlot_UV7, MacroPlot_UV8, MacroPlot_Original_GUID FROM MacroPlot ORDER BY MacroPlot_Name"
    ''' <summary>
    ''' Sel_MacroPlot above puts MacroPlot_Datum and MacroPlot_Metadata before MacroPlot_Directions.
    ''' Sel_RegUnitMacroPlot has Directions, MetaData and Datum in that order, and the by-plot
    ''' selects put Datum and MetaData after the eight UV columns. All three lists hold 36 columns.
    ''' For example, zero-based index 23 is Datum in Sel_MacroPlot but Directions in
    ''' Sel_RegUnitMacroPlot.
    ''' </summary>
    Public Shared Upd_MacroPlot As String = ""
    Public Shared Ins_MacroPlot As String = ""
    Public Shared Del_MacroPlot As String = ""

    ' MonitoringStatus
    Public Shared Sel_MonitoringStatus As String = "SELECT MonitoringStatus_GUID, MonitoringStatus_ProjectUnit_GUID, MonitoringStatus_Prefix, MonitoringStatus_Base, MonitoringStatus_Suffix, MonitoringStatus_Order, MonitoringStatus_Comment, MonitoringStatus_UV1, MonitoringStatus_UV2, MonitoringStatus_UV3, MonitoringStatus_Name, MonitoringStatus_Original_GUID  FROM MonitoringStatus ORDER BY MonitoringStatus_Order"

    ''' <summary>
    ''' Sel_MonitoringStatus above sorts by MonitoringStatus_Order across every project unit at
    ''' once. Sel_MonitoringStatusByProjUnit has no ORDER BY, so code that needs the order sequence
    ''' from that select must sort by MonitoringStatus_Order itself.
    ''' </summary>
    Public Shared Upd_MonitoringStatus As String = ""
    Public Shared Ins_MonitoringStatus As String = ""
    Public Shared Del_MonitoringStatus As String = ""

    ' SampleEvent.
    Public Shared Sel_SampleEvent As String = "SELECT SampleEvent_GUID, SampleEvent_Plot_GUID, SampleEvent_Date, SampleEvent_DefaultMonitoringStatus, SampleEvent_Who, SampleEvent_Comment, SampleEvent_UV1, SampleEvent_UV2, SampleEvent_UV3, SampleEvent_TreatmentUnit, SampleEvent_Original_GUID FROM SampleEvent ORDER BY SampleEvent_Date"
    ''' <summary>
    ''' Sel_SampleEvent above sorts all events by date, regardless of plot. Its list ends with
    ''' SampleEvent_TreatmentUnit and SampleEvent_Original_GUID, while the by-plot selects put the
    ''' Original GUID second.
    ''' </summary>
    Public Shared Upd_SampleEvent As String = ""
    Public Shared Ins_SampleEvent As String = ""
    Public Shared Del_SampleEvent As String = ""

    ' MetaData
    Public Shared Sel_MetaData As String = "SELECT MetaData_GUID, MetaData_ProjectUnit_GUID, MetaData_Code, MetaData_Name, MetaData_BurnPrescribe, MetaData_ManageObj, MetaData_MonitoringObj, MetaData_ObjVar, MetaData_PysDesc, MetaData_BioDesc, MetaData_RejectCriteria, MetaData_FieldInst, MetaData_Date, MetaData_Comment, MetaData_HyperlinkDocs, MetaData_lock, MetaData_Original_GUID FROM MetaData ORDER BY MetaData_Date, MetaData_Name"

    Public Shared Upd_MetaData As String = ""
    Public Shared Ins_MetaData As String = ""
    Public Shared Del_MetaData As String = ""

    ' Cross Module 
    ' MM_ProjectUnit_MacroPlot
    Public Shared Sel_MM_ProjectUnit_MacroPlot As String = "SELECT MM_ProjectUnit_GUID, MM_MacroPlot_GUID FROM MM_ProjectUnit_MacroPlot"
    ''' <summary>
    ''' Sel_PlotReport counts these link rows per plot. Its Multi_PU column is 'Y' when a plot has
    ''' more than one and 'N' otherwise, including a plot with no link, whose count is NULL. Because
    ''' the report left-joins this table, a plot with two links yields two report rows for each of
    ''' its sample events. Sel_MM_ProjectUnitMacroPlotByProjUnitAndMacroPlot returns the stored rows
    ''' for one exact pair, and none when the pair is not linked.
    ''' </summary>
    Public Shared Upd_MM_ProjectUnit_MacroPlot As String = ""
    Public Shared Ins_MM_ProjectUnit_MacroPlot As String = ""
    Public Shared Del_MM_ProjectUnit_MacroPlot As String = ""

    ' MM_MonitoringStatus_SampleEvent
    Public Shared Sel_MM_MonitoringStatus_SampleEvent As String = "SELECT MM_MonitoringStatus_GUID, MM_SampleEvent_GUID FROM MM_MonitoringStatus_SampleEvent"
    ''' <summary>
    ''' In Sel_PlotReport this link table is matched on both the project unit and the sample event.
    ''' A report row therefore shows a status name only when a status of that row's project unit is
    ''' attached to that event. Otherwise MonitoringStatus_Name is ''.
    ''' </summary>
    Public Shared Upd_MM_MonitoringStatus_SampleEvent As String = ""
    Public Shared Ins_MM_MonitoringStatus_SampleEvent As String = ""
    Public Shared Del_MM_MonitoringStatus_SampleEvent As String = ""

    ' MM_SampleEvent_Protocol
    Public Shared Sel_MM_SampleEvent_Protocol As String = "SELECT MM_SampleEvent_GUID, MM_Protocol_GUID FROM MM_SampleEvent_Protocol"
    ''' <summary>
    ''' Sel_PlotReport groups this link table by event and protocol, reaching methods through
    ''' MM_Protocol_Method, and applies MIN separately to the method GUID, cast to text, and to the
    ''' method name. A protocol with no method link is dropped by those inner joins, so the event
    ''' shows '' for Protocols and Methods.
    ''' </summary>
    Public Shared Upd_MM_SampleEvent_Protocol As String = ""
    Public Shared Ins_MM_SampleEvent_Protocol As String = ""
    Public Shared Del_MM_SampleEvent_Protocol As String = ""

    ' FuelConstants_CWD
    Public Shared Sel_FuelConstants_CWD As String = "SELECT CWDFuConSt, SGTh1, SGTh2, SGTh3, SGTh4, SGTh5 FROM FuelConstants_CWD"
    ''' <summary>
    ''' The five fuel-constant selects take no parameter and have no ORDER BY, so each one returns
    ''' its whole table in no guaranteed order.
    ''' </summary>
    Public Shared Upd_FuelConstants_CWD As String = ""
    Public Shared Ins_FuelConstants_CWD As String = ""
    Public Shared Del_FuelConstants_CWD As String = ""

    ' FuelConstants_DL
    Public Shared Sel_FuelConstants_DL As String = "SELECT DLFuConSt, LittBD, DuffBD FROM FuelConstants_DL"
    Public Shared Upd_FuelConstants_DL As String = ""
    Public Shared Ins_FuelConstants_DL As String = ""
    Public Shared Del_FuelConstants_DL As String = ""

    ' FuelConstants_ExpDL
    Public Shared Sel_FuelConstants_ExpDL As String = "SELECT ExpDLFuConSt, LittBD, LiveMossBD, DeadMossBD, UpperDuffBD, LowerDuffBD, LichenBD FROM FuelConstants_ExpDL"
    Public Shared Upd_FuelConstants_ExpDL As String = ""
    Public Shared Ins_FuelConstants_ExpDL As String = ""
    Public Shared Del_FuelConstants_ExpDL As String = ""

    ' FuelConstants_FWD
    Public Shared Sel_FuelConstants_FWD As String = "SELECT FWDFuConSt, QMD1, QMD10, QMD100, NHC1, NHC10, NHC100, SG1, SG10, SG100 FROM FuelConstants_FWD"
    Public Shared Upd_FuelConstants_FWD As String = ""
    Public Shared Ins_FuelConstants_FWD As String = ""
    Public Shared Del_FuelConstants_FWD As String = ""

    ' FuelConstants_Veg
    Public Shared Sel_FuelConstants_Veg As String = "SELECT VegFuCon, VegBD FROM FuelConstants_Veg"
    Public Shared Upd_FuelConstants_Veg As String = ""
    Public Shared Ins_FuelConstants_Veg As String = ""
    Public Shared Del_FuelConstants_Veg As String = ""

    ' MasterSpecies_LastModified.
    Public Shared Sel_MasterSpecies_LastModified As String = "SELECT COALESCE (modify_date, '1900-01-01') AS modify_date FROM MasterSpecies_LastModified"
    Public Shared Upd_MasterSpecies_LastModified As String = ""
    ''' <summary>
    ''' Only insert text exists for this table, so a new date is stored as an extra row, not as a
    ''' change to an old one. The select above returns one modify_date per stored row. An empty
    ''' table yields no row at all, so its 1900-01-01 fallback applies only to a stored NULL.
    ''' </summary>
    Public Shared Ins_MasterSpecies_LastModified As String = "INSERT INTO [MasterSpecies_LastModified] ([modify_date]) VALUES (@modify_date)"
    Public Shared Del_MasterSpecies_LastModified As String = ""

    ' DataGridViewSettings
    Public Shared Sel_DataGridViewSettings As String = "SELECT [table_name], [column_name], [display_index], [frozen_yn], [visible_yn], [column_width] FROM DataGridViewSettings"
    ''' <summary>
    ''' Rows are identified by the table_name and column_name pair. When no row has that pair, the
    ''' update changes nothing and raises no error, so a column's first save has to go through
    ''' Ins_DataGridViewSettings.
    ''' </summary>
    Public Shared Upd_DataGridViewSettings As String = "UPDATE DataGridViewSettings SET visible_yn = @visible_yn, frozen_yn = @frozen_yn, display_index = @display_index, column_width = @column_width WHERE table_name = @table_name AND column_name = @column_name"
    ''' <summary>
    ''' Inserts without checking whether the table_name and column_name pair already exists. Use
    ''' Upd_DataGridViewSettings for a pair that has been saved before.
    ''' </summary>
    Public Shared Ins_DataGridViewSettings As String = "INSERT INTO DataGridViewSettings (table_name,column_name,visible_yn,frozen_yn,display_index,column_width) VALUES (@table_name,@column_name,@visible_yn,@frozen_yn,@display_index,@column_width)"
    ''' <summary>
    ''' Removes the setting for one column of one table. Clearing a whole table's layout takes one
    ''' call per column_name.
    ''' </summary>
    Public Shared Del_DataGridViewSettings As String = "DELETE FROM DataGridViewSettings WHERE table_name = @table_name AND column_name = @column_name"

    ' Application or User settings
    ' Settings
    Public Shared Sel_Settings As String = "SELECT [key1], [key2], [key3], [val1], [val2], [val3] FROM Settings"
    Public Shared Upd_Settings As String = ""
    ''' <summary>
    ''' Settings rows can be added through this class but not changed or removed, since Upd_Settings
    ''' and Del_Settings are empty. The six values pair with the six columns by position.
    ''' </summary>
    Public Shared Ins_Settings As String = "INSERT INTO [Settings] ([key1], [key2], [key3], [val1], [val2], [val3]) VALUES (@key1, @key2, @key3, @val1, @val2, @val3)"
    Public Shared Del_Settings As String = ""

    '' END OF SETTINGS ''

    ' LU_Contact
    Public Shared Sel_LU_Contact As String = "SELECT LU_Contact_GUID, LU_Contact_Name, LU_Contact_Title, LU_Contact_Email, LU_Contact_Phone, LU_Contact_Address, LU_Contact_URL FROM LU_Contact ORDER BY LU_Contact_Name"
    ''' <summary>
    ''' Sel_LU_ContactByProtocol gathers the contacts named by a protocol, by the projects linked to
    ''' it, and by those projects' programs. It filters LU_Contact with three ORed IN lists, so a
    ''' contact used in several of these places still appears once.
    ''' </summary>
    Public Shared Upd_LU_Contact As String = ""
    Public Shared Ins_LU_Contact As String = ""
    Public Shared Del_LU_Contact As String = ""

    ' LU_DataLevel
    Public Shared Sel_LU_DataLevel As String = "SELECT LU_DataLevel_GUID, LU_DataLevel_Name, LU_DataLevel_Description FROM LU_DataLevel ORDER BY LU_DataLevel_Name"
    Public Shared Upd_LU_DataLevel As String = ""
    Public Shared Ins_LU_DataLevel As String = ""
    Public Shared Del_LU_DataLevel As String = ""

    ' LU_DataType
    Public Shared Sel_LU_DataType As String = "SELECT LU_DataType_GUID, LU_DataType_Name, LU_DataType_Description, LU_DataType_Precision, LU_DataType_DefaultValue, LU_DataType_MinimumValue, LU_DataType_MaximumValue, LU_DataType_ValueLength FROM LU_DataType ORDER BY LU_DataType_Name"
    ''' <summary>
    ''' Sel_LU_DataTypeByMethod, like the LU_DataLevel and LU_Unit by-method selects, takes the
    ''' GUIDs used by the method's sample attributes together with those used by its method
    ''' attributes, through ORed IN lists. A value used by both kinds appears once, and a NULL GUID
    ''' in either attribute table matches no row.
    ''' </summary>
    Public Shared Upd_LU_DataType As String = ""
    Public Shared Ins_LU_DataType As String = ""
    Public Shared Del_LU_DataType As String = ""

    ' LU_Shape.
    Public Shared Sel_LU_Shape As String = "SELECT LU_Shape_GUID, LU_Shape_Name, LU_Shape_Shape, LU_Shape_bLength, LU_Shape_bWidth, LU_Shape_bRadius, LU_Shape_bHeight, LU_Shape_Description FROM LU_Shape ORDER BY LU_Shape_Name"
    ''' <summary>
    ''' Sel_LU_ShapeByMethod returns the shape named by the given method's Method_Shape_GUID, and
    ''' nothing when that column is NULL or names no LU_Shape row.
    ''' </summary>
    Public Shared Upd_LU_Shape As String = ""
    Public Shared Ins_LU_Shape As String = ""
    Public Shared Del_LU_Shape As String = ""

    ' LU_Unit.
    Public Shared Sel_LU_Unit As String = "SELECT LU_Unit_GUID, LU_Unit_Name, LU_Unit_Symbol, LU_Unit_System, LU_Unit_Description, LU_Unit_Format, LU_Unit_Type  FROM LU_Unit ORDER BY LU_Unit_System, LU_Unit_Type, LU_Unit_Name"
    ''' <summary>
    ''' Sel_LU_Unit above sorts on three keys: system first, then type within a system, then name.
    ''' Two units of the same system and type are therefore adjacent and alphabetical, and no unit
    ''' of another system falls between them. Sel_LU_UnitByMethod returns the same seven columns in
    ''' the same order, unsorted.
    ''' </summary>
    Public Shared Upd_LU_Unit As String = ""
    Public Shared Ins_LU_Unit As String = ""
    Public Shared Del_LU_Unit As String = ""

    ' Method definition
    ' Method.
    Public Shared Sel_Method As String = "SELECT Method_GUID, Method_ID, Method_Shape_GUID, Method_Name, Method_Description, Method_RecordCount, Method_SingleRecord, Method_UnitSystem, Method_Production, Method_Retired FROM Method ORDER BY Method_Name"
    ''' <summary>
    ''' Sel_Method above and Sel_MethodbyMethod carry the same ten columns but swap
    ''' Method_RecordCount and Method_SingleRecord, so the sixth and seventh columns differ between
    ''' the two results.
    ''' </summary>
    Public Shared Upd_Method As String = ""
    Public Shared Ins_Method As String = ""
    Public Shared Del_Method As String = ""

    ' MethodAttribute.
    Public Shared Sel_MethodAttribute As String = "SELECT MethodAtt_GUID, MethodAtt_Method_GUID, MethodAtt_Caption, MethodAtt_Order, MethodAtt_Unit_GUID, MethodAtt_DataType_GUID, MethodAtt_DecimalPlaces, MethodAtt_Calculation, MethodAtt_Rolldown, MethodAtt_Value_Default, MethodAtt_Value_Minimum, MethodAtt_Value_Maximum, MethodAtt_Value_Length, MethodAtt_AllowNull, MethodAtt_Visible, MethodAtt_Description, MethodAtt_DataLevel_GUID, MethodAtt_DisplayLength, MethodAtt_LimitToList, MethodAtt_FieldName, MethodAtt_ID, MethodAtt_Method_ID FROM MethodAttribute ORDER BY MethodAtt_Order, MethodAtt_Caption"
    ''' <summary>
    ''' Sel_MethodAttribute above orders by MethodAtt_Order and then by caption, so attributes that
    ''' share an order value come out alphabetically. Sel_MethodAttributeMyMethod narrows the rows
    ''' to one method and has no ORDER BY. It carries the same 22 columns in a different order.
    ''' </summary>
    Public Shared Upd_MethodAttribute As String = ""
    Public Shared Ins_MethodAttribute As String = ""
    Public Shared Del_MethodAttribute As String = ""

    ' MethodAttributeCode.
    Public Shared Sel_MethodAttributeCode As String = "SELECT MethodAttributeCode_GUID, MethodAttributeCode_MethodAttribute_GUID, MethodAttributeCode_Code, MethodAttributeCode_Text, MethodAttributeCode_Active, MethodAttributeCode_Order, MethodAttributeCode_Description, MethodAttributeCode_MethodAttribute_ID FROM MethodAttributeCode ORDER BY MethodAttributeCode_Order, MethodAttributeCode_Text"
    ''' <summary>
    ''' Sel_MethodAttributeCode above sorts codes by order and then text across all attributes
    ''' together, not grouped per attribute. Sel_MethodAttributeCodeByMethod finds one method's
    ''' codes through a subquery on MethodAttribute, so a code whose attribute row is gone is not
    ''' returned there.
    ''' </summary>
    Public Shared Upd_MethodAttributeCode As String = ""
    Public Shared Ins_MethodAttributeCode As String = ""
    Public Shared Del_MethodAttributeCode As String = ""

    ' MethodVersion.
    Public Shared Sel_MethodVersion As String = "SELECT MethodVersion_GUID, MethodVersion_Family_GUID, MethodVersion_Method_GUID, MethodVersion_Description, MethodVersion_TimeStamp, MethodVersion_Method_ID FROM MethodVersion ORDER BY MethodVersion_TimeStamp"
    ''' <summary>
    ''' Sel_MethodVersion above sorts by ascending TimeStamp across all methods.
    ''' Sel_MethodVersionByMethod returns one method's versions unsorted and moves
    ''' MethodVersion_Method_ID ahead of the description.
    ''' </summary>
    Public Shared Upd_MethodVersion As String = ""
    Public Shared Ins_MethodVersion As String = ""
    Public Shared Del_MethodVersion As String = ""

    ' Method definition cross module tables.
    ' MM_Method_Reference.
    Public Shared Sel_MM_Method_Reference As String = "SELECT MM_Reference_GUID, MM_Method_GUID, MM_Primary, MM_Method_ID FROM MM_Method_Reference"
    ''' <summary>
    ''' MM_Method_Reference has one MM_Reference_GUID column for every kind of reference. The book,
    ''' journal and website by-method selects each match that column against their own table's GUID,
    ''' so one method's links are spread over the three results according to which table holds each
    ''' GUID. Sel_MM_Method_ReferenceByMethod leaves out MM_Method_ID, which the select above
    ''' includes.
    ''' </summary>
    Public Shared Upd_MM_Method_Reference As String = ""
    Public Shared Ins_MM_Method_Reference As String = ""
    Public Shared Del_MM_Method_Reference As String = ""

    ' MM_Organization_Method
    Public Shared Sel_MM_Organization_Method As String = "SELECT MM_Organization_GUID, MM_Method_GUID, MM_Method_ID FROM MM_Organization_Method"
    Public Shared Upd_MM_Organization_Method As String = ""
    Public Shared Ins_MM_Organization_Method As String = ""
    Public Shared Del_MM_Organization_Method As String = ""

    ' MM_Project_Protocol.
    Public Shared Sel_MM_Project_Protocol As String = "SELECT MM_Project_GUID, MM_Protocol_GUID FROM MM_Project_Protocol"
    ''' <summary>
    ''' Projects reach protocols only through this link table. Sel_ProjectByProtocol and
    ''' Sel_ProgramByProtocol both start from its MM_Protocol_GUID column, so a project with no link
    ''' row here is missing from both results, and so is its program, even when Project_Program_GUID
    ''' is set.
    ''' </summary>
    Public Shared Upd_MM_Project_Protocol As String = ""
    Public Shared Ins_MM_Project_Protocol As String = ""
    Public Shared Del_MM_Project_Protocol As String = ""

    ' MM_Protocol_Method
    Public Shared Sel_MM_Protocol_Method As String = "SELECT MM_Protocol_GUID, MM_Method_GUID, MM_Method_ID FROM MM_Protocol_Method"
    Public Shared Upd_MM_Protocol_Method As String = ""
    Public Shared Ins_MM_Protocol_Method As String = ""
    Public Shared Del_MM_Protocol_Method As String = ""

    ' Protocol cascade tables: 
    ' Organization, OrganizationGroup, Program, Project, Protocol, ProtocolVersion.
    ' Organization
    Public Shared Sel_Organization As String = "SELECT Organization_GUID, Organization_OrganizationGroup_GUID, Organization_Name, Organization_Description FROM Organization ORDER BY Organization_Name"
    ''' <summary>
    ''' Sel_OrganizationByMethod picks organizations through MM_Organization_Method, and
    ''' Sel_OrganizationGroupByMethod goes one step further, from those organizations to their
    ''' groups. Both filter with IN, so each organization or group appears once, even when several
    ''' links lead to it.
    ''' </summary>
    Public Shared Upd_Organization As String = ""
    Public Shared Ins_Organization As String = ""
    Public Shared Del_Organization As String = ""

    ' OrganizationGroup
    Public Shared Sel_OrganizationGroup As String = "SELECT OrganizationGroup_GUID, OrganizationGroup_Name, OrganizationGroup_Description FROM OrganizationGroup ORDER BY OrganizationGroup_Name"
    Public Shared Upd_OrganizationGroup As String = ""
    Public Shared Ins_OrganizationGroup As String = ""
    Public Shared Del_OrganizationGroup As String = ""

    ' Program
    Public Shared Sel_Program As String = "SELECT Program_GUID, Program_Name, Program_Objective, Program_Description, Program_Contact_GUID FROM Program ORDER BY Program_Name"
    ''' <summary>
    ''' Sel_ProgramByProtocol reaches programs only through projects. A program appears only when a
    ''' project linked to the protocol names it in Project_Program_GUID.
    ''' </summary>
    Public Shared Upd_Program As String = ""
    Public Shared Ins_Program As String = ""
    Public Shared Del_Program As String = ""

    ''' <summary>
    ''' Projects link to programs through Project_Program_GUID and to protocols through
    ''' MM_Project_Protocol. This select returns all projects in name order, whether or not they are
    ''' linked.
    ''' </summary>
    Public Shared Sel_Project As String = "SELECT Project_GUID, Project_Program_GUID, Project_Name, Project_Description, Project_Objective, Project_Contact_GUID FROM Project ORDER BY Project_Name"
    Public Shared Upd_Project As String = ""
    Public Shared Ins_Project As String = ""
    Public Shared Del_Project As String = ""

    ' Protocol
    Public Shared Sel_Protocol As String = "SELECT Protocol_GUID, Protocol_Name, Protocol_Description, Protocol_Production, Protocol_Contact_GUID, Protocol_Retired FROM Protocol ORDER BY Protocol_Name"
    ''' <summary>
    ''' Sel_Protocol above lists retired and production protocols together. Protocol_Retired and
    ''' Protocol_Production are returned but never filtered on.
    ''' </summary>
    Public Shared Upd_Protocol As String = ""
    Public Shared Ins_Protocol As String = ""
    Public Shared Del_Protocol As String = ""

    ' ProtocolVersion
    Public Shared Sel_ProtocolVersion As String = "SELECT ProtocolVersion_GUID, ProtocolVersion_Family_GUID, ProtocolVersion_Protocol_GUID, ProtocolVersion_Description, ProtocolVersion_TimeStamp FROM ProtocolVersion ORDER BY ProtocolVersion_TimeStamp"
    ''' <summary>
    ''' Sel_ProtocolVersion above sorts by ascending TimeStamp across all protocols.
    ''' Sel_ProtocolVersionByProtocol returns the same five columns in the same order for one
    ''' protocol, unsorted.
    ''' </summary>
    Public Shared Upd_ProtocolVersion As String = ""
    Public Shared Ins_ProtocolVersion As String = ""
    Public Shared Del_ProtocolVersion As String = ""

    ' Reference tables (Methods and protocols): 
    ' Book, Journal, Website.
    ' Reference_Book
    Public Shared Sel_Reference_Book As String = "SELECT Book_GUID, Book_ShortName, Book_Authors, Book_Title, Book_Edition, Book_PublisherLocation, Book_PublisherName, Book_PublicationYear, Book_Notes FROM Reference_Book ORDER BY Book_ShortName, Book_Title, Book_Edition"
    ''' <summary>
    ''' Sel_Reference_Book above sorts by short name, then title, then edition, so editions of one
    ''' title with the same short name sit together. Sel_Reference_BookByMethod keeps the same nine
    ''' columns in the same order but does not sort.
    ''' </summary>
    Public Shared Upd_Reference_Book As String = ""
    Public Shared Ins_Reference_Book As String = ""
    Public Shared Del_Reference_Book As String = ""

    ' Reference_Journal
    Public Shared Sel_Reference_Journal As String = "SELECT Journal_GUID, Journal_ShortName, Journal_Authors, Journal_ArticleTitle, Journal_Title, Journal_PublicationDate, Journal_VolumeNumber, Journal_Pages, Journal_Notes FROM Reference_Journal ORDER BY Journal_ShortName, Journal_Title, Journal_ArticleTitle"
    ''' <summary>
    ''' Sel_Reference_Journal above sorts by short name, then journal title, then article title, so
    ''' articles of one journal under the same short name are grouped. The by-method select keeps
    ''' this column order without sorting.
    ''' </summary>
    Public Shared Upd_Reference_Journal As String = ""
    Public Shared Ins_Reference_Journal As String = ""
    Public Shared Del_Reference_Journal As String = ""

    ' Reference_WebSite
    Public Shared Sel_Reference_WebSite As String = "SELECT WebSite_GUID, WebSite_ShortName, WebSite_Name, WebSite_Organization, WebSite_DateViewed, WebSite_URL, WebSite_Authors, WebSite_Date, WebSite_Notes FROM Reference_WebSite ORDER BY WebSite_ShortName"
    ''' <summary>
    ''' Sel_Reference_WebSite above sorts by short name only, so sites that share a short name come
    ''' out in no guaranteed order among themselves.
    ''' </summary>
    Public Shared Upd_Reference_WebSite As String = ""
    Public Shared Ins_Reference_WebSite As String = ""
    Public Shared Del_Reference_WebSite As String = ""

    ' SampleAttribute.
    Public Shared Sel_SampleAttribute As String = "SELECT SampleAtt_GUID, SampleAtt_Method_GUID, SampleAtt_FieldName, SampleAtt_Caption, SampleAtt_Order, SampleAtt_ReadOnly, SampleAtt_Unit_GUID, SampleAtt_DataType_GUID, SampleAtt_DecimalPlaces, SampleAtt_Value_Default, SampleAtt_Value_Minimum, SampleAtt_Value_Maximum, SampleAtt_Value_Length, SampleAtt_AllowNull, SampleAtt_Visible, SampleAtt_Description, SampleAtt_DataLevel_GUID, SampleAtt_DisplayLength, SampleAtt_Calculation, SampleAtt_LimitToList, SampleAtt_ID, SampleAtt_Method_ID FROM SampleAttribute ORDER BY SampleAtt_Order, SampleAtt_Caption"
    ''' <summary>
    ''' Sel_SampleAttribute above orders by SampleAtt_Order and then by caption, so attributes with
    ''' equal order values are listed alphabetically. Sel_SampleAttributeByMethod narrows the rows
    ''' to one method and does not sort.
    ''' </summary>
    Public Shared Upd_SampleAttribute As String = ""
    Public Shared Ins_SampleAttribute As String = ""
    Public Shared Del_SampleAttribute As String = ""

    ' SampleAttributeCode.
    Public Shared Sel_SampleAttributeCode As String = "SELECT SampleAttributeCode_GUID, SampleAttributeCode_SampleAttribute_GUID, SampleAttributeCode_Code, SampleAttributeCode_Text, SampleAttributeCode_Active, SampleAttributeCode_Order, SampleAttributeCode_Description, SampleAttributeCode_SampleAttribute_ID FROM SampleAttributeCode ORDER BY SampleAttributeCode_Order, SampleAttributeCode_Text"
    ''' <summary>
    ''' Sel_SampleAttributeCodeByMethod reaches codes only through the method's SampleAttribute
    ''' rows, matching on SampleAttributeCode_SampleAttribute_GUID. The _ID column it also returns
    ''' plays no part in that filter.
    ''' </summary>
    Public Shared Upd_SampleAttributeCode As String = ""
    Public Shared Ins_SampleAttributeCode As String = ""
    Public Shared Del_SampleAttributeCode As String = ""

    ' *************
    ' * DataSet Update Selects
    ' *************

    ' RegistrationUnit
    Public Shared Sel_RegistrationUnitById As String = "SELECT RegistrationUnit_GUID,RegistrationUnit_Name,RegistrationUnit_Comment,RegistrationUnit_UV1,RegistrationUnit_UV2,RegistrationUnit_UV3 FROM RegistrationUnit WHERE RegistrationUnit_GUID = @RegUnit"

    ' ProjectUnit
    Public Shared Sel_ProjectUnitById As String = "SELECT ProjectUnit_GUID, ProjectUnit_RegistrationUnitGUID, ProjectUnit_Name, ProjectUnit_Agency, ProjectUnit_Area, ProjectUnit_AreaUnits, ProjectUnit_DateIn, ProjectUnit_DateOut, ProjectUnit_Grid, ProjectUnit_Objective, ProjectUnit_Description, ProjectUnit_CreateCode, ProjectUnit_Comment, ProjectUnit_UV1, ProjectUnit_UV2, ProjectUnit_UV3, ProjectUnit_Original_GUID FROM  ProjectUnit  WHERE  ProjectUnit_GUID = @ProjUnit"
    ''' <summary>
    ''' Same columns as Sel_ProjectUnitById plus the four Created/Modified audit columns. A column
    ''' added to one list belongs in both, or the two results stop lining up.
    ''' </summary>
    Public Shared Sel_ProjectUnitWithAuditById As String = "SELECT ProjectUnit_GUID, ProjectUnit_RegistrationUnitGUID, ProjectUnit_Name, ProjectUnit_Agency, ProjectUnit_Area, ProjectUnit_AreaUnits, ProjectUnit_DateIn, ProjectUnit_DateOut, ProjectUnit_Grid, ProjectUnit_Objective, ProjectUnit_Description, ProjectUnit_CreateCode, ProjectUnit_Comment, ProjectUnit_UV1, ProjectUnit_UV2, ProjectUnit_UV3, ProjectUnit_Original_GUID, ProjectUnit_CreatedBy, ProjectUnit_CreatedDate, ProjectUnit_ModifiedBy, ProjectUnit_ModifiedDate FROM  ProjectUnit  WHERE  ProjectUnit_GUID = @ProjUnit"

    ' LocalSpecies
    Public Shared Sel_LocalSpeciesByRegUnit As String = "SELECT LocalSpecies_GUID,LocalSpecies_RegistrationUnitGUID,LocalSpecies_MasterSpeciesGUID,LocalSpecies_AuxSpeciesGUID,LocalSpecies_Symbol,LocalSpecies_Description,LocalSpecies_PreferedLifeForm_GUID,LocalSpecies_CommonName,LocalSpecies_LifeCycle,LocalSpecies_UserAdded,LocalSpecies_Nativity,LocalSpecies_Invasive,LocalSpecies_Cultural,LocalSpecies_Concern,LocalSpecies_Retired,LocalSpecies_Comment,LocalSpecies_UV1,LocalSpecies_UV2,LocalSpecies_UV3 FROM LocalSpecies WHERE LocalSpecies_RegistrationUnitGUID = @RegUnit"

    ' AuxSpecies
    Public Shared Sel_AuxSpeciesByRegUnit As String = "SELECT AuxSpecies_GUID,AuxSpecies_RegistrationUnitGUID,AuxSpecies_DefaultLifeFormGUID,AuxSpecies_Symbol,AuxSpecies_ScientificName,AuxSpecies_ITIS_TSN,AuxSpecies_Family,AuxSpecies_Genus,AuxSpecies_IsUnknown,AuxSpecies_IsUnlisted,AuxSpecies_NotBiological FROM AuxSpecies WHERE AuxSpecies_GUID IN(SELECT LocalSpecies_AuxSpeciesGUID FROM LocalSpecies WHERE LocalSpecies_RegistrationUnitGUID = @RegUnit)"

    ' MasterSpecies
    Public Shared Sel_MasterSpeciesByGuid As String = "SELECT MasterSpecies_GUID,MasterSpecies_PLANTS_GUID,MasterSpecies_SymbolKey,MasterSpecies_Synonym_SymbolKey,MasterSpecies_Symbol,MasterSpecies_DefaultLifeFormGUID,MasterSpecies_ScientificName,MasterSpecies_CommonName,MasterSpecies_ITIS_TSN,MasterSpecies_Genus,MasterSpecies_Family,MasterSpecies_LifeForm1GUID,MasterSpecies_LifeForm2GUID,MasterSpecies_LifeForm3GUID,MasterSpecies_NotBiological,MasterSpecies_Nativity,MasterSpecies_LifeCycle,MasterSpecies_Preferredname FROM MasterSpecies WHERE MasterSpecies_GUID = @SpeciesGuid"

    ' LU_LifeForm
    Public Shared Sel_LU_LifeFormByByMSGuid As String = "SELECT LU_LifeForm_GUID, LU_LifeForm_Name, LU_LifeForm_Description FROM LU_LifeForm, MasterSpecies WHERE (LU_LifeForm_GUID = MasterSpecies_DefaultLifeFormGUID  OR LU_LifeForm_GUID = MasterSpecies_LifeForm1GUID  OR LU_LifeForm_GUID = MasterSpecies_LifeForm2GUID  OR LU_LifeForm_GUID = MasterSpecies_LifeForm3GUID ) AND MasterSpecies_GUID = @SpeciesGuid"
    ''' <summary>
    ''' The master-species query above crosses LU_LifeForm with one MasterSpecies row and ORs the
    ''' four life-form slots together. It therefore lists each life form at most once, even when
    ''' several slots hold the same GUID, and never more than four rows. NULL slots match nothing.
    ''' This query looks up a single life form by its own GUID.
    ''' </summary>
    Public Shared Sel_LU_LifeFormByLifeFormGuid As String = "SELECT LU_LifeForm_GUID, LU_LifeForm_Name, LU_LifeForm_Description FROM LU_LifeForm WHERE LU_LifeForm_GUID = @LifeFormGuid"

    ' MM_LocalSpecies_SpeciesPickList
    Public Shared Sel_MM_LocalSpeciesPickListByRegId As String = "SELECT MM_SpeciesPickList_GUID,MM_LocalSpecies_GUID FROM MM_LocalSpecies_SpeciesPickList WHERE MM_LocalSpecies_GUID IN (SELECT LocalSpecies_GUID FROM LocalSpecies WHERE LocalSpecies_RegistrationUnitGUID = @RegUnit)"

    ' SpeciesPickList
    Public Shared Sel_SpeciesPickListByRegId As String = "SELECT SpeciesPickList_GUID,SpeciesPickList_RegistrationUnitGUID,SpeciesPickList_Name,SpeciesPickList_Describe,SpeciesPickList_UV1,SpeciesPickList_UV2,SpeciesPickList_UV3 FROM SpeciesPickList WHERE SpeciesPickList_GUID IN (SELECT MM_SpeciesPickList_GUID FROM MM_LocalSpecies_SpeciesPickList WHERE MM_LocalSpecies_GUID IN (SELECT LocalSpecies_GUID FROM LocalSpecies WHERE LocalSpecies_RegistrationUnitGUID = @RegUnit))"

    ' CandidatePlot
    Public Shared Sel_CandidatePlotByRegId As String = "SELECT CandidatePlot_GUID, CandidatePlot_Original_GUID, CandidatePlot_RegistrationUnitGUID,CandidatePlot_ProjectUnit_GUID,CandidatePlot_Name,CandidatePlot_UTM_X,CandidatePlot_UTM_Y,CandidatePlot_UTMzone,CandidatePlot_CreateDate,CandidatePlot_DNBRpoint,CandidatePlot_DNBRmean,CandidatePlot_DBNRmin,CandidatePlot_DNBRmax,CandidatePlot_Accept,CandidatePlot_Reject,CandidatePlot_RejectWhy,CandidatePlot_Comment,CandidatePlot_UV1,CandidatePlot_UV2,CandidatePlot_UV3 FROM CandidatePlot WHERE	CandidatePlot_RegistrationUnitGUID = @RegUnit"
    Public Shared Sel_CandidatePlotByProjUnit As String = "SELECT CandidatePlot_GUID,CandidatePlot_Original_GUID,CandidatePlot_RegistrationUnitGUID,CandidatePlot_ProjectUnit_GUID,CandidatePlot_Name,CandidatePlot_UTM_X,CandidatePlot_UTM_Y,CandidatePlot_UTMzone,CandidatePlot_CreateDate,CandidatePlot_DNBRpoint,CandidatePlot_DNBRmean,CandidatePlot_DBNRmin,CandidatePlot_DNBRmax,CandidatePlot_Accept,CandidatePlot_Reject,CandidatePlot_RejectWhy,CandidatePlot_Comment,CandidatePlot_UV1,CandidatePlot_UV2,CandidatePlot_UV3 FROM CandidatePlot WHERE	CandidatePlot_ProjectUnit_GUID = @ProjUnit"

    ' MM_ProjectUnitMacroPlot
    Public Shared Sel_MM_ProjectUnitMacroPlotByProjUnitAndMacroPlot As String = "SELECT MM_ProjectUnit_GUID,MM_MacroPlot_GUID FROM MM_ProjectUnit_MacroPlot WHERE MM_MacroPlot_GUID = @MacroPlot AND MM_ProjectUnit_GUID = @ProjUnit"

    ' MacroPlot
    Public Shared Sel_MacroPlotByMacroPlot As String = "SELECT MacroPlot_GUID,MacroPlot_Original_GUID,MacroPlot_RegistrationUnit_GUID,MacroPlot_Name,MacroPlot_Purpose,MacroPlot_LocatedBy,MacroPlot_Type,MacroPlot_DD_Lat,MacroPlot_DD_Long,MacroPlot_UTM_X,MacroPlot_UTM_Y,MacroPlot_UTMzone,MacroPlot_PDOP,MacroPlot_Precision,MacroPlot_DateIn,MacroPlot_DateOut,MacroPlot_FutureVisit,MacroPlot_Elevation,MacroPlot_ElevationUnits,MacroPlot_Azimuth,MacroPlot_Aspect,MacroPlot_SlopeHill,MacroPlot_SlopeTransect,MacroPlot_StartPoint,MacroPlot_Directions,MacroPlot_Comment, MacroPlot_UV1,MacroPlot_UV2,MacroPlot_UV3,MacroPlot_UV4,MacroPlot_UV5,MacroPlot_UV6,MacroPlot_UV7,MacroPlot_UV8,MacroPlot_Datum,MacroPlot_MetaData FROM MacroPlot WHERE MacroPlot_GUID = @MacroPlot"
    ''' <summary>
    ''' Same columns as Sel_MacroPlotByMacroPlot plus the four Created/Modified audit columns. Keep
    ''' the shared part of both lists in the same order.
    ''' </summary>
    Public Shared Sel_MacroPlotWithAuditByMacroPlot As String = "SELECT MacroPlot_GUID,MacroPlot_Original_GUID,MacroPlot_RegistrationUnit_GUID,MacroPlot_Name,MacroPlot_Purpose,MacroPlot_LocatedBy,MacroPlot_Type,MacroPlot_DD_Lat,MacroPlot_DD_Long,MacroPlot_UTM_X,MacroPlot_UTM_Y,MacroPlot_UTMzone,MacroPlot_PDOP,MacroPlot_Precision,MacroPlot_DateIn,MacroPlot_DateOut,MacroPlot_FutureVisit,MacroPlot_Elevation,MacroPlot_ElevationUnits,MacroPlot_Azimuth,MacroPlot_Aspect,MacroPlot_SlopeHill,MacroPlot_SlopeTransect,MacroPlot_StartPoint,MacroPlot_Directions,MacroPlot_Comment, MacroPlot_UV1,MacroPlot_UV2,MacroPlot_UV3,MacroPlot_UV4,MacroPlot_UV5,MacroPlot_UV6,MacroPlot_UV7,MacroPlot_UV8,MacroPlot_Datum,MacroPlot_MetaData, MacroPlot_CreatedBy, MacroPlot_CreatedDate, MacroPlot_ModifiedBy, MacroPlot_ModifiedDate FROM MacroPlot WHERE MacroPlot_GUID = @MacroPlot"

    ' MetaData
    Public Shared Sel_MetaDataByProjUnit As String = "SELECT MetaData_GUID,MetaData_Original_GUID,MetaData_ProjectUnit_GUID,MetaData_Code,MetaData_Name,MetaData_BurnPrescribe,MetaData_ManageObj,MetaData_MonitoringObj,MetaData_ObjVar,MetaData_PysDesc,MetaData_BioDesc,MetaData_RejectCriteria,MetaData_FieldInst,MetaData_Date,MetaData_Comment,MetaData_HyperlinkDocs,MetaData_lock FROM MetaData WHERE MetaData_ProjectUnit_GUID = @ProjUnit"

    ' MonitoringStatus
    Public Shared Sel_MonitoringStatusByProjUnit As String = "SELECT MonitoringStatus_GUID,MonitoringStatus_Original_GUID,MonitoringStatus_ProjectUnit_GUID,MonitoringStatus_Prefix,MonitoringStatus_Base,MonitoringStatus_Suffix,MonitoringStatus_Order,MonitoringStatus_Comment,MonitoringStatus_UV1,MonitoringStatus_UV2,MonitoringStatus_UV3,MonitoringStatus_Name FROM MonitoringStatus WHERE MonitoringStatus_ProjectUnit_GUID = @ProjUnit"

    ' MM_MonitoringStatus_SampleEvent
    Public Shared Sel_MM_MonitoringStatus_SampleEventByProjUnitAndSampleEvent As String = "SELECT MM_MonitoringStatus_GUID, MM_SampleEvent_GUID FROM MM_MonitoringStatus_SampleEvent WHERE MM_SampleEvent_GUID = @SampleEvent AND MM_MonitoringStatus_GUID IN (SELECT MonitoringStatus_GUID FROM MonitoringStatus WHERE MonitoringStatus_ProjectUnit_GUID = @ProjUnit)"

    ' SampleEvent
    Public Shared Sel_SampleEventByMacroPlot As String = "SELECT SampleEvent_GUID,SampleEvent_Original_GUID,SampleEvent_Plot_GUID,SampleEvent_Date,SampleEvent_DefaultMonitoringStatus,SampleEvent_Who,SampleEvent_Comment,SampleEvent_UV1,SampleEvent_UV2,SampleEvent_UV3, SampleEvent_TreatmentUnit FROM SampleEvent WHERE SampleEvent_Plot_GUID = @MacroPlot"
    ''' <summary>
    ''' Same columns as Sel_SampleEventByMacroPlot plus the four Created/Modified audit columns.
    ''' Keep the shared part of both lists in the same order.
    ''' </summary>
    Public Shared Sel_SampleEventWithAuditByMacroPlot As String = "SELECT SampleEvent_GUID,SampleEvent_Original_GUID,SampleEvent_Plot_GUID,SampleEvent_Date,SampleEvent_DefaultMonitoringStatus,SampleEvent_Who,SampleEvent_Comment,SampleEvent_UV1,SampleEvent_UV2,SampleEvent_UV3, SampleEvent_TreatmentUnit, SampleEvent_CreatedBy, SampleEvent_CreatedDate, SampleEvent_ModifiedBy, SampleEvent_ModifiedDate FROM SampleEvent WHERE SampleEvent_Plot_GUID = @MacroPlot"

    ' MM_SampleEvent_Protocol
    Public Shared Sel_MM_SampleEvent_ProtocolBySampleEventAndProtocol As String = "SELECT MM_SampleEvent_GUID,MM_Protocol_GUID FROM MM_SampleEvent_Protocol WHERE MM_SampleEvent_GUID = @SampleEvent AND MM_Protocol_GUID = @ProtocolGuid"

    '' Data management object selects
    ' Method definition
    '   SampleAttribute
    Public Shared Sel_SampleAttributeByMethod As String = "SELECT SampleAtt_GUID,SampleAtt_ID,SampleAtt_Method_GUID,SampleAtt_Method_ID,SampleAtt_FieldName,SampleAtt_Caption,SampleAtt_Order,SampleAtt_ReadOnly,SampleAtt_Unit_GUID,SampleAtt_DataType_GUID,SampleAtt_DecimalPlaces,SampleAtt_Calculation,SampleAtt_Value_Default,SampleAtt_Value_Minimum,SampleAtt_Value_Length,SampleAtt_DisplayLength,SampleAtt_AllowNull,SampleAtt_Visible,SampleAtt_Description,SampleAtt_DataLevel_GUID,SampleAtt_LimitToList FROM SampleAttribute WHERE SampleAtt_Method_GUID = @MethodGuid"

    '   MethodAttribute
    Public Shared Sel_MethodAttributeMyMethod As String = "SELECT MethodAtt_GUID,MethodAtt_ID,MethodAtt_Method_GUID,MethodAtt_Method_ID,MethodAtt_FieldName,MethodAtt_Caption,MethodAtt_Order,MethodAtt_Unit_GUID,MethodAtt_DataType_GUID,MethodAtt_DecimalPlaces,MethodAtt_Calculation,MethodAtt_RollDown,MethodAtt_Value_Default,MethodAtt_Value_Minimum,MethodAtt_Value_Maximum,MethodAtt_Value_Length,MethodAtt_DisplayLength,MethodAtt_AllowNull,MethodAtt_Visible,MethodAtt_Description,MethodAtt_DataLevel_GUID,MethodAtt_LimitToList FROM MethodAttribute WHERE MethodAtt_Method_GUID = @MethodGuid"

    '   LU_DataLevel
    Public Shared Sel_LU_DataLevelByMethod As String = "SELECT LU_DataLevel_GUID,LU_DataLevel_Name,LU_DataLevel_Description FROM LU_DataLevel WHERE LU_DataLevel_GUID IN (SELECT SampleAtt_DataLevel_GUID FROM SampleAttribute WHERE SampleAtt_Method_GUID = @MethodGuid) OR LU_DataLevel_GUID IN (SELECT MethodAtt_DataLevel_GUID FROM MethodAttribute WHERE MethodAtt_Method_GUID = @MethodGuid)"

    '   LU_Unit
    Public Shared Sel_LU_UnitByMethod As String = "SELECT LU_Unit_GUID, LU_Unit_Name,LU_Unit_Symbol,LU_Unit_System,LU_Unit_Description,LU_Unit_Format,LU_Unit_Type FROM LU_Unit WHERE LU_Unit_GUID IN (SELECT SampleAtt_Unit_GUID FROM SampleAttribute WHERE SampleAtt_Method_GUID = @MethodGuid) OR LU_Unit_GUID IN (SELECT MethodAtt_Unit_GUID FROM MethodAttribute WHERE MethodAtt_Method_GUID = @MethodGuid)"

    '   LU_DataType
    Public Shared Sel_LU_DataTypeByMethod As String = "SELECT LU_DataType_GUID,LU_DataType_Name,LU_DataType_Description,LU_DataType_Precision,LU_DataType_DefaultValue,LU_DataType_MinimumValue,LU_DataType_MaximumValue,LU_DataType_ValueLength FROM LU_DataType WHERE LU_DataType_GUID IN (SELECT SampleAtt_DataType_GUID FROM SampleAttribute WHERE SampleAtt_Method_GUID = @MethodGuid) OR LU_DataType_GUID IN (SELECT MethodAtt_DataType_GUID FROM MethodAttribute WHERE MethodAtt_Method_GUID = @MethodGuid)"

    '   MethodAttributeCode
    Public Shared Sel_MethodAttributeCodeByMethod As String = "SELECT MethodAttributeCode_GUID,MethodAttributeCode_MethodAttribute_GUID,MethodAttributeCode_MethodAttribute_ID,MethodAttributeCode_Code,MethodAttributeCode_Text,MethodAttributeCode_Active,MethodAttributeCode_Order,MethodAttributeCode_Description FROM MethodAttributeCode WHERE MethodAttributeCode_MethodAttribute_GUID IN (SELECT MethodAtt_GUID FROM MethodAttribute WHERE MethodAtt_Method_GUID = @MethodGuid)"

    '   SampleAttributeCode
    Public Shared Sel_SampleAttributeCodeByMethod As String = "SELECT SampleAttributeCode_GUID,SampleAttributeCode_SampleAttribute_ID,SampleAttributeCode_SampleAttribute_GUID,SampleAttributeCode_Code,SampleAttributeCode_Text,SampleAttributeCode_Active,SampleAttributeCode_Order,SampleAttributeCode_Description FROM SampleAttributeCode WHERE SampleAttributeCode_SampleAttribute_GUID IN (SELECT SampleAtt_GUID FROM SampleAttribute WHERE SampleAtt_Method_GUID = @MethodGuid)"

    '   Method
    Public Shared Sel_MethodbyMethod As String = "SELECT Method_GUID,Method_ID,Method_Shape_GUID,Method_Name,Method_Description,Method_SingleRecord,Method_RecordCount,Method_UnitSystem,Method_Production,Method_Retired FROM Method WHERE Method_GUID = @MethodGuid"

    '   MethodVersion
    Public Shared Sel_MethodVersionByMethod As String = "SELECT MethodVersion_GUID,MethodVersion_Family_GUID,MethodVersion_Method_GUID,MethodVersion_Method_ID,MethodVersion_Description,MethodVersion_TimeStamp FROM MethodVersion WHERE MethodVersion_Method_GUID = @MethodGuid"

    '' Method definition cross module tables

    '   MM_Method_Reference
    Public Shared Sel_MM_Method_ReferenceByMethod As String = "SELECT MM_Reference_GUID,MM_Method_GUID,MM_Primary FROM MM_Method_Reference WHERE MM_Method_GUID = @MethodGuid"

    '   MM_OrganizationMethod
    Public Shared Sel_MM_OrganizationMethodByMethod As String = "SELECT MM_Organization_GUID,MM_Method_GUID,MM_Method_ID FROM MM_Organization_Method WHERE MM_Method_GUID = @MethodGuid"

    '' Protocol cascade tables
    '   Organization
    Public Shared Sel_OrganizationByMethod As String = "SELECT Organization_GUID,Organization_OrganizationGroup_GUID,Organization_Name,Organization_Description FROM Organization WHERE Organization_GUID IN (SELECT MM_Organization_GUID FROM MM_Organization_Method WHERE MM_Method_GUID = @MethodGuid)"

    '   OrganizationGroup
    Public Shared Sel_OrganizationGroupByMethod As String = "SELECT OrganizationGroup_GUID,OrganizationGroup_Name,OrganizationGroup_Description FROM OrganizationGroup WHERE OrganizationGroup_GUID IN ( SELECT Organization_OrganizationGroup_GUID FROM Organization WHERE Organization_GUID IN (SELECT MM_Organization_GUID FROM MM_Organization_Method WHERE MM_Method_GUID = @MethodGUID))"

    '   MM_Protocol_Method
    Public Shared Sel_MM_Protocol_MethodByMethod As String = "SELECT MM_Protocol_GUID,MM_Method_GUID,MM_Method_ID FROM MM_Protocol_Method WHERE MM_Method_GUID = @MethodGuid"
    '' Protocol cascade tables
    '   Protocol
    Public Shared Sel_ProtocolByProtocol As String = "SELECT Protocol_GUID,Protocol_Name,Protocol_Description,Protocol_Production,Protocol_Contact_GUID,Protocol_Retired FROM Protocol WHERE Protocol_GUID = @ProtocolGuid"

    '   MM_Project_Protocol
    Public Shared Sel_MM_Project_ProtocolByProtocol As String = "SELECT MM_Project_GUID,MM_Protocol_GUID FROM MM_Project_Protocol WHERE MM_Protocol_GUID = @ProtocolGuid"

    '   Project
    Public Shared Sel_ProjectByProtocol As String = "SELECT Project_GUID,Project_Program_GUID,Project_Name,Project_Description,Project_Objective,Project_Contact_GUID FROM Project WHERE Project_GUID IN (SELECT MM_Project_GUID FROM MM_Project_Protocol WHERE MM_Protocol_GUID = @ProtocolGuid)"

    '   Program
    Public Shared Sel_ProgramByProtocol As String = "SELECT Program_GUID,Program_Name,Program_Objective,Program_Description,Program_Contact_GUID FROM Program WHERE Program_GUID IN (SELECT Project_Program_GUID FROM Project WHERE Project_GUID IN (SELECT MM_Project_GUID FROM MM_Project_Protocol WHERE MM_Protocol_GUID = @ProtocolGuid))"

    '   LU_Contact
    Public Shared Sel_LU_ContactByProtocol As String = "SELECT LU_Contact_GUID,LU_Contact_Name,LU_Contact_Title,LU_Contact_Email,LU_Contact_Phone,LU_Contact_Address,LU_Contact_URL FROM LU_Contact WHERE LU_Contact_GUID IN (SELECT Program_Contact_GUID FROM Program WHERE Program_GUID IN (SELECT Project_Program_GUID FROM Project WHERE Project_GUID IN (SELECT MM_Project_GUID FROM MM_Project_Protocol WHERE MM_Protocol_GUID = @ProtocolGuid))) OR LU_Contact_GUID IN (SELECT Project_Contact_GUID FROM Project WHERE Project_GUID IN (SELECT MM_Project_GUID FROM MM_Project_Protocol WHERE MM_Protocol_GUID = @ProtocolGuid)) OR LU_Contact_GUID IN (SELECT Protocol_Contact_GUID FROM Protocol WHERE Protocol_GUID = @ProtocolGuid)"

    '   ProtocolVersion
    Public Shared Sel_ProtocolVersionByProtocol As String = "SELECT ProtocolVersion_GUID,ProtocolVersion_Family_GUID,ProtocolVersion_Protocol_GUID,ProtocolVersion_Description,ProtocolVersion_TimeStamp FROM ProtocolVersion WHERE ProtocolVersion_Protocol_GUID = @ProtocolGuid"

    '' Reference tables (Methods and protocols)
    '   Reference_Book
    Public Shared Sel_Reference_BookByMethod As String = "SELECT Book_GUID,Book_ShortName,Book_Authors,Book_Title,Book_Edition,Book_PublisherLocation,Book_PublisherName,Book_PublicationYear,Book_Notes FROM Reference_Book WHERE Book_GUID IN (SELECT MM_Reference_GUID FROM MM_Method_Reference WHERE MM_Method_GUID = @MethodGuid)"

    '   Reference_Journal
    Public Shared Sel_Reference_JournalByMethod As String = "SELECT Journal_GUID,Journal_ShortName,Journal_Authors,Journal_ArticleTitle,Journal_Title,Journal_PublicationDate,Journal_VolumeNumber,Journal_Pages,Journal_Notes FROM Reference_Journal WHERE Journal_GUID IN (SELECT MM_Reference_GUID FROM MM_Method_Reference WHERE MM_Method_GUID = @MethodGuid)"

    '   Reference_Website
    Public Shared Sel_Reference_WebsiteByMethod As String = "SELECT WebSite_GUID,WebSite_ShortName,WebSite_Name,WebSite_Organization,WebSite_DateViewed,WebSite_URL,WebSite_Authors,WebSite_Date,WebSite_Notes FROM Reference_Website WHERE Website_GUID IN (SELECT MM_Reference_GUID FROM MM_Method_Reference WHERE MM_Method_GUID = @MethodGuid)"

    '   LU_Shape
    Public Shared Sel_LU_ShapeByMethod As String = "SELECT LU_Shape_GUID,LU_Shape_Name,LU_Shape_Shape,LU_Shape_bLength,LU_Shape_bWidth,LU_Shape_bRadius,LU_Shape_bHeight,LU_Shape_Description FROM LU_Shape WHERE LU_Shape_GUID IN (SELECT Method_Shape_GUID FROM Method WHERE Method_GUID = @MethodGuid)"

    '' Samples and attributes data management
    '   SampleRow
    Public Shared Sel_ExportImportSampleRow As String = "SELECT SampleRow_ID,SampleRow_DataRow_GUID,SampleRow_Original_GUID, SampleRow_CreatedBy, SampleRow_CreatedDate, SampleRow_ModifiedBy, SampleRow_ModifiedDate FROM SampleRow"

    '   AttributeRow
    Public Shared Sel_ExportImportAttributeRow As String = "SELECT AttributeRow_ID,AttributeRow_DataRow_GUID,AttributeRow_Original_GUID, AttributeRow_CreatedBy, AttributeRow_CreatedDate, AttributeRow_ModifiedBy, AttributeRow_ModifiedDate From AttributeRow"

    '   SampleData
    Public Shared Sel_ExportImportSampleData As String = "SELECT SampleData_SampleEvent_GUID,SampleData_Value,SampleData_SampleAtt_ID,SampleData_SampleRow_ID From SampleData"

    '   AttributeData
    Public Shared Sel_ExportImportAttributeData As String = "SELECT AttributeData_Value,AttributeData_MethodAtt_ID,AttributeData_DataRow_ID,AttributeData_SampleRow_ID From AttributeData"

    '' Selects by id
    '   SampleRow
    Public Shared Sel_ExportImportSampleRowBySampleRowId As String = "SELECT SampleRow_ID,SampleRow_DataRow_GUID,SampleRow_Original_GUID, SampleRow_CreatedBy, SampleRow_CreatedDate, SampleRow_ModifiedBy, SampleRow_ModifiedDate FROM SampleRow WHERE SampleRow_ID = @SampleRowId"

    '   AttributeRow
    Public Shared Sel_ExportImportAttributeRowByAttributeRowId As String = "SELECT AttributeRow_ID,AttributeRow_DataRow_GUID,AttributeRow_Original_GUID, AttributeRow_CreatedBy, AttributeRow_CreatedDate, AttributeRow_ModifiedBy, AttributeRow_ModifiedDate From AttributeRow WHERE AttributeRow_ID = @AttributeRowId"

    '   SampleData
    Public Shared Sel_ExportImportSampleDataBySampleEventGUID As String = "SELECT SampleData_SampleEvent_GUID,SampleData_Value,SampleData_SampleAtt_ID,SampleData_SampleRow_ID From SampleData WHERE SampleData_SampleEvent_GUID = @SampleEvent"

    '   AttributeData
    Public Shared Sel_ExportImportAttributeDataBySampleRowId As String = "SELECT AttributeData_Value,AttributeData_MethodAtt_ID,AttributeData_DataRow_ID,AttributeData_SampleRow_ID From AttributeData WHERE AttributeData_SampleRow_ID = @SampleRowId"

    'Reports
    Public Shared Sel_PlotReport As String = "select ru.RegistrationUnit_Name, se.SampleEvent_GUID, mpm.MM_ProjectUnit_GUID, mp.MacroPlot_Name, CASE WHEN MultiMacroPlots.pu_count > 1 THEN 'Y' ELSE 'N' END as Multi_PU, se.SampleEvent_Date, COALESCE(se.SampleEvent_DefaultMonitoringStatus,'') SampleEvent_DefaultMonitoringStatus, pu.ProjectUnit_Name, pu.ProjectUnit_GUID, COALESCE(ms.MonitoringStatus_name,'') AS MonitoringStatus_Name, p.Protocol_Guid, COALESCE(p.Protocol_Name,'') AS Protocols,'Y' as Visited, COALESCE(p.Min_Method_GUID,'') AS Method_GUID, COALESCE(p.Min_Method_Name,'') AS Methods from RegistrationUnit ru join MacroPlot mp on mp.MacroPlot_RegistrationUnit_GUID = ru.RegistrationUnit_GUID join SampleEvent se ON se.SampleEvent_Plot_GUID = mp.MacroPlot_GUID left join MM_ProjectUnit_MacroPlot mpm ON mpm.MM_MacroPlot_GUID = mp.MacroPlot_GUID left join (select MM_MacroPlot_GUID, count(*) pu_count from MM_ProjectUnit_MacroPlot group by MM_MacroPlot_GUID) MultiMacroPlots    on MultiMacroPlots.MM_MacroPlot_GUID = mp.MacroPlot_GUID left join ProjectUnit pu on pu.ProjectUnit_GUID = mpm.MM_ProjectUnit_GUID left join (SELECT MonitoringStatus_ProjectUnit_GUID, ms.MonitoringStatus_Name, ms.MonitoringStatus_GUID, mms.MM_SampleEvent_GUID FROM MonitoringStatus ms JOIN MM_MonitoringStatus_SampleEvent mms ON mms.MM_MonitoringStatus_GUID = ms.MonitoringStatus_GUID ) as ms ON ms.MonitoringStatus_ProjectUnit_GUID = pu.ProjectUnit_GUID and ms.MM_SampleEvent_GUID = se.SampleEvent_GUID left join (select MM_SampleEvent_GUID, Protocol_GUID, Protocol_Name, MIN(CAST(Method_GUID as nvarchar(38))) as Min_Method_GUID, MIN(Method_Name) as Min_Method_Name from MM_SampleEvent_Protocol msp  join Protocol p on p.Protocol_GUID = msp.MM_Protocol_GUID join MM_Protocol_Method mpm on mpm.MM_Protocol_GUID = p.Protocol_GUID join Method m on m.Method_GUID = mpm.MM_Method_GUID group by MM_SampleEvent_GUID, Protocol_GUID, Protocol_Name) p on p.MM_SampleEvent_GUID = se.SampleEvent_Guid where ru.RegistrationUnit_GUID = @RegistrationUnitGuid order by RegistrationUnit_Name, ProjectUnit_Name, MacroPLot_Name, SampleEvent_Date"
    ''' <summary>
    ''' Takes no parameter and has no registration-unit filter, so every plot in the database file
    ''' is listed, including plots with no sample events.
    ''' </summary>
    Public Shared Sel_MacroplotReport As String = "SELECT [MacroPlot_Name], [MacroPlot_Purpose], [MacroPlot_LocatedBy], [MacroPlot_Type], [MacroPlot_Datum], [MacroPlot_DD_Lat], [MacroPlot_DD_Long], [MacroPlot_UTM_X], [MacroPlot_UTM_Y], [MacroPlot_UTMzone], [MacroPlot_PDOP], [MacroPlot_Precision],[MacroPlot_DateIn], [MacroPlot_DateOut], [Macroplot_FutureVisit], [MacroPlot_Elevation], [Macroplot_ElevationUnits], [MacroPlot_Azimuth], [MacroPlot_Aspect],[MacroPlot_SlopeHill], [MacroPlot_SlopeTransect], [MacroPlot_StartPoint], [MacroPlot_Directions], [MacroPlot_Comment], [MacroPlot_Metadata], [MacroPlot_UV1],[MacroPlot_UV2], [MacroPlot_UV3], [MacroPlot_UV4], [MacroPlot_UV5], [MacroPlot_UV6], [MacroPlot_UV7], [MacroPlot_UV8]FROM [MacroPlot] ORDER BY [MacroPlot_Name]"
    ''' <summary>
    ''' The INNER JOIN is evaluated first, then the RIGHT OUTER JOIN to MacroPlot. As a result,
    ''' every plot appears at least once. A plot with no link, or whose only link points to no
    ''' existing project unit, shows one row with ProjectUnit_Name NULL. A plot linked to n project
    ''' units shows n rows.
    ''' </summary>
    Public Shared Sel_ProjectUnitAssignmentReport As String = "SELECT      MacroPlot_Name, ProjectUnit_Name " _
                                                        & "FROM        ProjectUnit INNER JOIN " _
                                                        & "MM_ProjectUnit_MacroPlot ON ProjectUnit.ProjectUnit_GUID = MM_ProjectUnit_MacroPlot.MM_ProjectUnit_GUID RIGHT OUTER JOIN " _
                                                        & "MacroPlot ON MM_ProjectUnit_MacroPlot.MM_MacroPlot_GUID = MacroPlot.MacroPlot_GUID " _
                                                        & "ORDER BY MacroPlot.MacroPlot_Name"

End Class
