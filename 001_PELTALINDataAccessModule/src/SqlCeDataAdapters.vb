' Builds SqlCeDataAdapter objects for a SQL Server Compact connection, one recipe per AdapterType
' member, so callers can fill DataTables and, where write commands exist, push changes back.
' CreateDataAdapter picks the select text from SqlCEQuery for the requested member and passes it
' to one of three builders. InitAdapter with a select alone gives a read-only adapter.
' InitDefaultAdapter has a SqlCeCommandBuilder derive update, insert and delete commands from that
' select. The five-argument InitAdapter takes explicit texts for all four commands, and
' CreateDataAdapter then attaches named parameters whose SourceColumn binds each one to a DataRow
' column during Update.
Imports System.Data.SqlServerCe
Imports System.Windows.Forms
''' <summary>
''' Being a Module, its members are shared and can be called without qualifying them by the module
''' name.
''' </summary>
Public Module SqlCeDataAdapters
    ''' <summary>
    ''' Each member selects one adapter recipe in CreateDataAdapter. The RegUnit members, the report
    ''' members and the four filtered ExportImport members get select-only adapters. Schema_Version,
    ''' MasterSpecies_LastModified, DataGridViewSettings and Settings get hand-written write
    ''' commands, and every other member gets command-builder writes. Members take implicit values
    ''' counting up from 0 in declaration order, so inserting one anywhere shifts the numeric value
    ''' of every member after it.
    ''' </summary>
    Public Enum AdapterType
        'Special Non-Standard DataAdapters
        RegUnitLocalSpecies
        ''' <summary>
        ''' Every RegUnit member, down to RegUnitMM_LocalSpecies_SpeciesPickList, maps to a
        ''' select-only adapter, so a table filled through one of them cannot be saved back with
        ''' Update.
        ''' </summary>
        RegUnitSpeciesPickList
        RegUnitAuxSpecies
        RegUnitRegistrationUnit
        RegUnitCandidatePlot
        RegUnitProjectUnit
        RegUnitMacroPlot
        RegUnitMonitoringStatus
        RegUnitSampleEvent
        RegUnitMetaData
        RegUnitMM_ProjectUnit_MacroPlot
        RegUnitMM_MonitoringStatus_SampleEvent
        RegUnitMM_SampleEvent_Protocol

        RegUnitMM_LocalSpecies_SpeciesPickList

        ''' <summary>
        ''' Unlike the RegUnit group above, these lookups through
        ''' MM_SampleEvent_ProtocolBySampleEventAndProtocol get InitDefaultAdapter, so rows they
        ''' fill can be written back through the derived commands.
        ''' </summary>
        RegistrationUnitById
        ProjectUnitById
        ProjectUnitWithAuditById

        LocalSpeciesByRegUnitId
        AuxSpeciesByRegUnit
        MasterSpeciesByGuid

        LU_LifeFormByByMSGuid
        LU_LifeFormByLifeFormGuid

        MM_LocalSpeciesPickListByRegId
        SpeciesPickListByRegId

        CandidatePlotByRegId
        CandidatePlotByProjUnit

        MM_ProjectUnitMacroPlotByProjUnitAndMacroPlot
        MacroPlotByMacroPlot
        MacroPlotWithAuditByMacroPlot

        MetaDataByProjUnit

        MonitoringStatusByProjUnit

        MM_MonitoringStatus_SampleEventByProjUnitAndSampleEvent
        SampleEventByMacroPlot
        SampleEventWithAuditByMacroPlot

        MM_SampleEvent_ProtocolBySampleEventAndProtocol

        'By Method Id
        SampleAttributeByMethod
        MethodAttributeMyMethod
        LU_DataLevelByMethod
        LU_UnitByMethod
        LU_DataTypeByMethod
        MethodAttributeCodeByMethod
        SampleAttributeCodeByMethod
        MethodbyMethod
        MethodVersionByMethod
        MM_Method_ReferenceByMethod
        MM_OrganizationMethodByMethod
        OrganizationByMethod
        OrganizationGroupByMethod
        MM_Protocol_MethodByMethod

        'By Protocol ID
        ProtocolByProtocol
        MM_Project_ProtocolByProtocol
        ProjectByProtocol
        ProgramByProtocol
        LU_ContactByProtocol
        ProtocolVersionByProtocol

        'Reference by Method ID
        Reference_BookByMethod
        Reference_JournalByMethod
        Reference_WebsiteByMethod
        LU_ShapeByMethod

        'ExportImport
        ExportImportSampleRow
        ''' <summary>
        ''' The four unfiltered ExportImport members get derived write commands, while the four "By"
        ''' members after them get select-only adapters.
        ''' </summary>
        ExportImportAttributeRow
        ExportImportSampleData
        ExportImportAttributeData
        ExportImportSampleRowBySampleRowId
        ExportImportAttributeRowByAttributeRowId
        ExportImportSampleDataBySampleEventGUID
        ExportImportAttributeDataBySampleRowId

        'Reports
        PlotReport
        ''' <summary>
        ''' The three report members get select-only adapters and support Fill but not Update.
        ''' </summary>
        MacroplotReport
        ProjectUnitAssignmentReport

        'Standard One to One
        Schema_Version
        ''' <summary>
        ''' In this group every member uses InitDefaultAdapter except Schema_Version,
        ''' MasterSpecies_LastModified, DataGridViewSettings and Settings, which get explicit
        ''' command texts and parameters.
        ''' </summary>
        LU_LifeCycle
        LU_LifeForm
        LocalSpecies
        SpeciesPickList
        MasterSpecies
        AuxSpecies
        MM_LocalSpecies_SpeciesPickList
        RegistrationUnit
        CandidatePlot
        LU_MacroPlot_Type
        ProjectUnit
        MacroPlot
        MonitoringStatus
        SampleEvent
        MetaData
        MM_ProjectUnit_MacroPlot
        MM_MonitoringStatus_SampleEvent
        MM_SampleEvent_Protocol
        FuelConstants_CWD
        FuelConstants_DL
        FuelConstants_ExpDL
        FuelConstants_FWD
        FuelConstants_Veg
        MasterSpecies_LastModified
        DataGridViewSettings
        Settings

        'SampleAttributes
        LU_Contact
        ''' <summary>
        ''' Every member of this group maps one-to-one onto a select with command-builder writes.
        ''' </summary>
        LU_DataLevel
        LU_DataType
        LU_Shape
        LU_Unit
        Method
        MethodAttribute
        MethodAttributeCode
        MethodVersion
        MM_Method_Reference
        MM_Organization_Method
        MM_Project_Protocol
        MM_Protocol_Method
        Organization
        OrganizationGroup
        Program
        Project
        Protocol
        ProtocolVersion
        Reference_Book
        Reference_Journal
        Reference_WebSite
        SampleAttribute
        SampleAttributeCode
    End Enum
    ''' <summary>
    ''' Returns a new adapter on each call; nothing here keeps a reference to it, so the caller owns
    ''' it and its commands. The result is assigned through the function name, so a value with no
    ''' matching Case, which can only come from casting an integer outside the declared members,
    ''' returns Nothing. No select parameters are added here, so any parameter a select text names
    ''' must be added to SelectCommand.Parameters by the caller before Fill.
    ''' </summary>
    Public Function CreateDataAdapter(ByVal adapter As AdapterType, ByVal connection As SqlCeConnection) As SqlCeDataAdapter
        ' Exactly one branch runs for any declared member, and each branch assigns the function
        ' result once before any extra parameter setup on it.
        Select Case adapter
            Case AdapterType.RegUnitLocalSpecies
                ' Select-only: no update, insert or delete command is set, so calling Update on
                ' the filled table while it holds pending changes makes the adapter throw.
                CreateDataAdapter = InitAdapter(connection, SqlCEQuery.Sel_RegUnitLocalSpecies)
            Case AdapterType.RegUnitSpeciesPickList
                CreateDataAdapter = InitAdapter(connection, SqlCEQuery.Sel_RegUnitSpeciesPickList)
            Case AdapterType.RegUnitAuxSpecies
                CreateDataAdapter = InitAdapter(connection, SqlCEQuery.Sel_RegUnitAuxSpecies)
            Case AdapterType.RegUnitRegistrationUnit
                CreateDataAdapter = InitAdapter(connection, SqlCEQuery.Sel_RegUnitRegistrationUnit)
            Case AdapterType.RegUnitCandidatePlot
                CreateDataAdapter = InitAdapter(connection, SqlCEQuery.Sel_RegUnitCandidatePlot)
            Case AdapterType.RegUnitProjectUnit
                CreateDataAdapter = InitAdapter(connection, SqlCEQuery.Sel_RegUnitProjectUnit)
            Case AdapterType.RegUnitMacroPlot
                CreateDataAdapter = InitAdapter(connection, SqlCEQuery.Sel_RegUnitMacroPlot)
            Case AdapterType.RegUnitMonitoringStatus
                CreateDataAdapter = InitAdapter(connection, SqlCEQuery.Sel_RegUnitMonitoringStatus)
            Case AdapterType.RegUnitSampleEvent
                CreateDataAdapter = InitAdapter(connection, SqlCEQuery.Sel_RegUnitSampleEvent)
            Case AdapterType.RegUnitMetaData
                CreateDataAdapter = InitAdapter(connection, SqlCEQuery.Sel_RegUnitMetaData)
            Case AdapterType.RegUnitMM_ProjectUnit_MacroPlot
                CreateDataAdapter = InitAdapter(connection, SqlCEQuery.Sel_RegUnitMM_ProjectUnit_MacroPlot)
            Case AdapterType.RegUnitMM_MonitoringStatus_SampleEvent
                CreateDataAdapter = InitAdapter(connection, SqlCEQuery.Sel_RegUnitMM_MonitoringStatus_SampleEvent)
            Case AdapterType.RegUnitMM_SampleEvent_Protocol
                CreateDataAdapter = InitAdapter(connection, SqlCEQuery.Sel_RegUnitMM_SampleEvent_Protocol)
            Case AdapterType.RegUnitMM_LocalSpecies_SpeciesPickList
                CreateDataAdapter = InitAdapter(connection, SqlCEQuery.Sel_RegUnitMM_LocalSpecies_SpeciesPickList)
            Case AdapterType.RegistrationUnitById
                ' From here the lookups use InitDefaultAdapter. The command builder derives the
                ' write commands from the select, which works only when the select reads a single
                ' table and, for update and delete, returns key column information.
                CreateDataAdapter = InitDefaultAdapter(connection, SqlCEQuery.Sel_RegistrationUnitById)
            Case AdapterType.ProjectUnitById
                CreateDataAdapter = InitDefaultAdapter(connection, SqlCEQuery.Sel_ProjectUnitById)
            Case AdapterType.ProjectUnitWithAuditById
                CreateDataAdapter = InitDefaultAdapter(connection, SqlCEQuery.Sel_ProjectUnitWithAuditById)
            Case AdapterType.LocalSpeciesByRegUnitId
                ' The enum member LocalSpeciesByRegUnitId maps to the constant
                ' Sel_LocalSpeciesByRegUnit; the two names differ, so search by the constant when
                ' tracing the query.
                CreateDataAdapter = InitDefaultAdapter(connection, SqlCEQuery.Sel_LocalSpeciesByRegUnit)
            Case AdapterType.AuxSpeciesByRegUnit
                CreateDataAdapter = InitDefaultAdapter(connection, SqlCEQuery.Sel_AuxSpeciesByRegUnit)
            Case AdapterType.MasterSpeciesByGuid
                CreateDataAdapter = InitDefaultAdapter(connection, SqlCEQuery.Sel_MasterSpeciesByGuid)
            Case AdapterType.LU_LifeFormByByMSGuid
                CreateDataAdapter = InitDefaultAdapter(connection, SqlCEQuery.Sel_LU_LifeFormByByMSGuid)
            Case AdapterType.LU_LifeFormByLifeFormGuid
                CreateDataAdapter = InitDefaultAdapter(connection, SqlCEQuery.Sel_LU_LifeFormByLifeFormGuid)
            Case AdapterType.MM_LocalSpeciesPickListByRegId
                CreateDataAdapter = InitDefaultAdapter(connection, SqlCEQuery.Sel_MM_LocalSpeciesPickListByRegId)
            Case AdapterType.SpeciesPickListByRegId
                CreateDataAdapter = InitDefaultAdapter(connection, SqlCEQuery.Sel_SpeciesPickListByRegId)
            Case AdapterType.CandidatePlotByRegId
                CreateDataAdapter = InitDefaultAdapter(connection, SqlCEQuery.Sel_CandidatePlotByRegId)
            Case AdapterType.CandidatePlotByProjUnit
                CreateDataAdapter = InitDefaultAdapter(connection, SqlCEQuery.Sel_CandidatePlotByProjUnit)
            Case AdapterType.MM_ProjectUnitMacroPlotByProjUnitAndMacroPlot
                CreateDataAdapter = InitDefaultAdapter(connection, SqlCEQuery.Sel_MM_ProjectUnitMacroPlotByProjUnitAndMacroPlot)
            Case AdapterType.MacroPlotByMacroPlot
                CreateDataAdapter = InitDefaultAdapter(connection, SqlCEQuery.Sel_MacroPlotByMacroPlot)
            Case AdapterType.MacroPlotWithAuditByMacroPlot
                CreateDataAdapter = InitDefaultAdapter(connection, SqlCEQuery.Sel_MacroPlotWithAuditByMacroPlot)
            Case AdapterType.MetaDataByProjUnit
                CreateDataAdapter = InitDefaultAdapter(connection, SqlCEQuery.Sel_MetaDataByProjUnit)
            Case AdapterType.MonitoringStatusByProjUnit
                CreateDataAdapter = InitDefaultAdapter(connection, SqlCEQuery.Sel_MonitoringStatusByProjUnit)
            Case AdapterType.MM_MonitoringStatus_SampleEventByProjUnitAndSampleEvent
                CreateDataAdapter = InitDefaultAdapter(connection, SqlCEQuery.Sel_MM_MonitoringStatus_SampleEventByProjUnitAndSampleEvent)
            Case AdapterType.SampleEventByMacroPlot
                CreateDataAdapter = InitDefaultAdapter(connection, SqlCEQuery.Sel_SampleEventByMacroPlot)
            Case AdapterType.SampleEventWithAuditByMacroPlot
                CreateDataAdapter = InitDefaultAdapter(connection, SqlCEQuery.Sel_SampleEventWithAuditByMacroPlot)
            Case AdapterType.MM_SampleEvent_ProtocolBySampleEventAndProtocol
                CreateDataAdapter = InitDefaultAdapter(connection, SqlCEQuery.Sel_MM_SampleEvent_ProtocolBySampleEventAndProtocol)

            ' The by-method, by-protocol and reference lookups all build derived write commands
            ' the same way as the lookups above.
            Case AdapterType.SampleAttributeByMethod
                CreateDataAdapter = InitDefaultAdapter(connection, SqlCEQuery.Sel_SampleAttributeByMethod)
            Case AdapterType.MethodAttributeMyMethod
                CreateDataAdapter = InitDefaultAdapter(connection, SqlCEQuery.Sel_MethodAttributeMyMethod)
            Case AdapterType.LU_DataLevelByMethod
                CreateDataAdapter = InitDefaultAdapter(connection, SqlCEQuery.Sel_LU_DataLevelByMethod)
            Case AdapterType.LU_UnitByMethod
                CreateDataAdapter = InitDefaultAdapter(connection, SqlCEQuery.Sel_LU_UnitByMethod)
            Case AdapterType.LU_DataTypeByMethod
                CreateDataAdapter = InitDefaultAdapter(connection, SqlCEQuery.Sel_LU_DataTypeByMethod)
            Case AdapterType.MethodAttributeCodeByMethod
                CreateDataAdapter = InitDefaultAdapter(connection, SqlCEQuery.Sel_MethodAttributeCodeByMethod)
            Case AdapterType.SampleAttributeCodeByMethod
                CreateDataAdapter = InitDefaultAdapter(connection, SqlCEQuery.Sel_SampleAttributeCodeByMethod)
            Case AdapterType.MethodbyMethod
                CreateDataAdapter = InitDefaultAdapter(connection, SqlCEQuery.Sel_MethodbyMethod)
            Case AdapterType.MethodVersionByMethod
                CreateDataAdapter = InitDefaultAdapter(connection, SqlCEQuery.Sel_MethodVersionByMethod)
            Case AdapterType.MM_Method_ReferenceByMethod
                CreateDataAdapter = InitDefaultAdapter(connection, SqlCEQuery.Sel_MM_Method_ReferenceByMethod)
            Case AdapterType.MM_OrganizationMethodByMethod
                CreateDataAdapter = InitDefaultAdapter(connection, SqlCEQuery.Sel_MM_OrganizationMethodByMethod)
            Case AdapterType.OrganizationByMethod
                CreateDataAdapter = InitDefaultAdapter(connection, SqlCEQuery.Sel_OrganizationByMethod)
            Case AdapterType.OrganizationGroupByMethod
                CreateDataAdapter = InitDefaultAdapter(connection, SqlCEQuery.Sel_OrganizationGroupByMethod)
            Case AdapterType.MM_Protocol_MethodByMethod
                CreateDataAdapter = InitDefaultAdapter(connection, SqlCEQuery.Sel_MM_Protocol_MethodByMethod)

            Case AdapterType.ProtocolByProtocol
                CreateDataAdapter = InitDefaultAdapter(connection, SqlCEQuery.Sel_ProtocolByProtocol)
            Case AdapterType.MM_Project_ProtocolByProtocol
                CreateDataAdapter = InitDefaultAdapter(connection, SqlCEQuery.Sel_MM_Project_ProtocolByProtocol)
            Case AdapterType.ProjectByProtocol
                CreateDataAdapter = InitDefaultAdapter(connection, SqlCEQuery.Sel_ProjectByProtocol)
            Case AdapterType.ProgramByProtocol
                CreateDataAdapter = InitDefaultAdapter(connection, SqlCEQuery.Sel_ProgramByProtocol)
            Case AdapterType.LU_ContactByProtocol
                CreateDataAdapter = InitDefaultAdapter(connection, SqlCEQuery.Sel_LU_ContactByProtocol)
            Case AdapterType.ProtocolVersionByProtocol
                CreateDataAdapter = InitDefaultAdapter(connection, SqlCEQuery.Sel_ProtocolVersionByProtocol)

            Case AdapterType.Reference_BookByMethod
                CreateDataAdapter = InitDefaultAdapter(connection, SqlCEQuery.Sel_Reference_BookByMethod)
            Case AdapterType.Reference_JournalByMethod
                CreateDataAdapter = InitDefaultAdapter(connection, SqlCEQuery.Sel_Reference_JournalByMethod)
            Case AdapterType.Reference_WebsiteByMethod
                CreateDataAdapter = InitDefaultAdapter(connection, SqlCEQuery.Sel_Reference_WebsiteByMethod)
            Case AdapterType.LU_ShapeByMethod
                CreateDataAdapter = InitDefaultAdapter(connection, SqlCEQuery.Sel_LU_ShapeByMethod)
            Case AdapterType.ExportImportSampleRow
                ' The four unfiltered ExportImport tables can be saved back through derived
                ' commands.
                CreateDataAdapter = InitDefaultAdapter(connection, SqlCEQuery.Sel_ExportImportSampleRow)
            Case AdapterType.ExportImportAttributeRow
                CreateDataAdapter = InitDefaultAdapter(connection, SqlCEQuery.Sel_ExportImportAttributeRow)
            Case AdapterType.ExportImportSampleData
                CreateDataAdapter = InitDefaultAdapter(connection, SqlCEQuery.Sel_ExportImportSampleData)
            Case AdapterType.ExportImportAttributeData
                CreateDataAdapter = InitDefaultAdapter(connection, SqlCEQuery.Sel_ExportImportAttributeData)
            Case AdapterType.ExportImportSampleRowBySampleRowId
                ' The filtered ExportImport variants switch to select-only adapters, so changes
                ' made to rows they fill cannot be saved through the adapter returned here.
                CreateDataAdapter = InitAdapter(connection, SqlCEQuery.Sel_ExportImportSampleRowBySampleRowId)
            Case AdapterType.ExportImportAttributeRowByAttributeRowId
                CreateDataAdapter = InitAdapter(connection, SqlCEQuery.Sel_ExportImportAttributeRowByAttributeRowId)
            Case AdapterType.ExportImportSampleDataBySampleEventGUID
                CreateDataAdapter = InitAdapter(connection, SqlCEQuery.Sel_ExportImportSampleDataBySampleEventGUID)
            Case AdapterType.ExportImportAttributeDataBySampleRowId
                CreateDataAdapter = InitAdapter(connection, SqlCEQuery.Sel_ExportImportAttributeDataBySampleRowId)
            Case AdapterType.PlotReport
                ' Report queries likewise get no write commands, so they may join several tables
                ' without tripping the command builder.
                CreateDataAdapter = InitAdapter(connection, SqlCEQuery.Sel_PlotReport)
            Case AdapterType.MacroplotReport
                CreateDataAdapter = InitAdapter(connection, SqlCEQuery.Sel_MacroplotReport)
            Case AdapterType.ProjectUnitAssignmentReport
                CreateDataAdapter = InitAdapter(connection, SqlCEQuery.Sel_ProjectUnitAssignmentReport)
            Case AdapterType.Schema_Version
                ' The lines after this rely on Ins_SchemaVersion being non-empty, because
                ' InitAdapter creates InsertCommand only for a non-empty text.
                CreateDataAdapter = InitAdapter(connection, SqlCEQuery.Sel_SchemaVersion, SqlCEQuery.Upd_SchemaVersion, SqlCEQuery.Ins_SchemaVersion, SqlCEQuery.Del_SchemaVersion)
                ' SourceColumn makes Update copy each value from the inserted DataRow's column of
                ' that name, and each parameter name has to match a placeholder in the insert
                ' text. Only the insert command gets parameters here; the update and delete
                ' commands run with none added.
                CreateDataAdapter.InsertCommand.Parameters.Add("@Schema_GUID", SqlDbType.UniqueIdentifier).SourceColumn = "Schema_GUID"
                CreateDataAdapter.InsertCommand.Parameters.Add("@Schema_Name", SqlDbType.NVarChar).SourceColumn = "Schema_Name"
                CreateDataAdapter.InsertCommand.Parameters.Add("@Schema_Version", SqlDbType.NVarChar).SourceColumn = "Schema_Version"
            Case AdapterType.LU_LifeCycle
                ' Plain one-to-one tables use the command builder; each of these selects must read
                ' one table with a key for update and delete to be derivable.
                CreateDataAdapter = InitDefaultAdapter(connection, SqlCEQuery.Sel_LU_LifeCycle)
            Case AdapterType.LU_LifeForm
                CreateDataAdapter = InitDefaultAdapter(connection, SqlCEQuery.Sel_LU_LifeForm)
            Case AdapterType.LocalSpecies
                CreateDataAdapter = InitDefaultAdapter(connection, SqlCEQuery.Sel_LocalSpecies)
            Case AdapterType.SpeciesPickList
                CreateDataAdapter = InitDefaultAdapter(connection, SqlCEQuery.Sel_SpeciesPickList)
            Case AdapterType.MasterSpecies
                CreateDataAdapter = InitDefaultAdapter(connection, SqlCEQuery.Sel_MasterSpecies)
            Case AdapterType.AuxSpecies
                CreateDataAdapter = InitDefaultAdapter(connection, SqlCEQuery.Sel_AuxSpecies)
            Case AdapterType.MM_LocalSpecies_SpeciesPickList
                CreateDataAdapter = InitDefaultAdapter(connection, SqlCEQuery.Sel_MM_LocalSpecies_SpeciesPickList)
            Case AdapterType.RegistrationUnit
                CreateDataAdapter = InitDefaultAdapter(connection, SqlCEQuery.Sel_RegistrationUnit)
            Case AdapterType.CandidatePlot
                CreateDataAdapter = InitDefaultAdapter(connection, SqlCEQuery.Sel_CandidatePlot)
            Case AdapterType.LU_MacroPlot_Type
                CreateDataAdapter = InitDefaultAdapter(connection, SqlCEQuery.Sel_LU_MacroPlot_Type)
            Case AdapterType.ProjectUnit
                CreateDataAdapter = InitDefaultAdapter(connection, SqlCEQuery.Sel_ProjectUnit)
            Case AdapterType.MacroPlot
                CreateDataAdapter = InitDefaultAdapter(connection, SqlCEQuery.Sel_MacroPlot)
            Case AdapterType.MonitoringStatus
                CreateDataAdapter = InitDefaultAdapter(connection, SqlCEQuery.Sel_MonitoringStatus)
            Case AdapterType.SampleEvent
                CreateDataAdapter = InitDefaultAdapter(connection, SqlCEQuery.Sel_SampleEvent)
            Case AdapterType.MetaData
                CreateDataAdapter = InitDefaultAdapter(connection, SqlCEQuery.Sel_MetaData)
            Case AdapterType.MM_ProjectUnit_MacroPlot
                CreateDataAdapter = InitDefaultAdapter(connection, SqlCEQuery.Sel_MM_ProjectUnit_MacroPlot)
            Case AdapterType.MM_MonitoringStatus_SampleEvent
                CreateDataAdapter = InitDefaultAdapter(connection, SqlCEQuery.Sel_MM_MonitoringStatus_SampleEvent)
            Case AdapterType.MM_SampleEvent_Protocol
                CreateDataAdapter = InitDefaultAdapter(connection, SqlCEQuery.Sel_MM_SampleEvent_Protocol)
            Case AdapterType.FuelConstants_CWD
                CreateDataAdapter = InitDefaultAdapter(connection, SqlCEQuery.Sel_FuelConstants_CWD)
            Case AdapterType.FuelConstants_DL
                CreateDataAdapter = InitDefaultAdapter(connection, SqlCEQuery.Sel_FuelConstants_DL)
            Case AdapterType.FuelConstants_ExpDL
                CreateDataAdapter = InitDefaultAdapter(connection, SqlCEQuery.Sel_FuelConstants_ExpDL)
            Case AdapterType.FuelConstants_FWD
                CreateDataAdapter = InitDefaultAdapter(connection, SqlCEQuery.Sel_FuelConstants_FWD)
            Case AdapterType.FuelConstants_Veg
                CreateDataAdapter = InitDefaultAdapter(connection, SqlCEQuery.Sel_FuelConstants_Veg)
            Case AdapterType.MasterSpecies_LastModified
                CreateDataAdapter = InitAdapter(connection, SqlCEQuery.Sel_MasterSpecies_LastModified, SqlCEQuery.Upd_MasterSpecies_LastModified, SqlCEQuery.Ins_MasterSpecies_LastModified, SqlCEQuery.Del_MasterSpecies_LastModified)
                ' A single DateTime parameter bound to the modify_date column. As with
                ' Schema_Version, the update and delete commands receive no parameters here.
                CreateDataAdapter.InsertCommand.Parameters.Add("@modify_date", SqlDbType.DateTime).SourceColumn = "modify_date"
            Case AdapterType.DataGridViewSettings
                CreateDataAdapter = InitAdapter(connection, SqlCEQuery.Sel_DataGridViewSettings, SqlCEQuery.Upd_DataGridViewSettings, SqlCEQuery.Ins_DataGridViewSettings, SqlCEQuery.Del_DataGridViewSettings)
                ' Insert and update get the same six parameters in the same order, while delete
                ' gets only table_name and column_name. For example, updating a row with
                ' display_index 3 and column_width 120 sends 3 and 120 as @display_index and
                ' @column_width, along with the row's four text columns.
                CreateDataAdapter.InsertCommand.Parameters.Add("@visible_yn", SqlDbType.NVarChar).SourceColumn = "visible_yn"
                CreateDataAdapter.InsertCommand.Parameters.Add("@frozen_yn", SqlDbType.NVarChar).SourceColumn = "frozen_yn"
                ' Only display_index and column_width are Int; visible_yn and frozen_yn are sent
                ' as NVarChar text.
                CreateDataAdapter.InsertCommand.Parameters.Add("@display_index", SqlDbType.Int).SourceColumn = "display_index"
                CreateDataAdapter.InsertCommand.Parameters.Add("@column_width", SqlDbType.Int).SourceColumn = "column_width"
                CreateDataAdapter.InsertCommand.Parameters.Add("@table_name", SqlDbType.NVarChar).SourceColumn = "table_name"
                CreateDataAdapter.InsertCommand.Parameters.Add("@column_name", SqlDbType.NVarChar).SourceColumn = "column_name"
                CreateDataAdapter.UpdateCommand.Parameters.Add("@visible_yn", SqlDbType.NVarChar).SourceColumn = "visible_yn"
                CreateDataAdapter.UpdateCommand.Parameters.Add("@frozen_yn", SqlDbType.NVarChar).SourceColumn = "frozen_yn"
                CreateDataAdapter.UpdateCommand.Parameters.Add("@display_index", SqlDbType.Int).SourceColumn = "display_index"
                CreateDataAdapter.UpdateCommand.Parameters.Add("@column_width", SqlDbType.Int).SourceColumn = "column_width"
                CreateDataAdapter.UpdateCommand.Parameters.Add("@table_name", SqlDbType.NVarChar).SourceColumn = "table_name"
                CreateDataAdapter.UpdateCommand.Parameters.Add("@column_name", SqlDbType.NVarChar).SourceColumn = "column_name"
                ' The delete command binds only the two name columns, so nothing else in the row
                ' affects which record it targets.
                CreateDataAdapter.DeleteCommand.Parameters.Add("@table_name", SqlDbType.NVarChar).SourceColumn = "table_name"
                CreateDataAdapter.DeleteCommand.Parameters.Add("@column_name", SqlDbType.NVarChar).SourceColumn = "column_name"
            Case AdapterType.Settings
                CreateDataAdapter = InitAdapter(connection, SqlCEQuery.Sel_Settings, SqlCEQuery.Upd_Settings, SqlCEQuery.Ins_Settings, SqlCEQuery.Del_Settings)
                ' Settings rows carry three key columns and three value columns, all NVarChar.
                ' Only the insert command is parameterized here, so the update and delete texts
                ' run with no parameters added.
                CreateDataAdapter.InsertCommand.Parameters.Add("@key1", SqlDbType.NVarChar).SourceColumn = "key1"
                CreateDataAdapter.InsertCommand.Parameters.Add("@key2", SqlDbType.NVarChar).SourceColumn = "key2"
                CreateDataAdapter.InsertCommand.Parameters.Add("@key3", SqlDbType.NVarChar).SourceColumn = "key3"
                CreateDataAdapter.InsertCommand.Parameters.Add("@val1", SqlDbType.NVarChar).SourceColumn = "val1"
                CreateDataAdapter.InsertCommand.Parameters.Add("@val2", SqlDbType.NVarChar).SourceColumn = "val2"
                CreateDataAdapter.InsertCommand.Parameters.Add("@val3", SqlDbType.NVarChar).SourceColumn = "val3"
            Case AdapterType.LU_Contact
                ' The remaining tables all use derived write commands built from their plain
                ' selects.
                CreateDataAdapter = InitDefaultAdapter(connection, SqlCEQuery.Sel_LU_Contact)
            Case AdapterType.LU_DataLevel
                CreateDataAdapter = InitDefaultAdapter(connection, SqlCEQuery.Sel_LU_DataLevel)
            Case AdapterType.LU_DataType
                CreateDataAdapter = InitDefaultAdapter(connection, SqlCEQuery.Sel_LU_DataType)
            Case AdapterType.LU_Shape
                CreateDataAdapter = InitDefaultAdapter(connection, SqlCEQuery.Sel_LU_Shape)
            Case AdapterType.LU_Unit
                CreateDataAdapter = InitDefaultAdapter(connection, SqlCEQuery.Sel_LU_Unit)
            Case AdapterType.Method
                CreateDataAdapter = InitDefaultAdapter(connection, SqlCEQuery.Sel_Method)
            Case AdapterType.MethodAttribute
                CreateDataAdapter = InitDefaultAdapter(connection, SqlCEQuery.Sel_MethodAttribute)
            Case AdapterType.MethodAttributeCode
                CreateDataAdapter = InitDefaultAdapter(connection, SqlCEQuery.Sel_MethodAttributeCode)
            Case AdapterType.MethodVersion
                CreateDataAdapter = InitDefaultAdapter(connection, SqlCEQuery.Sel_MethodVersion)
            Case AdapterType.MM_Method_Reference
                CreateDataAdapter = InitDefaultAdapter(connection, SqlCEQuery.Sel_MM_Method_Reference)
            Case AdapterType.MM_Organization_Method
                CreateDataAdapter = InitDefaultAdapter(connection, SqlCEQuery.Sel_MM_Organization_Method)
            Case AdapterType.MM_Project_Protocol
                CreateDataAdapter = InitDefaultAdapter(connection, SqlCEQuery.Sel_MM_Project_Protocol)
            Case AdapterType.MM_Protocol_Method
                CreateDataAdapter = InitDefaultAdapter(connection, SqlCEQuery.Sel_MM_Protocol_Method)
            Case AdapterType.Organization
                CreateDataAdapter = InitDefaultAdapter(connection, SqlCEQuery.Sel_Organization)
            Case AdapterType.OrganizationGroup
                CreateDataAdapter = InitDefaultAdapter(connection, SqlCEQuery.Sel_OrganizationGroup)
            Case AdapterType.Program
                CreateDataAdapter = InitDefaultAdapter(connection, SqlCEQuery.Sel_Program)
            Case AdapterType.Project
                CreateDataAdapter = InitDefaultAdapter(connection, SqlCEQuery.Sel_Project)
            Case AdapterType.Protocol
                CreateDataAdapter = InitDefaultAdapter(connection, SqlCEQuery.Sel_Protocol)
            Case AdapterType.ProtocolVersion
                CreateDataAdapter = InitDefaultAdapter(connection, SqlCEQuery.Sel_ProtocolVersion)
            Case AdapterType.Reference_Book
                CreateDataAdapter = InitDefaultAdapter(connection, SqlCEQuery.Sel_Reference_Book)
            Case AdapterType.Reference_Journal
                CreateDataAdapter = InitDefaultAdapter(connection, SqlCEQuery.Sel_Reference_Journal)
            Case AdapterType.Reference_WebSite
                CreateDataAdapter = InitDefaultAdapter(connection, SqlCEQuery.Sel_Reference_WebSite)
            Case AdapterType.SampleAttribute
                CreateDataAdapter = InitDefaultAdapter(connection, SqlCEQuery.Sel_SampleAttribute)
            Case AdapterType.SampleAttributeCode
                CreateDataAdapter = InitDefaultAdapter(connection, SqlCEQuery.Sel_SampleAttributeCode)
        End Select
    End Function
    ''' <summary>
    ''' Creates an adapter whose only command is the select, bound to the given connection; the
    ''' connection is neither opened nor checked here. Fill opens a closed connection and closes it
    ''' again afterwards, so callers need not manage the connection for reads. CreateDataAdapter
    ''' calls this directly for read-only adapters, and InitDefaultAdapter uses it as its first
    ''' step.
    ''' </summary>
    Public Function InitAdapter(ByVal connection As SqlCeConnection, ByVal selectText As String) As SqlCeDataAdapter
        Dim adapter As New SqlCeDataAdapter
        ' A new SqlCeCommand defaults to CommandType.Text, so selectText is run as a SQL
        ' statement.
        adapter.SelectCommand = New SqlCeCommand(selectText, connection)
        Return adapter
    End Function
    ''' <summary>
    ''' Builds the select adapter, attaches a SqlCeCommandBuilder and copies its three generated
    ''' write commands onto the adapter. The builder works from the select's result schema, so the
    ''' select must be runnable against the database at this point. Failures caused by a multi-table
    ''' select, or by one without key columns, surface here inside CreateDataAdapter rather than
    ''' later at Update.
    ''' </summary>
    Public Function InitDefaultAdapter(ByVal connection As SqlCeConnection, ByVal selectText As String) As SqlCeDataAdapter
        ' Reuses the select-only builder so both paths bind the select to the connection the same
        ' way.
        Dim adapter As SqlCeDataAdapter = InitAdapter(connection, selectText)
        ' Setting DataAdapter ties the builder to this adapter's SelectCommand, which is why it
        ' has to happen before the Get calls below.
        Dim commandBuilder As New SqlCeCommandBuilder
        commandBuilder.DataAdapter = adapter
        adapter.UpdateCommand = commandBuilder.GetUpdateCommand
        adapter.InsertCommand = commandBuilder.GetInsertCommand
        adapter.DeleteCommand = commandBuilder.GetDeleteCommand
        Return adapter
    End Function
    ''' <summary>
    ''' Builds an adapter from explicit texts for all four commands, each created with the same
    ''' connection. A write text that is Nothing or empty leaves that command unset; an empty delete
    ''' text, for example, gives an adapter that can insert and update but not delete. No parameters
    ''' are created here, so callers add them by name afterwards, as CreateDataAdapter does.
    ''' </summary>
    Public Function InitAdapter(ByVal connection As SqlCeConnection, ByVal selectText As String, _
        ByVal updateText As String, ByVal insertText As String, ByVal deleteText As String) As SqlCeDataAdapter
        Dim adapter As New SqlCeDataAdapter
        adapter.SelectCommand = New SqlCeCommand(selectText, connection)
        Try
            ' Each write command is created independently, so any combination of the three texts
            ' may be supplied.
            If Not String.IsNullOrEmpty(updateText) Then adapter.UpdateCommand = New SqlCeCommand(updateText, connection)
            If Not String.IsNullOrEmpty(insertText) Then adapter.InsertCommand = New SqlCeCommand(insertText, connection)
            If Not String.IsNullOrEmpty(deleteText) Then adapter.DeleteCommand = New SqlCeCommand(deleteText, connection)
        Catch ex As Exception
            ' In the Catch path all three write commands are created from their texts without the
            ' emptiness checks.
            adapter.UpdateCommand = New SqlCeCommand(updateText, connection)
            adapter.InsertCommand = New SqlCeCommand(insertText, connection)
            adapter.DeleteCommand = New SqlCeCommand(deleteText, connection)
            ' Shows the exception text followed by the select text, then falls through so the
            ' adapter is returned whether or not the Try block failed.
            MessageBox.Show(ex.ToString & ": " & selectText)
        End Try
        Return adapter
    End Function
End Module
