' Loads one PELTALIN dataset for a registration unit from a SQL Server database and merges in
' master species rows read from a separate SQL Server Compact file. The constructor stores the
' database information, builds the dataset and the protocol data instance, then calls FillDataset
' unless loadData is False. FillDataset fills each table through its own table adapter over one
' shared connection. It calls FillMasterSpecies after AuxSpecies and LocalSpecies are loaded,
' because the master species reconciliation walks those LocalSpecies rows. The ExecuteSQL helpers
' run ad hoc statements and report failure by logging and returning Nothing or False instead of
' throwing.
Imports System.Collections.Generic
Imports System.Data
Imports System.Data.SqlClient
Imports System.Data.SqlServerCe
Imports System.IO
Imports System.Linq
Imports PELTALIN.DataAccessModule.PELTALINDataAccess.PELTALINDataSetTableAdapters
Imports PELTALIN.ErrorModule.ExceptionHandling
Imports PELTALIN.Utilities.FileSystemTools
Imports PELTALIN.Utilities.GUIDTools
Imports PELTALIN.Utilities.UserAccessLevel

Namespace PELTALINDataAccess
    Partial Public Class FFIMTDataInstance
        Implements IDataInstance

#Region "Member Variables:Connection/Transaction"

        ''' <summary>
        ''' Source of both the server connection string and the permission level; only the public
        ''' constructor assigns it, so an instance made through the protected constructor has it
        ''' unset.
        ''' </summary>
        Private _sqlDatabaseInformation As IDatabaseInfoObject
        ''' <summary>
        ''' Initialised from GetSpeciesFilePath when the instance is created, before any constructor
        ''' body runs, and used as the Data Source of both the compact engine and the compact
        ''' connection.
        ''' </summary>
        Private masterspeciesfile As String = GetSpeciesFilePath

#End Region

#Region "Class Instances"

        ''' <summary>
        ''' Holds every table this class loads; the Fill calls load rows into these tables in place.
        ''' </summary>
        Private _dataset As PELTALINDataSet
        ''' <summary>
        ''' Created in the public constructor from the same database information as this instance.
        ''' </summary>
        Private _ProtocolDataInstance As ProtocolManagerDataAccess.IPMDataInstance
        Private _dataTableTableAdaptorFactory As DataTableTableAdapterFactory

#End Region

