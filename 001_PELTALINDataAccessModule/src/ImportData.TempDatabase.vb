' Empties and refills a temporary SQL Server Compact import database whose connection string comes
' from the shared `_tmpImportDatabaseInfo` field. ClearTempDataSet builds a fixed list of DELETE
' statements and hands it to ExecuteSqlCommandList, which runs them in list order on one
' connection. WriteDatasetToTemp pushes each table of a PELTALINExportImport dataset into the same
' database through adapters made by CreateDataAdapter, then compacts the database file. Every
' method catches and logs its own exceptions instead of throwing them, so callers learn of a
' failure only through the returned 1/0 or True/False.
Imports System.Data.Sql
Imports System.Data.SqlTypes
Imports System.Data.SqlClient
Imports System.Data.OleDb
Imports System.Data.SqlServerCe
Imports PELTALIN.DataAccessModule.SqlCeDataAdapters
Imports PELTALIN.PELTALINLookUps
Imports PELTALIN.PELTALINLookUps.PELTALINLookUp
Imports PELTALIN.PELTALINStatusMonitoring
Imports PELTALIN.PELTALINConstants
Imports PELTALIN.ErrorModule
Imports PELTALIN.PickLists
Imports PELTALIN.PELTALINStatusMonitoring.PELTALINStatusMonitor

