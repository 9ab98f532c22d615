' Declares the contract that a PELTALIN data instance fulfils. It exposes connection and identity
' details, a shared typed dataset, and a link to a separate protocol data instance. It also lists
' operations to fill, update and delete data, replace species GUIDs, batch-create plots, import
' and export, run raw SQL and build report tables. Rows from the protocol-side PMDataSet appear as
' parameters, so implementations work with both datasets together.
Imports PELTALIN.Utilities
Imports PELTALIN.DataAccessModule.ProtocolManagerDataAccess

Namespace PELTALINDataAccess
    ''' <summary>
    ''' This interface define the methods and properties for FFIdata access classes.
    ''' </summary>
    ''' <remarks></remarks>
    Public Interface IDataInstance

        ''' <summary>
        ''' The PELTALINDataSet shared by the Fill and Update methods. Most Update methods take no table
        ''' argument, so the rows they save must come from instance state such as this set.
        ''' </summary>
        Property DataSet() As PELTALINDataSet
        ''' <summary>
        ''' The last-modified pair is split into a read that returns one untyped DataRow and a write
        ''' that reports its outcome as a Boolean.
        ''' </summary>
        Function GetLastModified() As DataRow
        Function UpdateLastModified() As Boolean

        ''' <summary>
        ''' This property is settable, unlike the connection details below. It is the link to the
        ''' protocol instance, whose DataSet is the PMDataSet type that the MethodRow parameters
        ''' further down belong to.
        ''' </summary>
        Property ProtocolDataInstance() As IPMDataInstance
        ''' <summary>
        ''' These identity and connection members are read-only, so an instance's server, database
        ''' and user are fixed from the caller's side. ConnectionString is declared as a function
        ''' here, but as a property on IDatabaseInfoObject.
        ''' </summary>
        ReadOnly Property UserID() As String
        ReadOnly Property ServerInstanceName() As String
        ReadOnly Property DatabaseName() As String

        ReadOnly Property DataTableFactory() As DataTableTableAdapterFactory

        ''' <summary>
        ''' Key and field names are exposed as strings, so callers get column names from the
        ''' instance instead of hard-coding them.
        ''' </summary>
        ReadOnly Property AttributePrimaryKeyName() As String
        ReadOnly Property AttributeSampleForeignKeyName() As String
        ReadOnly Property SampleDataPrimaryKeyName() As String
        ReadOnly Property DataInstanceType() As String
        ReadOnly Property AttributeRowGuidField() As String
        Function ConnectionString() As String

        'File Menu
        Function GlobalSpeciesReplacement(ByVal oldSpeciesGuid As Guid, ByVal newSpeciesGuid As Guid, ByVal RegistrationUnit As Guid) As Integer

        ''' <summary>
        ''' This has the same signature as IDatabaseInfoObject.GetPermissions and returns a
        ''' UserAccessLevel.
        ''' </summary>
        Function GetPermissions() As UserAccessLevel

        ''Update Methods
        Sub FillRegistrationUnitTable(ByRef RegistrationUnitDataTable As PELTALINDataSet.RegistrationUnitDataTable)
        Sub FillMasterSpecies()
        ''' <summary>
        ''' Because the transaction is passed ByRef, the implementation can assign a different
        ''' transaction object back into the caller's variable.
        ''' </summary>
        Sub TrimInternalMasterSpeciesTable(ByRef transaction As IDbTransaction)
        ''' <summary>
        ''' Auditing defaults to off when the argument is omitted.
        ''' </summary>
        Sub CalculateCbiSumFields(Optional ByVal auditingEnabled As Boolean = False)
        Function UpdateFuelConstantsCWD() As Boolean
        Function UpdateFuelConstantsDL() As Boolean
        Function UpdateFuelConstantsExpDL() As Boolean
        Function UpdateFuelConstantsFWD() As Boolean
        Function UpdateFuelConstantsVeg() As Boolean
        Function UpdateLU_LifeCycle() As Boolean
        Function UpdateLU_LifeForm() As Boolean
        Function UpdateLU_MacroPlot_Type() As Boolean
        Function UpdateLocalSpecies() As Boolean
        ''' <summary>
        ''' The import, audit and date arguments are all optional. auditDate is a nullable Date that
        ''' defaults to Nothing, so callers may omit it even when auditing is on.
        ''' </summary>
        Function UpdateMacroPlot(Optional ByVal import As Boolean = False, Optional ByVal auditingEnabled As Boolean = False, Optional ByVal auditDate As Date? = Nothing) As Boolean
        Function UpdateMM_MonitoringStatus_SampleEvent(Optional ByVal auditingEnabled As Boolean = False, Optional ByVal auditDate As Date? = Nothing) As Boolean
        Function UpdateMonitoringStatus(Optional ByVal auditingEnabled As Boolean = False, Optional ByVal auditDate As Date? = Nothing) As Boolean
        Function UpdateProjectUnit(Optional ByVal import As Boolean = False, Optional ByVal auditingEnabled As Boolean = False, Optional ByVal auditDate As Date? = Nothing) As Boolean
        ''' <summary>
        ''' This method takes its own connection string argument, so a caller can save to a
        ''' connection other than this instance's ConnectionString.
        ''' </summary>
        Function UpdateRegistrationUnit(ByVal RegistrationUnitDataTable As PELTALINDataSet.RegistrationUnitDataTable, ByVal ConnectionString As String) As Boolean
        Function UpdateSampleEvent(Optional ByVal import As Boolean = False, Optional ByVal auditingEnabled As Boolean = False, Optional ByVal auditDate As Date? = Nothing) As Boolean

        'Delete Methods
        Function DeleteSampleEvent(ByVal sampleEventGuid As Guid) As Boolean
        Function DeleteRegistrationUnit(ByVal RegistrationUnitGUID As Guid) As Boolean
        Function UpdateSetting(ByVal key1 As String, ByVal key2 As String, ByVal key3 As String, ByVal val1 As String, ByVal val2 As String, ByVal val3 As String) As Boolean
        ''' <summary>
        ''' checkModifications defaults to False. The result is an Integer rather than a Boolean.
        ''' </summary>
        Function InitializeDatabaseProtocolStructure(Optional ByVal checkModifications As Boolean = False) As Integer

        ''Special processing
        Function IsSpeciesGuidInUse(ByVal speciesGuid As Guid, ByVal speciesTypeGuid As Guid) As Boolean

        Function DoesMethodHaveData(ByVal methodRow As PMDataSet.MethodRow) As Boolean
        'Take all the child records of the parent;  change the species guid and save the dataset.
        Function ReplaceGuidInMethodAndProjectUnit(ByVal methodGuid As Guid, ByVal projectUnitGuid As Guid, ByVal oldSpeciesGuid As Guid, ByVal newSpeciesGuid As Guid,
                                                   ByVal speciesTypeGUID As Guid) As Integer
        ''' <summary>
        ''' Each ReplaceGuid variant narrows the replacement to one method plus one parent record,
        ''' identified by GUID. The species type GUID is passed alongside the old and new species
        ''' GUIDs.
        ''' </summary>
        Function ReplaceGuidInMethodAndMacroPlot(ByVal methodGuid As Guid, ByVal macroPlotGuid As Guid, ByVal oldSpeciesGuid As Guid, ByVal newSpeciesGuid As Guid, ByVal speciesTypeGUID As Guid) As Integer
        Function ReplaceGuidInMethodAndSampleEvent(ByVal methodGuid As Guid, ByVal sampleEventGuid As Guid, ByVal oldSpeciesGuid As Guid, ByVal newSpeciesGuid As Guid,
                                                   ByVal speciesTypeGUID As Guid) As Integer

        'Copy Previous Sample Event data
        Sub CopyPreviousSampleEventData(ByVal oldRow As PELTALINDataSet.SampleEventRow, ByVal newSampleEventRow As PELTALINDataSet.SampleEventRow, Optional ByVal auditingEnabled As Boolean = False, Optional ByVal auditDate As Date? = Nothing)

        'DatagridviewSettings
        Function UpdateDataGridViewSettings() As Boolean

        ''' <summary>
        ''' Every numeric, date and GUID argument is nullable, so omitted values arrive as Nothing.
        ''' The protocol GUIDs arrive together as one string in protocol_GUIDS.
        ''' </summary>
        Function CreateMacroPlotBatch(ByVal registrationUnit_GUID As Guid?, ByVal projectUnit_GUID As Guid?, ByVal num_plots As Integer?, ByVal sampleEvent_Date As Date?, ByVal monitoringStatus_GUID As Guid?, ByVal start_number As Integer?,
                                ByVal increment_by As Integer?, ByVal macroPlot_Name As String, ByVal prefixSuffix As String, ByVal macroPlot_Type As String, ByVal macroPlot_Purpose As String,
                                       ByVal protocol_GUIDS As String, Optional ByVal auditingEnabled As Boolean = False, Optional ByVal auditDate As Date? = Nothing) As Integer

        'Approved Import functionality
        Function GetImport(ByVal connectionString As String, ByVal registrationUnitGuids As String, ByVal projectUnitGuids As String, ByVal macroPlotGuids As String, ByVal excludeSampleEventGuids As String) As PELTALINExportImport
        ''' <summary>
        ''' This takes the same argument list as GetImport. Registration unit, project unit and
        ''' macro plot selections and excluded sample events are each passed as one string rather
        ''' than as GUID lists.
        ''' </summary>
        Function GetExport(ByVal connectionString As String, ByVal registrationUnitGuids As String, ByVal projectUnitGuids As String, ByVal macroPlotGuids As String, ByVal excludeSampleEventGuids As String) As PELTALINExportImport


        Function ExecuteSQLAgainstDatabaseGetDataTable(ByVal MethodAttQry As String, ByVal p2 As String) As DataTable
        ''' <summary>
        ''' This reports the outcome as a Boolean and takes the connection string explicitly, unlike
        ''' the table-returning variant above.
        ''' </summary>
        Function ExecuteSQLAgainstDatabase(ByVal SQL As String, ByVal ConnectionString As String) As Boolean


        'SummaryDataSet calls
        Function GetPlotReportDataTable(ByVal registrationUnitGuid As Guid) As PELTALINSummaryDataSet.sp_PlotReportDataTable
        Function GetProjectUnitAssignmentReportDataTable(ByVal registrationUnitGuid As Guid) As PELTALINSummaryDataSet.sp_ProjectUnitAssignmentReportDataTable
        ''' <summary>
        ''' The method takes and returns the same report table type, so callers should use the
        ''' returned table.
        ''' </summary>
        Function CheckPlotReportVisited(ByVal PlotReportDT As PELTALINSummaryDataSet.sp_PlotReportDataTable) As PELTALINSummaryDataSet.sp_PlotReportDataTable

        ''' <summary>
        ''' This works on one new project unit row and one macro plot row from the PELTALINDataSet.
        ''' </summary>
        Sub ImportAndAssignMonitoringStatuses(iNewProjectUnitRow As PELTALINDataSet.ProjectUnitRow, iMacroPlotRow As PELTALINDataSet.MacroPlotRow)

        ''' <summary>
        ''' UpdateDatabase takes the same optional import, auditing and audit-date trio as the
        ''' per-table update methods.
        ''' </summary>
        Function UpdateDatabase(Optional ByVal import As Boolean = False, Optional ByVal auditingEnabled As Boolean = False, Optional ByVal auditDate As Date? = Nothing) As Boolean
        ''' <summary>
        ''' The table to test is named by a plain string.
        ''' </summary>
        Function CheckTableExists(ByVal tableName As String) As Boolean

    End Interface

End Namespace
