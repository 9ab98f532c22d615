' Loads every table that one registration unit needs from a SQL Server Compact database into the
' shared _dataset, reports connection details and fixed column names through IDataInstance, and
' writes edited CWD and DL fuel-constant tables back. FillDataset opens one connection and builds
' each adapter with SqlCeDataAdapters.CreateDataAdapter. It passes the unit to the adapters that
' need it through SetAdapterRegUnit, then fills the tables in a fixed order. Each
' UpdateFuelConstants method works in one transaction: it renames references in the attribute
' tables, sends deleted, added and modified rows, commits, and only then accepts the changes in
' memory. Errors are logged through ExceptionHandling rather than rethrown.
Imports PELTALIN.ErrorModule
Imports System.Data.SqlServerCe
Imports PELTALIN.DataAccessModule.ProtocolManagerDataAccess
Imports PELTALIN.DataAccessModule.PELTALINDataAccess.PELTALINDataSet

Namespace PELTALINDataAccess
    Partial Public Class PELTALINLiteDataInstance
        Implements IDataInstance

        ''' <summary>
        ''' method to get all the data from the database that is associated with a given registration unit
        ''' 
        ''' The children rows are filled and tied back to the parents, the childrens row are then tied together.
        ''' LocalSpecies -> SpeciesPickList-> Auxiliary Species
        ''' CandidatePlot -> LU_MacroPlot_Type, MM_ProjectUnit_MacroPlot, MacroPlot, MM_Monitoring_SampleEvent,
        '''       |              |                   |           |
        ''' RegistrationUnit___ProjectUnit -> MonitoringStatus -> SampleEvent -> MetaData
        '''</summary>
        '''<param name="RegistrationUnit">The unit to be filled</param>
        Private Sub FillDataset(ByVal RegistrationUnit As PELTALINDataSet.RegistrationUnitRow)
            ' This outer Try also catches anything thrown by the EndInit calls in the inner
            ' Finally. It logs the error and returns normally, so after a failure the dataset
            ' keeps whichever tables were filled before it.
            Try
                ' The inner Try exists only so its Finally can pair every BeginInit below with an
                ' EndInit, even when a Fill throws partway through.
                Try
                ' The connection string comes from _databaseInformation. The Using block disposes
                ' the connection on every exit, including when a Fill throws before the Close call
                ' below.
                Using con As New SqlCeConnection(_databaseInformation.ConnectionString)
                    ' The tables given BeginInit here must match the EndInit list in the Finally
                    ' block one for one. A table added to the load needs both calls.
                    _dataset.Schema_Version.BeginInit()
                    _dataset.LU_LifeCycle.BeginInit()
                    _dataset.LU_LifeForm.BeginInit()
                    _dataset.LocalSpecies.BeginInit()
                    _dataset.SpeciesPickList.BeginInit()
                    _dataset.AuxSpecies.BeginInit()
                    _dataset.MM_LocalSpecies_SpeciesPickList.BeginInit()
                    _dataset.RegistrationUnit.BeginInit()
                    _dataset.CandidatePlot.BeginInit()
                    _dataset.LU_MacroPlot_Type.BeginInit()
                    _dataset.ProjectUnit.BeginInit()
                    _dataset.MacroPlot.BeginInit()
                    _dataset.MonitoringStatus.BeginInit()
                    _dataset.SampleEvent.BeginInit()
                    _dataset.MetaData.BeginInit()
                    _dataset.MM_ProjectUnit_MacroPlot.BeginInit()
                    _dataset.MM_MonitoringStatus_SampleEvent.BeginInit()
                    _dataset.MM_SampleEvent_Protocol.BeginInit()
                    _dataset.FuelConstants_CWD.BeginInit()
                    _dataset.FuelConstants_DL.BeginInit()
                    _dataset.FuelConstants_ExpDL.BeginInit()
                    _dataset.FuelConstants_FWD.BeginInit()
                    _dataset.FuelConstants_Veg.BeginInit()
                    _dataset.MasterSpecies_LastModified.BeginInit()
                    _dataset.DataGridViewSettings.BeginInit()
                    _dataset.Settings.BeginInit()
                    'this opens the connection only once for all the data adapters.
                    con.Open()
                    'create a data adapter for every table
                    Dim Schema_VersionDA As SqlCeDataAdapter = SqlCeDataAdapters.CreateDataAdapter(SqlCeDataAdapters.AdapterType.Schema_Version, con)
                    ' Every adapter is bound to the same con. The lookup, fuel-constant and
                    ' settings adapter types load whole tables. The RegUnit adapter types are the
                    ' ones narrowed to the unit in the next block.
                    Dim LU_LifeCycleDA As SqlCeDataAdapter = SqlCeDataAdapters.CreateDataAdapter(SqlCeDataAdapters.AdapterType.LU_LifeCycle, con)
                    Dim LU_LifeFormDA As SqlCeDataAdapter = SqlCeDataAdapters.CreateDataAdapter(SqlCeDataAdapters.AdapterType.LU_LifeForm, con)
                    Dim LocalSpeciesDA As SqlCeDataAdapter = SqlCeDataAdapters.CreateDataAdapter(SqlCeDataAdapters.AdapterType.RegUnitLocalSpecies, con)
                    Dim SpeciesPickListDA As SqlCeDataAdapter = SqlCeDataAdapters.CreateDataAdapter(SqlCeDataAdapters.AdapterType.RegUnitSpeciesPickList, con)
                    Dim AuxSpeciesDA As SqlCeDataAdapter = SqlCeDataAdapters.CreateDataAdapter(SqlCeDataAdapters.AdapterType.RegUnitAuxSpecies, con)
                    Dim MM_LocalSpecies_SpeciesPickListDA As SqlCeDataAdapter = SqlCeDataAdapters.CreateDataAdapter(SqlCeDataAdapters.AdapterType.RegUnitMM_LocalSpecies_SpeciesPickList, con)
                    Dim RegistrationUnitDA As SqlCeDataAdapter = SqlCeDataAdapters.CreateDataAdapter(SqlCeDataAdapters.AdapterType.RegUnitRegistrationUnit, con)
                    Dim CandidatePlotDA As SqlCeDataAdapter = SqlCeDataAdapters.CreateDataAdapter(SqlCeDataAdapters.AdapterType.RegUnitCandidatePlot, con)
                    Dim LU_MacroPlot_TypeDA As SqlCeDataAdapter = SqlCeDataAdapters.CreateDataAdapter(SqlCeDataAdapters.AdapterType.LU_MacroPlot_Type, con)
                    Dim ProjectUnitDA As SqlCeDataAdapter = SqlCeDataAdapters.CreateDataAdapter(SqlCeDataAdapters.AdapterType.RegUnitProjectUnit, con)
                    Dim MacroPlotDA As SqlCeDataAdapter = SqlCeDataAdapters.CreateDataAdapter(SqlCeDataAdapters.AdapterType.RegUnitMacroPlot, con)
                    Dim MonitoringStatusDA As SqlCeDataAdapter = SqlCeDataAdapters.CreateDataAdapter(SqlCeDataAdapters.AdapterType.RegUnitMonitoringStatus, con)
                    Dim SampleEventDA As SqlCeDataAdapter = SqlCeDataAdapters.CreateDataAdapter(SqlCeDataAdapters.AdapterType.RegUnitSampleEvent, con)
                    Dim MetaDataDA As SqlCeDataAdapter = SqlCeDataAdapters.CreateDataAdapter(SqlCeDataAdapters.AdapterType.RegUnitMetaData, con)
                    Dim MM_ProjectUnit_MacroPlotDA As SqlCeDataAdapter = SqlCeDataAdapters.CreateDataAdapter(SqlCeDataAdapters.AdapterType.RegUnitMM_ProjectUnit_MacroPlot, con)
                    Dim MM_MonitoringStatus_SampleEventDA As SqlCeDataAdapter = SqlCeDataAdapters.CreateDataAdapter(SqlCeDataAdapters.AdapterType.RegUnitMM_MonitoringStatus_SampleEvent, con)
                    Dim MM_SampleEvent_ProtocolDA As SqlCeDataAdapter = SqlCeDataAdapters.CreateDataAdapter(SqlCeDataAdapters.AdapterType.RegUnitMM_SampleEvent_Protocol, con)
                    Dim FuelConstants_CWDDA As SqlCeDataAdapter = SqlCeDataAdapters.CreateDataAdapter(SqlCeDataAdapters.AdapterType.FuelConstants_CWD, con)
                    Dim FuelConstants_DLDA As SqlCeDataAdapter = SqlCeDataAdapters.CreateDataAdapter(SqlCeDataAdapters.AdapterType.FuelConstants_DL, con)
                    Dim FuelConstants_ExpDLDA As SqlCeDataAdapter = SqlCeDataAdapters.CreateDataAdapter(SqlCeDataAdapters.AdapterType.FuelConstants_ExpDL, con)
                    Dim FuelConstants_FWDDA As SqlCeDataAdapter = SqlCeDataAdapters.CreateDataAdapter(SqlCeDataAdapters.AdapterType.FuelConstants_FWD, con)
                    Dim FuelConstants_VegDA As SqlCeDataAdapter = SqlCeDataAdapters.CreateDataAdapter(SqlCeDataAdapters.AdapterType.FuelConstants_Veg, con)
                    Dim MasterSpeciesDA As SqlCeDataAdapter = SqlCeDataAdapters.CreateDataAdapter(SqlCeDataAdapters.AdapterType.MasterSpecies_LastModified, con)
                    Dim DataGridViewSettingsDA As SqlCeDataAdapter = SqlCeDataAdapters.CreateDataAdapter(SqlCeDataAdapters.AdapterType.DataGridViewSettings, con)
                    Dim SettingsDA As SqlCeDataAdapter = SqlCeDataAdapters.CreateDataAdapter(SqlCeDataAdapters.AdapterType.Settings, con)

                    'any table that has defined RegUnit rows needs to be filled before they are sent to the fill command
                    SetAdapterRegUnit(LocalSpeciesDA, RegistrationUnit)
                    ' This list holds the fourteen adapters created with a RegUnit adapter type,
                    ' and each gets its unit before any Fill runs. A new RegUnit adapter needs a
                    ' call here as well.
                    SetAdapterRegUnit(SpeciesPickListDA, RegistrationUnit)
                    SetAdapterRegUnit(AuxSpeciesDA, RegistrationUnit)
                    SetAdapterRegUnit(MM_LocalSpecies_SpeciesPickListDA, RegistrationUnit)
                    SetAdapterRegUnit(RegistrationUnitDA, RegistrationUnit)
                    SetAdapterRegUnit(CandidatePlotDA, RegistrationUnit)
                    SetAdapterRegUnit(ProjectUnitDA, RegistrationUnit)
                    SetAdapterRegUnit(MacroPlotDA, RegistrationUnit)
                    SetAdapterRegUnit(MonitoringStatusDA, RegistrationUnit)
                    SetAdapterRegUnit(SampleEventDA, RegistrationUnit)
                    SetAdapterRegUnit(MetaDataDA, RegistrationUnit)
                    SetAdapterRegUnit(MM_ProjectUnit_MacroPlotDA, RegistrationUnit)
                    SetAdapterRegUnit(MM_MonitoringStatus_SampleEventDA, RegistrationUnit)
                    SetAdapterRegUnit(MM_SampleEvent_ProtocolDA, RegistrationUnit)

                    'these data adapters are not filled with a reg unit
                    Schema_VersionDA.Fill(_dataset.Schema_Version)
                    ' Because the connection is already open, each Fill leaves it open instead of
                    ' opening and closing it per table. The order follows the summary's chain,
                    ' with a parent table filled before the tables that point to it.
                    LU_LifeCycleDA.Fill(_dataset.LU_LifeCycle)
                    LU_LifeFormDA.Fill(_dataset.LU_LifeForm)
                    LocalSpeciesDA.Fill(_dataset.LocalSpecies)
                    ' FillMasterSpecies runs after LocalSpecies is loaded and before
                    ' SpeciesPickList, while the shared connection is open, although it is not
                    ' passed con. Keep this position if the fills are reordered.
                    FillMasterSpecies()
                    SpeciesPickListDA.Fill(_dataset.SpeciesPickList)
                    AuxSpeciesDA.Fill(_dataset.AuxSpecies)
                    MM_LocalSpecies_SpeciesPickListDA.Fill(_dataset.MM_LocalSpecies_SpeciesPickList)
                    ' RegistrationUnit is filled only after the species tables. The plot, project,
                    ' monitoring and sample tables that hang off it follow in the order of the
                    ' summary's diagram.
                    RegistrationUnitDA.Fill(_dataset.RegistrationUnit)
                    CandidatePlotDA.Fill(_dataset.CandidatePlot)
                    LU_MacroPlot_TypeDA.Fill(_dataset.LU_MacroPlot_Type)
                    ProjectUnitDA.Fill(_dataset.ProjectUnit)
                    MacroPlotDA.Fill(_dataset.MacroPlot)
                    MonitoringStatusDA.Fill(_dataset.MonitoringStatus)
                    SampleEventDA.Fill(_dataset.SampleEvent)
                    MetaDataDA.Fill(_dataset.MetaData)
                    MM_ProjectUnit_MacroPlotDA.Fill(_dataset.MM_ProjectUnit_MacroPlot)
                    MM_MonitoringStatus_SampleEventDA.Fill(_dataset.MM_MonitoringStatus_SampleEvent)
                    MM_SampleEvent_ProtocolDA.Fill(_dataset.MM_SampleEvent_Protocol)
                    ' The five fuel-constant tables load whole. Edits to the CWD and DL tables are
                    ' later written back by UpdateFuelConstantsCWD and UpdateFuelConstantsDL
                    ' below.
                    FuelConstants_CWDDA.Fill(_dataset.FuelConstants_CWD)
                    FuelConstants_DLDA.Fill(_dataset.FuelConstants_DL)
                    FuelConstants_ExpDLDA.Fill(_dataset.FuelConstants_ExpDL)
                    FuelConstants_FWDDA.Fill(_dataset.FuelConstants_FWD)
                    FuelConstants_VegDA.Fill(_dataset.FuelConstants_Veg)
                    ' This fills MasterSpecies_LastModified through its own adapter, separately
                    ' from the FillMasterSpecies call made earlier.
                    MasterSpeciesDA.Fill(_dataset.MasterSpecies_LastModified)
                    DataGridViewSettingsDA.Fill(_dataset.DataGridViewSettings)
                    SettingsDA.Fill(_dataset.Settings)
                    'then the connection is closed and the disposed by the using clause.
                    con.Close()
                End Using

                Finally
                ' These calls run whether or not every fill succeeded, before an exception
                ' reaches the Catch.
                _dataset.Schema_Version.EndInit()
                ' The EndInit calls follow the same order as the BeginInit calls. If one of them
                ' throws, the tables after it are not ended, and the outer Catch logs the
                ' exception.
                _dataset.LU_LifeCycle.EndInit()
                _dataset.LU_LifeForm.EndInit()
                _dataset.LocalSpecies.EndInit()
                _dataset.SpeciesPickList.EndInit()
                _dataset.AuxSpecies.EndInit()
                _dataset.MM_LocalSpecies_SpeciesPickList.EndInit()
                _dataset.RegistrationUnit.EndInit()
                _dataset.CandidatePlot.EndInit()
                _dataset.LU_MacroPlot_Type.EndInit()
                _dataset.ProjectUnit.EndInit()
                _dataset.MacroPlot.EndInit()
                _dataset.MonitoringStatus.EndInit()
                _dataset.SampleEvent.EndInit()
                _dataset.MetaData.EndInit()
                _dataset.MM_ProjectUnit_MacroPlot.EndInit()
                _dataset.MM_MonitoringStatus_SampleEvent.EndInit()
                _dataset.MM_SampleEvent_Protocol.EndInit()
                _dataset.FuelConstants_CWD.EndInit()
                _dataset.FuelConstants_DL.EndInit()
                _dataset.FuelConstants_ExpDL.EndInit()
                _dataset.FuelConstants_FWD.EndInit()
                _dataset.FuelConstants_Veg.EndInit()
                _dataset.MasterSpecies_LastModified.EndInit()
                _dataset.DataGridViewSettings.EndInit()
                _dataset.Settings.EndInit()
                End Try

            Catch ex As Exception
                ' The exception is logged and not rethrown, so a caller cannot see from this
                ' method whether the load succeeded.
                ExceptionHandling.LogExceptionInFunction(ex)
            End Try
        End Sub

        ''' <summary>
        ''' The setter replaces the whole dataset. FillDataset and both update methods work on
        ''' whichever instance is held in _dataset when they run.
        ''' </summary>
        Public Property DataSet As PELTALINDataSet Implements PELTALIN.DataAccessModule.PELTALINDataAccess.IDataInstance.DataSet
            Get
                Return _dataset
            End Get
            Set(value As PELTALINDataSet)
                Try
                    _dataset = value
                Catch ex As Exception
                    ExceptionHandling.LogExceptionInFunction(ex)
                End Try
            End Set
        End Property

        ''' <summary>
        ''' A fixed string naming this SQL Server Compact implementation of IDataInstance. The Try
        ''' cannot fail around a constant return.
        ''' </summary>
        Public ReadOnly Property DataInstanceType As String Implements PELTALIN.DataAccessModule.PELTALINDataAccess.IDataInstance.DataInstanceType
            Get
                Try
                    Return "SQLCE"
                Catch ex As Exception
                    ExceptionHandling.LogExceptionInFunction(ex)
                End Try
            End Get
        End Property

        ''' <summary>
        ''' The value is only stored and returned. No method in this file reads
        ''' _ProtocolDataInstance.
        ''' </summary>
        Public Property ProtocolDataInstance As PELTALIN.DataAccessModule.ProtocolManagerDataAccess.IPMDataInstance Implements PELTALIN.DataAccessModule.PELTALINDataAccess.IDataInstance.ProtocolDataInstance
            Get
                Return _ProtocolDataInstance
            End Get
            Set(value As PELTALIN.DataAccessModule.ProtocolManagerDataAccess.IPMDataInstance)
                Try
                    _ProtocolDataInstance = value
                Catch ex As Exception
                    ExceptionHandling.LogExceptionInFunction(ex)
                End Try
            End Set
        End Property
        ''' <summary>
        ''' On failure this returns String.Empty because drs starts empty. ServerInstanceName,
        ''' UserID and ConnectionString instead return Nothing, since their code ends after the
        ''' Catch without a Return.
        ''' </summary>
        Public ReadOnly Property DatabaseName As String Implements PELTALIN.DataAccessModule.PELTALINDataAccess.IDataInstance.DatabaseName
            Get
                Dim drs As String = String.Empty
                Try
                    drs = _databaseInformation.DatabaseName
                Catch ex As Exception
                    ExceptionHandling.LogExceptionInFunction(ex)
                End Try
                Return drs
            End Get
        End Property

        Public ReadOnly Property ServerInstanceName As String Implements PELTALIN.DataAccessModule.PELTALINDataAccess.IDataInstance.ServerInstanceName
            Get
                Try
                    Return _databaseInformation.ServerName
                Catch ex As Exception
                    ExceptionHandling.LogExceptionInFunction(ex)
                End Try
            End Get
        End Property

        Public ReadOnly Property UserID As String Implements PELTALIN.DataAccessModule.PELTALINDataAccess.IDataInstance.UserID
            Get
                Try
                    Return _databaseInformation.UserID
                Catch ex As Exception
                    ExceptionHandling.LogExceptionInFunction(ex)
                End Try
            End Get
        End Property

        Public Function ConnectionString() As String Implements PELTALIN.DataAccessModule.PELTALINDataAccess.IDataInstance.ConnectionString
            Try
                Return _databaseInformation.ConnectionString
            Catch ex As Exception
                ExceptionHandling.LogExceptionInFunction(ex)
            End Try
        End Function

        ''' <summary>
        ''' The factory is created on first read and the same instance is returned afterwards. Its
        ''' concrete type, SqlCeTableAdaptorFactory, matches this SQL Server Compact backend.
        ''' </summary>
        Public ReadOnly Property DataTableFactory As DataTableTableAdapterFactory Implements PELTALIN.DataAccessModule.PELTALINDataAccess.IDataInstance.DataTableFactory
            Get
                If _dataTableTableAdaptorFactory Is Nothing Then
                    _dataTableTableAdaptorFactory = New SqlCeTableAdaptorFactory
                End If
                Return _dataTableTableAdaptorFactory
            End Get
        End Property
        ''' <summary>
        ''' AttributeRowGuidField and AttributePrimaryKeyName return the same column, so the
        ''' attribute row GUID field also serves as that table's primary key name.
        ''' </summary>
        Public ReadOnly Property AttributeRowGuidField As String Implements PELTALIN.DataAccessModule.PELTALINDataAccess.IDataInstance.AttributeRowGuidField
            Get
                Return "AttributeData_DataRow_GUID"
            End Get
        End Property
        Public ReadOnly Property AttributePrimaryKeyName As String Implements PELTALIN.DataAccessModule.PELTALINDataAccess.IDataInstance.AttributePrimaryKeyName
            Get
                Return "AttributeData_DataRow_GUID"
            End Get
        End Property
        ''' <summary>
        ''' The attribute-side foreign key column name differs from the sample-side primary key name
        ''' returned below. Code that joins the two needs both members.
        ''' </summary>
        Public ReadOnly Property AttributeSampleForeignKeyName As String Implements PELTALIN.DataAccessModule.PELTALINDataAccess.IDataInstance.AttributeSampleForeignKeyName
            Get
                Return "AttributeData_SampleRow_GUID"
            End Get
        End Property
        Public ReadOnly Property SampleDataPrimaryKeyName As String Implements PELTALIN.DataAccessModule.PELTALINDataAccess.IDataInstance.SampleDataPrimaryKeyName
            Get
                Return "SampleData_SampleRow_GUID"
            End Get
        End Property

        ''' <summary>
        ''' Sends edits in _dataset.FuelConstants_CWD to the database in one transaction. It first
        ''' renames every attribute-table reference whose constant name changed. It returns True
        ''' after commit, and False on any failure caught here or in the outer Catch, where the
        ''' Function ends without a Return and so gives the Boolean default.
        ''' </summary>
        Public Function UpdateFuelConstantsCWD() As Boolean Implements PELTALIN.DataAccessModule.PELTALINDataAccess.IDataInstance.UpdateFuelConstantsCWD
            Try
                Using con As New SqlCeConnection(_databaseInformation.ConnectionString)
                    Dim FuelConstantsCWDDa As SqlCeDataAdapter = SqlCeDataAdapters.CreateDataAdapter(SqlCeDataAdapters.AdapterType.FuelConstants_CWD, con)
                    con.Open()
                    Using trans As SqlCeTransaction = con.BeginTransaction
                        ' The adapter's commands are tied to trans so their writes and the rename
                        ' UPDATEs below commit or roll back together.
                        SqlCeTools.SetAdapterTransactions(FuelConstantsCWDDa, trans)
                        ' With AcceptChangesDuringUpdate False, rows keep their Added, Modified or
                        ' Deleted state during Update. That lets drs still be sent at the end, and
                        ' after a rollback the pending edits remain in the dataset for another
                        ' attempt.
                        FuelConstantsCWDDa.AcceptChangesDuringUpdate = False
                        Try
                            ' Only modified rows are captured, using their current versions. Added
                            ' rows have no Original version to compare and deleted rows no Current
                            ' one, so neither can take part in the rename check.
                            Dim drs() As DataRow = _dataset.FuelConstants_CWD.Select(Nothing, Nothing, DataViewRowState.ModifiedCurrent)
                            For Each dr As DataRow In drs
                                Dim originalFuelConstant As String = dr.Item("CWDFuConSt", DataRowVersion.Original)
                                Dim newFuelConstant As String = dr.Item("CWDFuConSt", DataRowVersion.Current)
                                ' A rename is detected by comparing the Original and Current
                                ' values of CWDFuConSt. For example, editing a constant from "A"
                                ' to "B" changes each referencing row with CWDFuConSt = 'A' to 'B'
                                ' before the constant row itself is written. Rows where only other
                                ' columns changed skip this block.
                                If newFuelConstant <> originalFuelConstant Then
                                    'need to update all references to this fuel constant (ie change name)
                                    Dim sql As String = "UPDATE Logs_Fixed_area_Attribute SET CWDFuConSt = @newFuelConstant WHERE CWDFuConSt = @originalFuelConstant"
                                    ' One command serves all four UPDATEs, with only CommandText
                                    ' changing between them. The two parameters added once stay
                                    ' attached for each statement.
                                    Dim cmd As New SqlCeCommand(sql, con, trans)
                                    cmd.Parameters.AddWithValue("@newFuelConstant", newFuelConstant)
                                    cmd.Parameters.AddWithValue("@originalFuelConstant", originalFuelConstant)
                                    Try
                                        cmd.ExecuteNonQuery()
                                    Catch ex As SqlCeException
                                        ' A SqlCeException in one referencing table is logged
                                        ' silently and the next table is still updated within the
                                        ' same transaction. Exceptions of other types reach the
                                        ' outer Catch and roll everything back.
                                        ExceptionHandling.LogSilentExceptionInFunction(ex)
                                    End Try
                                    sql = "UPDATE Logs_Fixed_Area_metric_Attribute SET CWDFuConSt = @newFuelConstant WHERE CWDFuConSt = @originalFuelConstant"
                                    cmd.CommandText = sql
                                    Try
                                        cmd.ExecuteNonQuery()
                                    Catch ex As SqlCeException
                                        ExceptionHandling.LogSilentExceptionInFunction(ex)
                                    End Try
                                    sql = "UPDATE SurfaceFuels_1000Hr_Attribute SET CWDFuConSt = @newFuelConstant WHERE CWDFuConSt = @originalFuelConstant"
                                    cmd.CommandText = sql
                                    Try
                                        cmd.ExecuteNonQuery()
                                    Catch ex As SqlCeException
                                        ExceptionHandling.LogSilentExceptionInFunction(ex)
                                    End Try
                                    sql = "UPDATE SurfaceFuels_1000Hr_metric_Attribute SET CWDFuConSt = @newFuelConstant WHERE CWDFuConSt = @originalFuelConstant"
                                    cmd.CommandText = sql
                                    Try
                                        cmd.ExecuteNonQuery()
                                    Catch ex As SqlCeException
                                        ExceptionHandling.LogSilentExceptionInFunction(ex)
                                    End Try
                                    cmd.Dispose()
                                End If
                            Next
                            'update the table adapter
                            FuelConstantsCWDDa.Update(_dataset.FuelConstants_CWD.Select(Nothing, Nothing, DataViewRowState.Deleted))
                            ' The deleted rows were sent by the call above, then added rows here,
                            ' then the modified rows in drs. If a deleted row and a new row share
                            ' a key, the delete reaches the database first.
                            FuelConstantsCWDDa.Update(_dataset.FuelConstants_CWD.Select(Nothing, Nothing, DataViewRowState.Added))
                            FuelConstantsCWDDa.Update(drs)
                            ' CommitMode.Immediate flushes the commit to the database file at
                            ' once. AcceptChanges runs only after that, so in-memory rows are
                            ' marked unchanged only when the database already holds them.
                            trans.Commit(CommitMode.Immediate)
                            'accept the changes if there are no errors
                            _dataset.FuelConstants_CWD.AcceptChanges()
                        Catch ex As Exception
                            ' Rolling back also undoes the reference renames already run on trans.
                            ' The dataset rows keep their pending states because AcceptChanges was
                            ' not reached.
                            trans.Rollback()
                            ExceptionHandling.LogExceptionInFunction(ex)
                            Return False
                        End Try
                    End Using
                End Using
                ' Reached only when the inner block finished without an exception, after the
                ' commit and AcceptChanges.
                Return True
            Catch ex As Exception
                ' Failures in opening the connection or starting the transaction land here, and
                ' the function then returns the Boolean default, False.
                ExceptionHandling.LogExceptionInFunction(ex)
            End Try
        End Function


        ''' <summary>
        ''' Mirrors UpdateFuelConstantsCWD for _dataset.FuelConstants_DL and the DLFuConSt column.
        ''' It uses the same order of rename, delete, add, modify, commit and accept, and the same
        ''' True and False results.
        ''' </summary>
        Public Function UpdateFuelConstantsDL() As Boolean Implements PELTALIN.DataAccessModule.PELTALINDataAccess.IDataInstance.UpdateFuelConstantsDL
            Try
                Using con As New SqlCeConnection(_databaseInformation.ConnectionString)
                    Dim FuelConstantsDLDa As SqlCeDataAdapter = SqlCeDataAdapters.CreateDataAdapter(SqlCeDataAdapters.AdapterType.FuelConstants_DL, con)
                    con.Open()
                    Using trans As SqlCeTransaction = con.BeginTransaction
                        SqlCeTools.SetAdapterTransactions(FuelConstantsDLDa, trans)
                        FuelConstantsDLDa.AcceptChangesDuringUpdate = False
                        Try
                            Dim drs() As DataRow = _dataset.FuelConstants_DL.Select(Nothing, Nothing, DataViewRowState.ModifiedCurrent)
                            For Each dr As DataRow In drs
                                Dim originalFuelConstant As String = dr.Item("DLFuConSt", DataRowVersion.Original)
                                Dim newFuelConstant As String = dr.Item("DLFuConSt", DataRowVersion.Current)
                                ' A changed DLFuConSt name, for example "X" to "Y", is carried
                                ' into the two duff and litter attribute tables before the
                                ' constant row is written. A failure in either table is logged
                                ' silently and the other still runs.
                                If newFuelConstant <> originalFuelConstant Then
                                    'need to update all references to this fuel constant (ie change name)
                                    Dim sql As String = "UPDATE SurfaceFuels_Duff_Litter_Attribute SET DLFuConSt = @newFuelConstant WHERE DLFuConSt = @originalFuelConstant"
                                    Dim cmd As New SqlCeCommand(sql, con, trans)
                                    cmd.Parameters.AddWithValue("@newFuelConstant", newFuelConstant)
                                    cmd.Parameters.AddWithValue("@originalFuelConstant", originalFuelConstant)
                                    Try
                                        cmd.ExecuteNonQuery()
                                    Catch ex As SqlCeException
                                        ExceptionHandling.LogSilentExceptionInFunction(ex)
                                    End Try
                                    sql = "UPDATE SurfaceFuels_Duff_Litter_metric_Attribute SET DLFuConSt = @newFuelConstant WHERE DLFuConSt = @originalFuelConstant"
                                    cmd.CommandText = sql
                                    Try
                                        cmd.ExecuteNonQuery()
                                    Catch ex As SqlCeException
                                        ExceptionHandling.LogSilentExceptionInFunction(ex)
                                    End Try
                                    cmd.Dispose()
                                End If
                            Next
                            'update the table adapter
                            FuelConstantsDLDa.Update(_dataset.FuelConstants_DL.Select(Nothing, Nothing, DataViewRowState.Deleted))
                            FuelConstantsDLDa.Update(_dataset.FuelConstants_DL.Select(Nothing, Nothing, DataViewRowState.Added))
                            FuelConstantsDLDa.Update(drs)
                            ' The commit covers both the reference UPDATEs and the adapter writes.
                            ' AcceptChanges on FuelConstants_DL follows only after a successful
                            ' commit.
                            trans.Commit(CommitMode.Immediate)
                            'accept the changes if there are no errors
                            _dataset.FuelConstants_DL.AcceptChanges()
                        Catch ex As Exception
                            ' Rollback undoes the DL reference renames as well. The unaccepted
                            ' rows stay pending in the dataset, and the method returns False.
                            trans.Rollback()
                            ExceptionHandling.LogExceptionInFunction(ex)
                            Return False
                        End Try
                    End Using
                End Using
                Return True
            Catch ex As Exception
                ExceptionHandling.LogExceptionInFunction(ex)
            End Try
        End Function

    End Class
End Namespace