#Region "Constructors & Destructors"

        ''' <summary>
        ''' Reachable only from derived types; sets nothing, so _dataset and _sqlDatabaseInformation
        ''' stay Nothing until a derived type assigns them.
        ''' </summary>
        Protected Sub New()

        End Sub

        ''' <summary>
        ''' With loadData False the dataset is created but left empty. A RegistrationUnit of Nothing
        ''' is turned into Guid.Empty by FillDataset. Any exception here is logged and swallowed, so
        ''' the caller always receives an instance, possibly with fields unset.
        ''' </summary>
        Public Sub New(ByVal SqlDatabaseInformation As IDatabaseInfoObject, ByVal RegistrationUnit As PELTALINDataSet.RegistrationUnitRow, Optional loadData As Boolean = True)
            Try
                _sqlDatabaseInformation = SqlDatabaseInformation
                _dataset = New PELTALINDataSet
                _ProtocolDataInstance = New ProtocolManagerDataAccess.PMMTDataInstance(SqlDatabaseInformation)
                ' FillDataset catches and logs its own exceptions, so a failed load does not reach
                ' the Catch below; it leaves a partly filled dataset.
                If loadData Then FillDataset(RegistrationUnit)
            Catch ex As Exception
                LogExceptionInFormNew(ex, False)
            End Try
        End Sub

#End Region

#Region "Permissions Functions"

        Public Function GetPermissions() As Utilities.UserAccessLevel Implements IDataInstance.GetPermissions
            ' Passes the level straight through from the database information, so it reflects the
            ' server connection, not the compact file.
            Return _sqlDatabaseInformation.GetPermissions
        End Function

#End Region

#Region "Fill Functions"

        ''' <summary>
        ''' Reads every MasterSpecies row from the compact file into the dataset and, for permission
        ''' levels below dbReader, writes matching rows back to the server. The server-side work
        ''' either commits as a whole or rolls back and restores the in-memory row states.
        ''' </summary>
        Public Sub FillMasterSpecies() Implements IDataInstance.FillMasterSpecies
            Try
                'Open Master Species file and copy in new records
                Using oEngine As SqlCeEngine = New SqlCeEngine(String.Format("Data Source={0};", masterspeciesfile))
                    ' The engine is used only for EnsureVersion40; a failure there is logged as a
                    ' warning and loading goes on with the file as it is.
                    Try
                        EnsureVersion40(oEngine, masterspeciesfile)
                    Catch ex As Exception
                        LogWarning(ex)
                    End Try
                End Using
                Using oconn As SqlCeConnection = New SqlCeConnection(String.Format("Data Source={0};", masterspeciesfile))
                    ' oconn is never opened explicitly, so the adapter's Fill opens it for the
                    ' read and closes it again afterwards.
                    Dim oAdapt As SqlCeDataAdapter = New SqlCeDataAdapter(SqlCEQuery.Sel_MasterSpecies, oconn)
                    ' Ensure SelectCommand's type is Text.
                    oAdapt.SelectCommand.CommandType = CommandType.Text
                    ' BeginInit and EndInit bracket the fill so the table is in its initialisation
                    ' state while rows arrive.
                    DataSet.MasterSpecies.BeginInit()
                    oAdapt.Fill(DataSet.MasterSpecies)
                    DataSet.MasterSpecies.EndInit()
                    'This section was added because primary keys in the Master Species file had changed.
                    'This left orphaned records in the local species table.  Therefore this updating was added.
                    If _sqlDatabaseInformation.GetPermissions < Utilities.UserAccessLevel.dbReader Then
                        ' This block runs only when GetPermissions compares below dbReader in the
                        ' enum's numeric order; otherwise MasterSpecies keeps exactly what the
                        ' file supplied and the server is not touched.
                        Dim ta As New MasterSpeciesTableAdapter
                        Using conn As SqlConnection = New SqlConnection(ConnectionString)
                            ta.Connection = conn
                            conn.Open()
                            ' The trim, the NULL update and every adapter Update below share this
                            ' one transaction, so they commit or roll back together.
                            Using transaction As SqlTransaction = conn.BeginTransaction("UpdateMasterSpecies")
                                ' Binds the adapter's commands to the transaction; without this
                                ' its Update on the same connection would be rejected while the
                                ' transaction is open.
                                ta.SetTransaction(transaction)
                                Try
                                    Dim trans As IDbTransaction = transaction
                                    ' Trim runs before the NULL update. Example: the server has
                                    ' MasterSpecies A and B, and LocalSpecies points at B and C.
                                    ' The trim deletes A, then the update below sets C's reference
                                    ' to NULL, and B stays linked.
                                    TrimInternalMasterSpeciesTable(trans)
                                    Using command As SqlCommand = New SqlCommand()
                                        With command
                                            .Connection = conn
                                            .Transaction = transaction
                                            ' The update changes only server rows. In-memory
                                            ' LocalSpecies rows keep their old GUIDs, so the loop
                                            ' below still visits a row whose server reference was
                                            ' just cleared.
                                            .CommandText =
                                                "UPDATE LocalSpecies SET LocalSpecies_MasterSpeciesGUID = NULL WHERE " &
                                                "LocalSpecies_MasterSpeciesGUID IS NOT NULL AND LocalSpecies_MasterSpeciesGUID NOT IN " &
                                                "(SELECT MasterSpecies_GUID FROM MasterSpecies)"
                                            ' Execute your command
                                            command.ExecuteNonQuery()
                                        End With
                                    End Using
                                    ' When FillDataset calls this, LocalSpecies has just been
                                    ' filled, so this loop visits the LocalSpecies rows of that
                                    ' load.
                                    For Each live As PELTALINDataSet.LocalSpeciesRow In _dataset.LocalSpecies
                                        ' Rows with no master GUID are skipped; they have nothing
                                        ' to reconcile.
                                        If Not live.IsLocalSpecies_MasterSpeciesGUIDNull Then
                                            ' Looks up the file's rows in memory, not the
                                            ' server's. No match gives an empty array, which skips
                                            ' the inner loop and makes the Update below send
                                            ' nothing.
                                            Dim mslr() As DataRow = _dataset.MasterSpecies.Select("MasterSpecies_Guid = " & GuidToSQL_String(live.LocalSpecies_MasterSpeciesGUID))
                                            For Each ms As DataRow In mslr
                                                ' This count runs on the transaction's own
                                                ' connection, inside the transaction, so it sees
                                                ' the rows changed above. If it fails it throws
                                                ' into the Catch below, which rolls back.
                                                Dim ssql As String = "SELECT COUNT(*) AS RecordCount FROM MasterSpecies WHERE MasterSpecies_Guid = '" & live.LocalSpecies_MasterSpeciesGUID.ToString & "'"
                                                Dim dtCount As DataTable = New DataTable
                                                Using countCommand As SqlCommand = New SqlCommand(ssql, conn, transaction)
                                                    dtCount.Load(countCommand.ExecuteReader())
                                                End Using
                                                ' A count above zero means the server still holds
                                                ' this GUID, so SetModified marks the file's row for
                                                ' an UPDATE that overwrites the server row with the
                                                ' file's values. Fill accepts changes by default, so
                                                ' rows with a count of zero stay Unchanged and are
                                                ' not sent, and nothing is inserted.
                                                If CInt(dtCount.Rows(0)("RecordCount")) > 0 Then
                                                    ms.SetModified()
                                                End If
                                            Next
                                            ' Runs once per LocalSpecies row, so a master GUID
                                            ' shared by several LocalSpecies rows is marked and
                                            ' sent once for each of them.
                                            ta.Update(mslr)
                                        End If
                                    Next
                                    ' Commit comes before AcceptChanges so the in-memory states
                                    ' are cleared only after the server has kept the changes.
                                    transaction.Commit()
                                    _dataset.MasterSpecies.AcceptChanges()
                                Catch ex As Exception
                                    ' On any failure in the block, the rollback undoes the trim
                                    ' and the NULL update, and RejectChanges returns the rows
                                    ' marked by SetModified to Unchanged.
                                    transaction.Rollback()
                                    LogExceptionInFunction(ex, False)
                                    _dataset.MasterSpecies.RejectChanges()
                                End Try
                            End Using
                            conn.Close()
                        End Using
                    End If

                    oconn.Close()
                End Using
            Catch eFile As Exception
                ' Failures that the inner handlers do not catch end up here and are shown as a
                ' missing-file message. These include opening the compact file, the fill, and
                ' opening the server connection or its transaction.
                ShowInfoMessage(masterspeciesfile.ToString & " : File can't be found")
                LogExceptionInFunction(eFile, False)
            End Try
        End Sub

        ''' <summary>
        ''' The transaction must be a SqlTransaction or the CType throws; the command runs on that
        ''' transaction's connection. The IS NOT NULL filter matters because NOT IN against a list
        ''' that contains NULL matches no rows. If LocalSpecies holds no non-null references at all,
        ''' the subquery is empty and every MasterSpecies row is deleted.
        ''' </summary>
        Public Sub TrimInternalMasterSpeciesTable(ByRef transaction As IDbTransaction) Implements IDataInstance.TrimInternalMasterSpeciesTable
            Dim sqlTrans As SqlTransaction = CType(transaction, SqlTransaction)
            Using command As SqlCommand = New SqlCommand()
                With command
                    .Connection = sqlTrans.Connection
                    .Transaction = sqlTrans
                    .CommandText =
                                    "DELETE FROM MasterSpecies WHERE MasterSpecies_GUID NOT IN (" &
                                    "SELECT LocalSpecies_MasterSpeciesGUID FROM LocalSpecies WHERE LocalSpecies_MasterSpeciesGUID IS NOT NULL)"
                    ' Execute your command
                    command.ExecuteNonQuery()
                End With
            End Using
        End Sub

        ''' <summary>
        ''' Opens a new connection for each call and reads the whole result into a DataTable. On
        ''' failure it logs the SQL text and the exception and returns Nothing, so callers can tell
        ''' a failure from an empty result.
        ''' </summary>
        Public Function ExecuteSQLAgainstDatabaseGetDataTable(SQL As String, connectionString As String) As DataTable Implements IDataInstance.ExecuteSQLAgainstDatabaseGetDataTable
            Dim dtReturn As DataTable = New DataTable
            Try
                Using connection As SqlConnection = New SqlConnection(connectionString)
                    ' A freshly created connection starts closed, so this always opens it.
                    If connection.State <> ConnectionState.Open Then connection.Open()
                    Using sqlCom As SqlCommand = New SqlCommand(SQL, connection)
                        sqlCom.CommandTimeout = 600 ' 10 minutes per statement total
                        dtReturn.Load(sqlCom.ExecuteReader())

                    End Using
                    If connection.State <> ConnectionState.Closed Then connection.Close()
                End Using
                Return dtReturn
            Catch ex As Exception
                LogWarning(SQL)
                LogWarning(ex)
                Return Nothing
            End Try
        End Function

        ''' <summary>
        ''' Unlike the public overload, this one neither opens nor closes the connection; the caller
        ''' must pass it already open. The ByRef connection is never reassigned. Failures are logged
        ''' and return Nothing.
        ''' </summary>
        Private Function ExecuteSQLAgainstDatabaseGetDataTable(SQL As String, ByRef connection As SqlConnection) As DataTable
            Dim dtReturn As DataTable = New DataTable
            Try
                Using sqlCom As SqlCommand = New SqlCommand(SQL, connection)
                    sqlCom.CommandTimeout = 600 ' 10 minutes per statement total
                    dtReturn.Load(sqlCom.ExecuteReader())

                End Using

                Return dtReturn
            Catch ex As Exception
                LogWarning(SQL)
                LogWarning(ex)
                Return Nothing
            End Try
        End Function

        ''' <summary>
        ''' Returns True whenever the statement runs without an exception, whatever number of rows
        ''' it affects. Errors are logged and return False.
        ''' </summary>
        Public Function ExecuteSQLAgainstDatabase(ByVal SQL As String, ByVal ConnectionString As String) As Boolean Implements IDataInstance.ExecuteSQLAgainstDatabase
            Try
                Using connection As SqlConnection = New SqlConnection(ConnectionString)
                    If connection.State <> ConnectionState.Open Then connection.Open()
                    Using sqlCom As SqlCommand = New SqlCommand(SQL, connection)
                        sqlCom.CommandTimeout = 600 ' 10 minutes per statement total
                        sqlCom.ExecuteNonQuery()
                    End Using
                    If connection.State <> ConnectionState.Closed Then connection.Close()
                End Using
                Return True
            Catch ex As Exception
                LogExceptionInFunction(ex, False)
                Return False
            End Try
        End Function

        ''' <summary>
        ''' Loads the tables in a fixed order over one connection. A RegistrationUnit of Nothing
        ''' becomes Guid.Empty, which is passed to the filtered adapters as is.
        ''' </summary>
        Private Sub FillDataset(ByVal RegistrationUnit As PELTALINDataSet.RegistrationUnitRow)
            Try
                Dim RegistrationUnitGUID As Guid
                Using connection As SqlConnection = New SqlConnection(_sqlDatabaseInformation.ConnectionString)
                    If RegistrationUnit Is Nothing Then
                        RegistrationUnitGUID = Guid.Empty
                    Else
                        RegistrationUnitGUID = RegistrationUnit.RegistrationUnit_GUID
                    End If
                    ' Every table gets BeginInit here and EndInit after the Using block. An
                    ' exception jumps straight to the Catch and skips the EndInit calls.
                    DataSet.Schema_Version.BeginInit()
                    DataSet.LU_LifeCycle.BeginInit()
                    DataSet.LU_LifeForm.BeginInit()
                    DataSet.LocalSpecies.BeginInit()
                    DataSet.SpeciesPickList.BeginInit()
                    DataSet.AuxSpecies.BeginInit()
                    DataSet.MM_LocalSpecies_SpeciesPickList.BeginInit()
                    DataSet.RegistrationUnit.BeginInit()
                    DataSet.CandidatePlot.BeginInit()
                    DataSet.LU_MacroPlot_Type.BeginInit()
                    DataSet.ProjectUnit.BeginInit()
                    DataSet.MacroPlot.BeginInit()
                    DataSet.MonitoringStatus.BeginInit()
                    DataSet.SampleEvent.BeginInit()
                    DataSet.MetaData.BeginInit()
                    DataSet.MM_ProjectUnit_MacroPlot.BeginInit()
                    DataSet.MM_MonitoringStatus_SampleEvent.BeginInit()
                    DataSet.MM_SampleEvent_Protocol.BeginInit()
                    DataSet.FuelConstants_CWD.BeginInit()
                    DataSet.FuelConstants_DL.BeginInit()
                    DataSet.FuelConstants_ExpDL.BeginInit()
                    DataSet.FuelConstants_FWD.BeginInit()
                    DataSet.FuelConstants_Veg.BeginInit()
                    DataSet.DataGridViewSettings.BeginInit()
                    DataSet.Settings.BeginInit()

                    ' Every adapter is given the same connection object, so the single Open below
                    ' serves all the fills.
                    Dim Schema_VersionTableAdapter As New Schema_VersionTableAdapter
                    Schema_VersionTableAdapter.Connection = connection
                    Dim LU_LifeCycleTableAdapter As New LU_LifeCycleTableAdapter
                    LU_LifeCycleTableAdapter.Connection = connection
                    Dim LU_LifeFormTableAdapter As New LU_LifeFormTableAdapter
                    LU_LifeFormTableAdapter.Connection = connection
                    Dim LocalSpeciesTableAdapter As New LocalSpeciesTableAdapter
                    LocalSpeciesTableAdapter.Connection = connection
                    Dim SpeciesPickListTableAdapter As New SpeciesPickListTableAdapter
                    SpeciesPickListTableAdapter.Connection = connection
                    Dim AuxSpeciesTableAdapter As New AuxSpeciesTableAdapter
                    AuxSpeciesTableAdapter.Connection = connection
                    Dim MM_LocalSpecies_SpeciesPickListTableAdapter As New MM_LocalSpecies_SpeciesPickListTableAdapter
                    MM_LocalSpecies_SpeciesPickListTableAdapter.Connection = connection
                    Dim RegistrationUnitTableAdapter As New RegistrationUnitTableAdapter
                    RegistrationUnitTableAdapter.Connection = connection
                    Dim CandidatePlotTableAdapter As New CandidatePlotTableAdapter
                    CandidatePlotTableAdapter.Connection = connection
                    Dim LU_MacroPlot_TypeTableAdapter As New LU_MacroPlot_TypeTableAdapter
                    LU_MacroPlot_TypeTableAdapter.Connection = connection
                    Dim ProjectUnitTableAdapter As New ProjectUnitTableAdapter
                    ProjectUnitTableAdapter.Connection = connection
                    Dim MacroPlotTableAdapter As New MacroPlotTableAdapter
                    MacroPlotTableAdapter.Connection = connection
                    Dim MonitoringStatusTableAdapter As New MonitoringStatusTableAdapter
                    MonitoringStatusTableAdapter.Connection = connection
                    Dim SampleEventTableAdapter As New SampleEventTableAdapter
                    SampleEventTableAdapter.Connection = connection
                    Dim MetaDataTableAdapter As New MetaDataTableAdapter
                    MetaDataTableAdapter.Connection = connection
                    Dim MM_ProjectUnit_MacroPlotTableAdapter As New MM_ProjectUnit_MacroPlotTableAdapter
                    MM_ProjectUnit_MacroPlotTableAdapter.Connection = connection
                    Dim MM_MonitoringStatus_SampleEventTableAdapter As New MM_MonitoringStatus_SampleEventTableAdapter
                    MM_MonitoringStatus_SampleEventTableAdapter.Connection = connection
                    Dim MM_SampleEvent_ProtocolTableAdapter As New MM_SampleEvent_ProtocolTableAdapter
                    MM_SampleEvent_ProtocolTableAdapter.Connection = connection
                    Dim FuelConstants_CWDTableAdapter As New FuelConstants_CWDTableAdapter
                    FuelConstants_CWDTableAdapter.Connection = connection
                    Dim FuelConstants_DLTableAdapter As New FuelConstants_DLTableAdapter
                    FuelConstants_DLTableAdapter.Connection = connection
                    Dim FuelConstants_ExpDLTableAdapter As New FuelConstants_ExpDLTableAdapter
                    FuelConstants_ExpDLTableAdapter.Connection = connection
                    Dim FuelConstants_FWDTableAdapter As New FuelConstants_FWDTableAdapter
                    FuelConstants_FWDTableAdapter.Connection = connection
                    Dim FuelConstants_VegTableAdapter As New FuelConstants_VegTableAdapter
                    FuelConstants_VegTableAdapter.Connection = connection
                    Dim DataGridViewSettingsTableAdapter As New DataGridViewSettingsTableAdapter
                    DataGridViewSettingsTableAdapter.Connection = connection
                    Dim SettingsTableAdapter As New SettingsTableAdapter
                    SettingsTableAdapter.Connection = connection
                    ' Opened once before the fills; an adapter's Fill leaves an already-open
                    ' connection open, and the Using block closes it at the end.
                    connection.Open()
                    With _dataset
                        Schema_VersionTableAdapter.Fill(.Schema_Version)
                        LU_LifeCycleTableAdapter.Fill(.LU_LifeCycle)
                        LU_LifeFormTableAdapter.Fill(.LU_LifeForm)
                        ' AuxSpecies and LocalSpecies must load before FillMasterSpecies, whose
                        ' reconciliation loop reads _dataset.LocalSpecies.
                        AuxSpeciesTableAdapter.Fill(.AuxSpecies, RegistrationUnitGUID)
                        LocalSpeciesTableAdapter.Fill(.LocalSpecies, RegistrationUnitGUID)
                        'Get current list of MasterSpecies records.
                        FillMasterSpecies()
                        ' FillMasterSpecies opens its own compact and server connections and does
                        ' not use this one.
                        SpeciesPickListTableAdapter.Fill(.SpeciesPickList, RegistrationUnitGUID)
                        MM_LocalSpecies_SpeciesPickListTableAdapter.Fill(.MM_LocalSpecies_SpeciesPickList, RegistrationUnitGUID)
                        ' Only the RegistrationUnit fill turns Guid.Empty into Nothing; the other
                        ' filtered fills receive Guid.Empty itself.
                        If RegistrationUnitGUID = Guid.Empty Then
                            RegistrationUnitTableAdapter.Fill(.RegistrationUnit, Nothing)
                        Else
                            RegistrationUnitTableAdapter.Fill(.RegistrationUnit, RegistrationUnitGUID)
                        End If
                        CandidatePlotTableAdapter.Fill(.CandidatePlot, RegistrationUnitGUID)
                        ' The lookup, fuel constant and MM_ProjectUnit_MacroPlot fills take no
                        ' registration unit argument.
                        LU_MacroPlot_TypeTableAdapter.Fill(.LU_MacroPlot_Type)
                        ProjectUnitTableAdapter.Fill(.ProjectUnit, RegistrationUnitGUID)
                        MacroPlotTableAdapter.Fill(.MacroPlot, RegistrationUnitGUID)
                        MonitoringStatusTableAdapter.Fill(.MonitoringStatus, RegistrationUnitGUID)
                        SampleEventTableAdapter.Fill(.SampleEvent, RegistrationUnitGUID)
                        MetaDataTableAdapter.Fill(.MetaData, RegistrationUnitGUID)
                        MM_ProjectUnit_MacroPlotTableAdapter.Fill(.MM_ProjectUnit_MacroPlot)
                        MM_MonitoringStatus_SampleEventTableAdapter.Fill(.MM_MonitoringStatus_SampleEvent, RegistrationUnitGUID)
                        MM_SampleEvent_ProtocolTableAdapter.Fill(.MM_SampleEvent_Protocol, RegistrationUnitGUID)
                        FuelConstants_CWDTableAdapter.Fill(.FuelConstants_CWD)
                        FuelConstants_DLTableAdapter.Fill(.FuelConstants_DL)
                        FuelConstants_ExpDLTableAdapter.Fill(.FuelConstants_ExpDL)
                        FuelConstants_FWDTableAdapter.Fill(.FuelConstants_FWD)
                        FuelConstants_VegTableAdapter.Fill(.FuelConstants_Veg)
                        ' Both settings tables load through FillBy rather than Fill, again with no
                        ' registration unit argument.
                        DataGridViewSettingsTableAdapter.FillBy(DataSet.DataGridViewSettings)
                        SettingsTableAdapter.FillBy(.Settings)
                    End With
                End Using

                ' EndInit runs after the connection has been disposed, once all rows are in place.
                _dataset.Schema_Version.EndInit()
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
                _dataset.DataGridViewSettings.EndInit()
                _dataset.Settings.EndInit()
            Catch ex As Exception
                ' The exception is logged and not rethrown, so the caller keeps whatever tables
                ' had loaded before the failure.
                LogExceptionInFunction(ex, False)
            End Try
        End Sub
#End Region 'Fill Functions

    End Class

End Namespace