Partial Public Class ImportData

    ''' <summary>
    ''' Runs each statement of commandList in order on a single connection and returns 1 when all of
    ''' them finish, or 0 when any step throws. No transaction is opened here, so if statement three
    ''' of five fails, the first two stay applied and the last two never run. An empty list still
    ''' opens and closes the connection and returns 1.
    ''' </summary>
    Private Shared Function ExecuteSqlCommandList(ByVal myDatabaseInfo As PELTALINDataAccess.IDatabaseInfoObject, ByVal commandList As List(Of String)) As Integer
        'intialize return variable
        Dim returnNumber As Integer

        ' The Try also covers opening the connection, so a bad connection string or a missing
        ' database file yields 0 instead of an exception.
        Try
            ' Nested Using blocks dispose the command and the connection even when a statement
            ' throws partway through the list.
            Using sqlCECon As New SqlCeConnection(myDatabaseInfo.ConnectionString)
                sqlCECon.Open()
                ' One command object is reused for the whole list, and only its CommandText
                ' changes on each pass.
                Using sqlCECmd As New SqlCeCommand
                    sqlCECmd.Connection = sqlCECon

                    ' Statements run in exactly the order they appear in the list, so a caller
                    ' that depends on one table being emptied before another must order its list
                    ' that way.
                    For Each sqlCELine As String In commandList
                        sqlCECmd.CommandText = sqlCELine
                        ' The affected-row count is ignored, so a DELETE that matches no rows
                        ' still counts as success.
                        sqlCECmd.ExecuteNonQuery()
                    Next
                End Using

                ' The connection is closed before the success value is set, so 1 is reported only
                ' after the connection has shut down without error.
                sqlCECon.Close()
            End Using

            ' This line is reached only after the last statement has completed.
            returnNumber = 1

        Catch ex As System.Exception
            ' The exception is logged and swallowed here, so it never reaches the caller.
            Call LogExceptionInFormNew(ex, False)

            ' A zero is the only sign of failure that the caller receives.
            returnNumber = 0

        End Try

        Return returnNumber
    End Function

    'This tries to clear all rows for any table listed in the export
    Private Function ClearTempDataSet() As Integer
        'intialize return variable
        Dim returnNumber As Integer

        ' Don't clear the Replacement_LastModified table
        Dim sqlCommandList As New List(Of String)(New String() {"DELETE FROM Schema_Version", _
                                                                "DELETE FROM FuelConstants_CWD", _
                                                                "DELETE FROM FuelConstants_DL", _
                                                                "DELETE FROM FuelConstants_Veg", _
                                                                "DELETE FROM FuelConstants_FWD", _
                                                                "DELETE FROM FuelConstants_ExpDL", _
                                                                "DELETE FROM LU_Macroplot_Type", _
                                                                "DELETE FROM MM_LocalSpecies_SpeciesPickList", _
                                                                "DELETE FROM SpeciesPickList", _
                                                                "DELETE FROM LocalSpecies", _
                                                                "DELETE FROM AuxSpecies", _
                                                                "DELETE FROM MasterSpecies", _
                                                                "DELETE FROM LU_LifeForm", _
                                                                "DELETE FROM LU_LifeCycle", _
                                                                "DELETE FROM CandidatePlot", _
                                                                "DELETE FROM AttributeData", _
                                                                "DELETE FROM AttributeRow", _
                                                                "DELETE FROM SampleData", _
                                                                "DELETE FROM SampleRow", _
                                                                "DELETE FROM MM_MonitoringStatus_SampleEvent", _
                                                                "DELETE FROM MonitoringStatus", _
                                                                "DELETE FROM MetaData", _
                                                                "DELETE FROM MM_SampleEvent_Protocol", _
                                                                "DELETE FROM SampleEvent", _
                                                                "DELETE FROM MM_ProjectUnit_MacroPlot", _
                                                                "DELETE FROM MacroPLot", _
                                                                "DELETE FROM ProjectUnit", _
                                                                "DELETE FROM RegistrationUnit", _
                                                                "DELETE FROM MethodAttributeCode", _
                                                                "DELETE FROM MethodVersion", _
                                                                "DELETE FROM MM_Method_Reference", _
                                                                "DELETE FROM Reference_Book", _
                                                                "DELETE FROM Reference_Journal", _
                                                                "DELETE FROM Reference_Website", _
                                                                "DELETE FROM MM_Organization_Method", _
                                                                "DELETE FROM Organization", _
                                                                "DELETE FROM OrganizationGroup", _
                                                                "DELETE FROM MM_Protocol_Method", _
                                                                "DELETE FROM ProtocolVersion", _
                                                                "DELETE FROM MM_Project_Protocol", _
                                                                "DELETE FROM Protocol", _
                                                                "DELETE FROM Project", _
                                                                "DELETE FROM Program", _
                                                                "DELETE FROM LU_Contact", _
                                                                "DELETE FROM MethodAttribute", _
                                                                "DELETE FROM SampleAttributeCode", _
                                                                "DELETE FROM SampleAttribute", _
                                                                "DELETE FROM Method", _
                                                                "DELETE FROM LU_Shape", _
                                                                "DELETE FROM LU_Unit", _
                                                                "DELETE FROM LU_DataLevel", _
                                                                "DELETE FROM LU_DataType ", _
                                                                "DELETE FROM DataGridViewSettings", _
                                                                "DELETE FROM Settings", _
                                                                "DELETE FROM MasterSpecies_LastModified"})

        ' Deletes run in list order, which largely reverses the order in which WriteDatasetToTemp
        ' writes the same tables. For example, Schema_Version is deleted first and written last,
        ' and Settings is deleted near the end and written near the start. A failure partway
        ' through leaves the earlier tables already emptied and yields 0.
        returnNumber = ExecuteSqlCommandList(_tmpImportDatabaseInfo, sqlCommandList)

        ' Passes on ExecuteSqlCommandList's 1 or 0 unchanged.
        Return returnNumber
    End Function

    ''' <summary>
    ''' Writes each table of ds into the temp database in a fixed order through adapters created by
    ''' CreateDataAdapter. Each Update call applies rows according to their DataRow state: Added
    ''' rows are inserted, Modified rows are updated and Deleted rows are deleted, while Unchanged
    ''' rows are skipped. The result starts as False and becomes True once every Update call has
    ''' finished. ds is passed ByRef, but it is never reassigned here.
    ''' </summary>
    Private Function WriteDatasetToTemp(ByRef ds As PELTALINExportImport) As Boolean
        Dim returnWasSuccessful As Boolean = False

        ' One Try spans every adapter call, so if the update for one table throws, the tables
        ' after it are not written, while the tables before it stay written.
        Try
            Using sqlCEConnection As New SqlCeConnection(_tmpImportDatabaseInfo.ConnectionString)
                sqlCEConnection.Open()

                ' A single variable is reassigned for each table. The AdapterType value passed to
                ' CreateDataAdapter decides which commands that adapter runs against the open
                ' connection.
                Dim cmd As SqlCeDataAdapter

                ' Don't update the Replacement_Lastmodified table.  It gets written when it gets updated.
                cmd = CreateDataAdapter(AdapterType.MasterSpecies_LastModified, sqlCEConnection)
                ' The row count from each Update is stored but is overwritten by the next call and
                ' never checked, so a table that writes zero rows does not count as a failure.
                Dim rows As Integer = cmd.Update(ds.MasterSpecies_LastModified)

                cmd = CreateDataAdapter(AdapterType.Settings, sqlCEConnection)
                rows = cmd.Update(ds.Settings)

                cmd = CreateDataAdapter(AdapterType.DataGridViewSettings, sqlCEConnection)
                rows = cmd.Update(ds.DataGridViewSettings)

                ' Lookup tables (data type, data level, unit and shape) are written before Method
                ' and the tables that follow it, which mirrors their late position in
                ' ClearTempDataSet's delete list.
                cmd = CreateDataAdapter(AdapterType.LU_DataTypeByMethod, sqlCEConnection)
                rows = cmd.Update(ds.LU_DataType)

                cmd = CreateDataAdapter(AdapterType.LU_DataLevelByMethod, sqlCEConnection)
                rows = cmd.Update(ds.LU_DataLevel)

                cmd = CreateDataAdapter(AdapterType.LU_UnitByMethod, sqlCEConnection)
                rows = cmd.Update(ds.LU_Unit)

                cmd = CreateDataAdapter(AdapterType.LU_ShapeByMethod, sqlCEConnection)
                rows = cmd.Update(ds.LU_Shape)

                cmd = CreateDataAdapter(AdapterType.MethodbyMethod, sqlCEConnection)
                rows = cmd.Update(ds.Method)

                ' SampleRow is written right after Method and before SampleAttribute, and
                ' AttributeRow is written before MethodAttribute. In the delete list both row
                ' tables are cleared much earlier, so moving them changes when the temp database
                ' sees them in each pass.
                cmd = CreateDataAdapter(AdapterType.ExportImportSampleRow, sqlCEConnection)
                rows = cmd.Update(ds.SampleRow)

                cmd = CreateDataAdapter(AdapterType.SampleAttributeByMethod, sqlCEConnection)
                rows = cmd.Update(ds.SampleAttribute)

                cmd = CreateDataAdapter(AdapterType.SampleAttributeCodeByMethod, sqlCEConnection)
                rows = cmd.Update(ds.SampleAttributeCode)

                cmd = CreateDataAdapter(AdapterType.ExportImportAttributeRow, sqlCEConnection)
                rows = cmd.Update(ds.AttributeRow)

                cmd = CreateDataAdapter(AdapterType.MethodAttributeMyMethod, sqlCEConnection)
                rows = cmd.Update(ds.MethodAttribute)

                ' This block covers the contact, program, project and protocol tables. Each
                ' protocol mapping table is written after the tables named in its own name.
                cmd = CreateDataAdapter(AdapterType.LU_ContactByProtocol, sqlCEConnection)
                rows = cmd.Update(ds.LU_Contact)

                cmd = CreateDataAdapter(AdapterType.ProgramByProtocol, sqlCEConnection)
                rows = cmd.Update(ds.Program)

                cmd = CreateDataAdapter(AdapterType.ProjectByProtocol, sqlCEConnection)
                rows = cmd.Update(ds.Project)

                cmd = CreateDataAdapter(AdapterType.ProtocolByProtocol, sqlCEConnection)
                rows = cmd.Update(ds.Protocol)

                cmd = CreateDataAdapter(AdapterType.MM_Project_ProtocolByProtocol, sqlCEConnection)
                rows = cmd.Update(ds.MM_Project_Protocol)

                cmd = CreateDataAdapter(AdapterType.ProtocolVersionByProtocol, sqlCEConnection)
                rows = cmd.Update(ds.ProtocolVersion)

                cmd = CreateDataAdapter(AdapterType.MM_Protocol_MethodByMethod, sqlCEConnection)
                rows = cmd.Update(ds.MM_Protocol_Method)

                ' Organization groups, organizations and references are written before the mapping
                ' tables MM_Organization_Method and MM_Method_Reference that name them.
                cmd = CreateDataAdapter(AdapterType.OrganizationGroupByMethod, sqlCEConnection)
                rows = cmd.Update(ds.OrganizationGroup)

                cmd = CreateDataAdapter(AdapterType.OrganizationByMethod, sqlCEConnection)
                rows = cmd.Update(ds.Organization)

                cmd = CreateDataAdapter(AdapterType.MM_OrganizationMethodByMethod, sqlCEConnection)
                rows = cmd.Update(ds.MM_Organization_Method)

                cmd = CreateDataAdapter(AdapterType.Reference_WebsiteByMethod, sqlCEConnection)
                rows = cmd.Update(ds.Reference_WebSite)

                cmd = CreateDataAdapter(AdapterType.Reference_JournalByMethod, sqlCEConnection)
                rows = cmd.Update(ds.Reference_Journal)

                cmd = CreateDataAdapter(AdapterType.Reference_BookByMethod, sqlCEConnection)
                rows = cmd.Update(ds.Reference_Book)

                cmd = CreateDataAdapter(AdapterType.MM_Method_ReferenceByMethod, sqlCEConnection)
                rows = cmd.Update(ds.MM_Method_Reference)

                cmd = CreateDataAdapter(AdapterType.MethodVersionByMethod, sqlCEConnection)
                rows = cmd.Update(ds.MethodVersion)

                cmd = CreateDataAdapter(AdapterType.MethodAttributeCodeByMethod, sqlCEConnection)
                rows = cmd.Update(ds.MethodAttributeCode)

                ' Registration unit, project unit, macroplot and sample event are written in that
                ' order, and each mapping table comes after the tables it names.
                cmd = CreateDataAdapter(AdapterType.RegistrationUnitById, sqlCEConnection)
                rows = cmd.Update(ds.RegistrationUnit)

                cmd = CreateDataAdapter(AdapterType.ProjectUnitWithAuditById, sqlCEConnection)
                rows = cmd.Update(ds.ProjectUnit)

                cmd = CreateDataAdapter(AdapterType.MacroPlotWithAuditByMacroPlot, sqlCEConnection)
                rows = cmd.Update(ds.MacroPlot)

                cmd = CreateDataAdapter(AdapterType.MM_ProjectUnitMacroPlotByProjUnitAndMacroPlot, sqlCEConnection)
                rows = cmd.Update(ds.MM_ProjectUnit_MacroPlot)

                cmd = CreateDataAdapter(AdapterType.SampleEventWithAuditByMacroPlot, sqlCEConnection)
                rows = cmd.Update(ds.SampleEvent)

                cmd = CreateDataAdapter(AdapterType.MM_SampleEvent_ProtocolBySampleEventAndProtocol, sqlCEConnection)
                rows = cmd.Update(ds.MM_SampleEvent_Protocol)

                cmd = CreateDataAdapter(AdapterType.MetaDataByProjUnit, sqlCEConnection)
                rows = cmd.Update(ds.MetaData)

                cmd = CreateDataAdapter(AdapterType.MonitoringStatusByProjUnit, sqlCEConnection)
                rows = cmd.Update(ds.MonitoringStatus)

                ' SampleData is written after the sample events and monitoring status, and
                ' AttributeData after the monitoring status mapping. Both come well after
                ' SampleRow and AttributeRow, which were written earlier in this method.
                cmd = CreateDataAdapter(AdapterType.ExportImportSampleData, sqlCEConnection)
                rows = cmd.Update(ds.SampleData)

                cmd = CreateDataAdapter(AdapterType.MM_MonitoringStatus_SampleEventByProjUnitAndSampleEvent, sqlCEConnection)
                rows = cmd.Update(ds.MM_MonitoringStatus_SampleEvent)

                cmd = CreateDataAdapter(AdapterType.ExportImportAttributeData, sqlCEConnection)
                rows = cmd.Update(ds.AttributeData)

                ' Candidate plots and the species tables come next. MasterSpecies is written
                ' before AuxSpecies, LocalSpecies and SpeciesPickList, and their mapping table is
                ' written last among them.
                cmd = CreateDataAdapter(AdapterType.CandidatePlotByRegId, sqlCEConnection)
                rows = cmd.Update(ds.CandidatePlot)

                cmd = CreateDataAdapter(AdapterType.LU_LifeCycle, sqlCEConnection)
                rows = cmd.Update(ds.LU_LifeCycle)

                cmd = CreateDataAdapter(AdapterType.LU_LifeFormByLifeFormGuid, sqlCEConnection)
                rows = cmd.Update(ds.LU_LifeForm)

                cmd = CreateDataAdapter(AdapterType.MasterSpeciesByGuid, sqlCEConnection)
                rows = cmd.Update(ds.MasterSpecies)

                cmd = CreateDataAdapter(AdapterType.AuxSpeciesByRegUnit, sqlCEConnection)
                rows = cmd.Update(ds.AuxSpecies)

                cmd = CreateDataAdapter(AdapterType.LocalSpeciesByRegUnitId, sqlCEConnection)
                rows = cmd.Update(ds.LocalSpecies)

                cmd = CreateDataAdapter(AdapterType.SpeciesPickListByRegId, sqlCEConnection)
                rows = cmd.Update(ds.SpeciesPickList)

                cmd = CreateDataAdapter(AdapterType.MM_LocalSpeciesPickListByRegId, sqlCEConnection)
                rows = cmd.Update(ds.MM_LocalSpecies_SpeciesPickList)

                cmd = CreateDataAdapter(AdapterType.LU_MacroPlot_Type, sqlCEConnection)
                rows = cmd.Update(ds.LU_MacroPlot_Type)

                ' The fuel constant tables are written in the reverse of the order in which
                ' ClearTempDataSet deletes them.
                cmd = CreateDataAdapter(AdapterType.FuelConstants_ExpDL, sqlCEConnection)
                rows = cmd.Update(ds.FuelConstants_ExpDL)

                cmd = CreateDataAdapter(AdapterType.FuelConstants_FWD, sqlCEConnection)
                rows = cmd.Update(ds.FuelConstants_FWD)

                cmd = CreateDataAdapter(AdapterType.FuelConstants_Veg, sqlCEConnection)
                rows = cmd.Update(ds.FuelConstants_Veg)

                cmd = CreateDataAdapter(AdapterType.FuelConstants_DL, sqlCEConnection)
                rows = cmd.Update(ds.FuelConstants_DL)

                cmd = CreateDataAdapter(AdapterType.FuelConstants_CWD, sqlCEConnection)
                rows = cmd.Update(ds.FuelConstants_CWD)
                ' Schema_Version is the last table written, just as it is the first table deleted
                ' in ClearTempDataSet.
                cmd = CreateDataAdapter(AdapterType.Schema_Version, sqlCEConnection)
                rows = cmd.Update(ds.Schema_Version)

                ' The connection is closed before compaction, because SqlCeEngine.Compact cannot
                ' run while a connection holds the database open.
                sqlCEConnection.Close()

                ' The result becomes True before compaction runs. An exception thrown by Compact
                ' is still logged by the Catch below, but the method then returns True.
                returnWasSuccessful = True
            End Using

            'Compact the temp database
            Using engine As New SqlCeEngine(_tmpImportDatabaseInfo.ConnectionString)
                ' Compaction rebuilds the database file and reclaims unused space. It uses the
                ' same connection string as the writes above.
                engine.Compact(_tmpImportDatabaseInfo.ConnectionString)
            End Using

        Catch ex As Exception
            ' The exception is logged and not rethrown. If it came from an adapter update, the
            ' result stays False.
            LogExceptionInHandler(ex, False)
        End Try

        ' A True result means every table update finished. It does not confirm that compaction
        ' succeeded.
        Return returnWasSuccessful

    End Function

End Class
