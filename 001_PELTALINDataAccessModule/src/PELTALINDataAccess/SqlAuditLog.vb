' Records field-level changes in a SQL Server table named AuditLog, and can create that table on
' demand. Each change is stored as an entity identifier, a column name, the old and new values, a
' timestamp and the Windows account. Every public Log* override follows the same path. It asks an
' inherited helper for the identifier string of the changed row and passes both values through the
' inherited GetValueForDb. It then builds a SqlCommand bound to either the caller's SqlTransaction
' or the caller's SqlConnection, and hands it to the private Log routine, which fills and runs one
' parameterised INSERT. Call CreateTableIfNotExists before the first Log* call, since the INSERT
' assumes the table exists; every method catches and logs its own exceptions, so a failed write
' raises nothing to the caller.
Imports System.Data.Common
Imports System.Data.SqlClient
Imports PELTALIN.DataAccessModule.ProtocolManagerDataAccess
Imports PELTALIN.ErrorModule

Namespace PELTALINDataAccess
''' <summary>
''' The table check and table creation go through the inherited _DataInstance, while the inserts use
''' whatever connection or transaction the caller passes in.
''' </summary>
Public Class SqlAuditLog
    Inherits AuditLog

    ''' <summary>
    ''' The IDENTITY(1,1) key gives each row a unique, increasing number, so entries keep their
    ''' insertion order. SYSNAME limits column names to 128 characters; the identifier and both
    ''' values allow 4000 and the username 512. A longer string makes the insert fail with a
    ''' truncation error, which Log catches, so that entry is lost. From and To are the only
    ''' nullable columns, so they are the only ones that can hold a database NULL.
    ''' </summary>
    Private Const _CreateSql As String = "CREATE TABLE AuditLog " & _
                    "( AuditLog_ID BIGINT IDENTITY(1,1) NOT NULL PRIMARY KEY, " & _
                      "AuditLog_Date DATETIME2 NOT NULL, " & _
                      "AuditLog_Identifier NVARCHAR(4000) NOT NULL, " & _
                      "AuditLog_Column SYSNAME NOT NULL, " & _
                      "AuditLog_From_Value NVARCHAR(4000) NULL, " & _
                      "AuditLog_To_Value NVARCHAR(4000) NULL, " & _
                      "AuditLog_Username NVARCHAR(512) NOT NULL )"
    ''' <summary>
    ''' This name must match the one in _CreateSql and in the INSERT text. If only this constant is
    ''' renamed, CreateTableIfNotExists looks for the wrong table and its CREATE fails because the
    ''' real table already exists.
    ''' </summary>
    Private Const _TableName As String = "AuditLog"

    ''' <summary>
    ''' This constructor passes no data instance to the base class. If _DataInstance stays Nothing,
    ''' both table methods return False, but the Log* methods still work because they only use the
    ''' connection they are given.
    ''' </summary>
    Public Sub New()

    End Sub

    ''' <summary>
    ''' Passes dataInstance on to the AuditLog constructor. The table methods below use
    ''' _DataInstance rather than any connection given to the Log* methods.
    ''' </summary>
    Public Sub New(ByRef dataInstance As IDataInstance)
        MyBase.New(dataInstance)
    End Sub

    ''' <summary>
    ''' Returns True only when a data instance exists and reports that the table is present. A
    ''' missing instance, an absent table and a failed check all give False, so callers cannot tell
    ''' "no table" from "check failed".
    ''' </summary>
    Public Overrides Function CheckTableExists() As Boolean
        Try
            If _DataInstance IsNot Nothing AndAlso _DataInstance.CheckTableExists(_TableName) Then
                Return True
            End If
            Return False
        Catch ex As Exception
            ' The error is logged and turned into False rather than rethrown.
            ExceptionHandling.LogExceptionInFunction(ex, False)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Outcomes: if the table is present, the method returns True without running any SQL. If it is
    ''' absent and an instance exists, the method runs CREATE TABLE and returns True when that
    ''' raised nothing. If the instance is Nothing, the check gives False and the Else branch
    ''' returns False. If the table appears between the check and the CREATE, the CREATE fails, the
    ''' error is logged and the method returns False.
    ''' </summary>
    Public Overrides Function CreateTableIfNotExists() As Boolean
        Try
            If Not CheckTableExists() Then
                If _DataInstance IsNot Nothing Then
                    ' The DDL runs on the data instance's own connection string, not on a
                    ' connection held by a Log* caller.
                    _DataInstance.ExecuteSQLAgainstDatabase(_CreateSql, _DataInstance.ConnectionString())
                Else
                    ' Reached only when the check failed and there is no instance to create the
                    ' table with.
                    Return False
                End If
            End If
            Return True
        Catch ex As Exception
            ExceptionHandling.LogExceptionInFunction(ex, False)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Fills and executes the shared INSERT on a command that the caller has already bound to a
    ''' connection and, optionally, a transaction. The CType requires a SqlCommand; any other
    ''' DbCommand throws and is logged below. Each public caller passes a new SqlCommand, so the
    ''' parameter collection starts empty.
    ''' </summary>
    Private Sub Log(ByRef command As DbCommand, transactionDate As DateTime, identifier As String, column As String, fromValue As Object, toValue As Object)
        Try
            Dim username As String = (Environment.UserDomainName & "\") & Environment.UserName

            With CType(command, SqlCommand)
                ' The parameter names in VALUES must match the names added below one for one.
                ' AuditLog_ID is left out because the IDENTITY column fills it.
                .CommandText = "INSERT INTO AuditLog (AuditLog_Date, AuditLog_Identifier, " & _
                                "AuditLog_Column, AuditLog_From_Value, AuditLog_To_Value, " & _
                                "AuditLog_Username) " & _
                                "VALUES (@AuditLog_Date, @AuditLog_Identifier, @AuditLog_Column, " & _
                                "@AuditLog_From_Value, @AuditLog_To_Value, @AuditLog_Username)"
                ' Typed explicitly as DateTime2 to match the column. AddWithValue on a DateTime
                ' would infer SqlDbType.DateTime, which has a narrower range and coarser
                ' precision.
                .Parameters.Add("@AuditLog_Date", SqlDbType.DateTime2).Value = transactionDate
                ' These parameters take their SQL type from the runtime value; strings become
                ' NVARCHAR, which matches the Unicode columns.
                .Parameters.AddWithValue("@AuditLog_Identifier", identifier)
                .Parameters.AddWithValue("@AuditLog_Column", column)
                ' From and To are Object values, so their SQL type follows whatever GetValueForDb
                ' returned in the caller. The server converts them to NVARCHAR where an implicit
                ' conversion exists; otherwise the insert fails.
                .Parameters.AddWithValue("@AuditLog_From_Value", fromValue)
                .Parameters.AddWithValue("@AuditLog_To_Value", toValue)
                .Parameters.AddWithValue("@AuditLog_Username", username)
                ' Each call writes one row, and the affected-row count is not checked. On a
                ' transaction-bound command, the row becomes permanent only when the caller
                ' commits.
                .ExecuteNonQuery()
            End With
        Catch ex As Exception
            ' Every failure ends here: a bad cast, truncation, a closed connection or a missing
            ' table. Nothing is rethrown, so the calling code carries on without knowing that no
            ' row was written.
            ExceptionHandling.LogExceptionInFunction(ex, False)
        End Try
    End Sub

    ''' <summary>
    ''' Transaction overload for project units. GetProjectUnitIdentifier supplies the identifier,
    ''' and the column argument is written to AuditLog_Column unchanged.
    ''' </summary>
    Public Overrides Sub LogProjectUnit(ByRef dbTransaction As IDbTransaction, ByRef projectUnit As PELTALINDataSet.ProjectUnitRow, ByVal column As String, ByVal transactionDate As Date, ByVal fromValue As Object, ByVal toValue As Object)
        Try
            ' The identifier and both values are computed inside the same Try, so a failure in any
            ' inherited helper also lands in the Catch with no row written.
            Dim projectUnitDisplayID As String = GetProjectUnitIdentifier(projectUnit)
            Dim fromDbValue As Object = GetValueForDb(fromValue)
            Dim toDbValue As Object = GetValueForDb(toValue)
            ' DirectCast needs a concrete SqlTransaction; a transaction from another provider
            ' throws here.
            Dim trans As SqlTransaction = DirectCast(dbTransaction, SqlTransaction)

            ' The Using block disposes only the command. The connection and transaction stay with
            ' the caller, who must commit or roll back and then close them.
            Using cmd As New SqlCommand
                With cmd
                    ' The command takes both the transaction's connection and the transaction
                    ' itself. SqlClient refuses to run a command on a connection with a pending
                    ' local transaction unless the command's Transaction is set. Binding it also
                    ' makes the audit row commit or roll back together with the caller's change.
                    .Connection = trans.Connection
                    .Transaction = trans
                End With
                Log(cmd, transactionDate, projectUnitDisplayID, column, fromDbValue, toDbValue)
            End Using
        Catch ex As Exception
            ExceptionHandling.LogExceptionInFunction(ex, False)
        End Try
    End Sub

    ''' <summary>
    ''' Connection overload: no transaction is attached, so the insert commits on its own and stays
    ''' even if the caller's later work fails. Nothing here opens the connection, so it must already
    ''' be open; if it has a pending transaction, SqlClient rejects the command.
    ''' </summary>
    Public Overrides Sub LogProjectUnit(ByRef dbConnection As IDbConnection, ByRef projectUnit As PELTALINDataSet.ProjectUnitRow, ByVal column As String, ByVal transactionDate As Date, ByVal fromValue As Object, ByVal toValue As Object)
        Try
            Dim projectUnitDisplayID As String = GetProjectUnitIdentifier(projectUnit)
            Dim fromDbValue As Object = GetValueForDb(fromValue)
            Dim toDbValue As Object = GetValueForDb(toValue)
            ' Another provider's connection makes this cast throw, and the Catch logs it.
            Dim conn As SqlConnection = DirectCast(dbConnection, SqlConnection)

            Using cmd As New SqlCommand
                cmd.Connection = conn
                Log(cmd, transactionDate, projectUnitDisplayID, column, fromDbValue, toDbValue)
            End Using
        Catch ex As Exception
            ExceptionHandling.LogExceptionInFunction(ex, False)
        End Try
    End Sub

    ''' <summary>
    ''' Same transaction path as LogProjectUnit, except that GetMacroPlotIdentifier builds the
    ''' identifier from the MacroPlotRow.
    ''' </summary>
    Public Overrides Sub LogMacroPlot(ByRef dbTransaction As IDbTransaction, ByRef macroPlot As PELTALINDataSet.MacroPlotRow, ByVal column As String, ByVal transactionDate As Date, ByVal fromValue As Object, ByVal toValue As Object)
        Try
            Dim macroPlotIdentifier As String = GetMacroPlotIdentifier(macroPlot)
            Dim fromDbValue As Object = GetValueForDb(fromValue)
            Dim toDbValue As Object = GetValueForDb(toValue)
            Dim trans As SqlTransaction = DirectCast(dbTransaction, SqlTransaction)

            Using cmd As New SqlCommand
                With cmd
                    .Connection = trans.Connection
                    .Transaction = trans
                End With
                Log(cmd, transactionDate, macroPlotIdentifier, column, fromDbValue, toDbValue)
            End Using
        Catch ex As Exception
            ExceptionHandling.LogExceptionInFunction(ex, False)
        End Try
    End Sub

    ''' <summary>
    ''' Connection counterpart for macro plots; the row commits by itself as soon as ExecuteNonQuery
    ''' completes.
    ''' </summary>
    Public Overrides Sub LogMacroPlot(ByRef dbConnection As IDbConnection, ByRef macroPlot As PELTALINDataSet.MacroPlotRow, ByVal column As String, ByVal transactionDate As Date, ByVal fromValue As Object, ByVal toValue As Object)
        Try
            Dim macroPlotIdentifier As String = GetMacroPlotIdentifier(macroPlot)
            Dim fromDbValue As Object = GetValueForDb(fromValue)
            Dim toDbValue As Object = GetValueForDb(toValue)
            Dim conn As SqlConnection = DirectCast(dbConnection, SqlConnection)

            Using cmd As New SqlCommand
                cmd.Connection = conn
                Log(cmd, transactionDate, macroPlotIdentifier, column, fromDbValue, toDbValue)
            End Using
        Catch ex As Exception
            ExceptionHandling.LogExceptionInFunction(ex, False)
        End Try
    End Sub

    ''' <summary>
    ''' Sample events: GetSampleEventIdentifier supplies the identifier, and the insert joins the
    ''' caller's transaction.
    ''' </summary>
    Public Overrides Sub LogSampleEvent(ByRef dbTransaction As IDbTransaction, ByRef sampleEvent As PELTALINDataSet.SampleEventRow, ByVal column As String, ByVal transactionDate As Date, ByVal fromValue As Object, ByVal toValue As Object)
        Try
            Dim sampleEventIdentifier As String = GetSampleEventIdentifier(sampleEvent)
            Dim fromDbValue As Object = GetValueForDb(fromValue)
            Dim toDbValue As Object = GetValueForDb(toValue)
            Dim trans As SqlTransaction = DirectCast(dbTransaction, SqlTransaction)

            Using cmd As New SqlCommand
                With cmd
                    .Connection = trans.Connection
                    .Transaction = trans
                End With
                Log(cmd, transactionDate, sampleEventIdentifier, column, fromDbValue, toDbValue)
            End Using
        Catch ex As Exception
            ExceptionHandling.LogExceptionInFunction(ex, False)
        End Try
    End Sub

    ''' <summary>
    ''' Connection counterpart for sample events, with no transaction, so the entry is independent
    ''' of any rollback.
    ''' </summary>
    Public Overrides Sub LogSampleEvent(ByRef dbConnection As IDbConnection, ByRef sampleEvent As PELTALINDataSet.SampleEventRow, ByVal column As String, ByVal transactionDate As Date, ByVal fromValue As Object, ByVal toValue As Object)
        Try
            Dim sampleEventIdentifier As String = GetSampleEventIdentifier(sampleEvent)
            Dim fromDbValue As Object = GetValueForDb(fromValue)
            Dim toDbValue As Object = GetValueForDb(toValue)
            Dim conn As SqlConnection = DirectCast(dbConnection, SqlConnection)

            Using cmd As New SqlCommand
                cmd.Connection = conn
                Log(cmd, transactionDate, sampleEventIdentifier, column, fromDbValue, toDbValue)
            End Using
        Catch ex As Exception
            ExceptionHandling.LogExceptionInFunction(ex, False)
        End Try
    End Sub

    ''' <summary>
    ''' Here the identifier combines the sample event with a method row through
    ''' GetSampleAttributeIdentifier. The attribute name, not a table column, fills AuditLog_Column,
    ''' so it must fit within SYSNAME's 128 characters.
    ''' </summary>
    Public Overrides Sub LogSampleAttribute(ByRef dbTransaction As IDbTransaction, ByRef sampleEvent As PELTALINDataSet.SampleEventRow, ByVal method As PMDataSet.MethodRow, ByVal sampleAttribute As String, ByVal transactionDate As Date, ByVal fromValue As Object, ByVal toValue As Object)
        Try
            Dim sampleAttributeIdentifier As String = GetSampleAttributeIdentifier(sampleEvent, method)
            Dim fromDbValue As Object = GetValueForDb(fromValue)
            Dim toDbValue As Object = GetValueForDb(toValue)
            Dim trans As SqlTransaction = DirectCast(dbTransaction, SqlTransaction)

            Using cmd As New SqlCommand
                With cmd
                    .Connection = trans.Connection
                    .Transaction = trans
                End With
                ' sampleAttribute takes the column-name position in the audit row.
                Log(cmd, transactionDate, sampleAttributeIdentifier, sampleAttribute, fromDbValue, toDbValue)
            End Using
        Catch ex As Exception
            ExceptionHandling.LogExceptionInFunction(ex, False)
        End Try
    End Sub

    ''' <summary>
    ''' Connection counterpart for sample attributes. The sampleEvent reference is ByRef and method
    ''' is ByVal; neither is reassigned here.
    ''' </summary>
    Public Overrides Sub LogSampleAttribute(ByRef dbConnection As IDbConnection, ByRef sampleEvent As PELTALINDataSet.SampleEventRow, ByVal method As PMDataSet.MethodRow, ByVal sampleAttribute As String, ByVal transactionDate As Date, ByVal fromValue As Object, ByVal toValue As Object)
        Try
            Dim sampleAttributeIdentifier As String = GetSampleAttributeIdentifier(sampleEvent, method)
            Dim fromDbValue As Object = GetValueForDb(fromValue)
            Dim toDbValue As Object = GetValueForDb(toValue)
            Dim conn As SqlConnection = DirectCast(dbConnection, SqlConnection)

            Using cmd As New SqlCommand
                cmd.Connection = conn
                Log(cmd, transactionDate, sampleAttributeIdentifier, sampleAttribute, fromDbValue, toDbValue)
            End Using
        Catch ex As Exception
            ExceptionHandling.LogExceptionInFunction(ex, False)
        End Try
    End Sub

    ''' <summary>
    ''' The identifier is built from three inputs: the sample event, the method row and
    ''' rowIdentifier. The combined string must fit within the 4000-character identifier column, or
    ''' the insert fails and is only logged.
    ''' </summary>
    Public Overrides Sub LogMethodAttribute(ByRef dbTransaction As IDbTransaction, ByRef sampleEvent As PELTALINDataSet.SampleEventRow, ByVal method As PMDataSet.MethodRow, ByVal rowIdentifier As String, ByVal methodAttribute As String, ByVal transactionDate As Date, ByVal fromValue As Object, ByVal toValue As Object)
        Try
            Dim methodAttributeIdentifier As String = GetMethodAttributeIdentifier(sampleEvent, method, rowIdentifier)
            Dim fromDbValue As Object = GetValueForDb(fromValue)
            Dim toDbValue As Object = GetValueForDb(toValue)
            Dim trans As SqlTransaction = DirectCast(dbTransaction, SqlTransaction)

            Using cmd As New SqlCommand
                With cmd
                    .Connection = trans.Connection
                    .Transaction = trans
                End With
                ' methodAttribute is recorded as the column name, so the same 128-character limit
                ' applies.
                Log(cmd, transactionDate, methodAttributeIdentifier, methodAttribute, fromDbValue, toDbValue)
            End Using
        Catch ex As Exception
            ExceptionHandling.LogExceptionInFunction(ex, False)
        End Try
    End Sub

    ''' <summary>
    ''' Connection counterpart for method attributes. The identifier is built the same way, but the
    ''' row is written outside any transaction.
    ''' </summary>
    Public Overrides Sub LogMethodAttribute(ByRef dbConnection As IDbConnection, ByRef sampleEvent As PELTALINDataSet.SampleEventRow, ByVal method As PMDataSet.MethodRow, ByVal rowIdentifier As String, ByVal methodAttribute As String, ByVal transactionDate As Date, ByVal fromValue As Object, ByVal toValue As Object)
        Try
            Dim methodAttributeIdentifier As String = GetMethodAttributeIdentifier(sampleEvent, method, rowIdentifier)
            Dim fromDbValue As Object = GetValueForDb(fromValue)
            Dim toDbValue As Object = GetValueForDb(toValue)
            Dim conn As SqlConnection = DirectCast(dbConnection, SqlConnection)

            Using cmd As New SqlCommand
                cmd.Connection = conn
                Log(cmd, transactionDate, methodAttributeIdentifier, methodAttribute, fromDbValue, toDbValue)
            End Using
        Catch ex As Exception
            ExceptionHandling.LogExceptionInFunction(ex, False)
        End Try
    End Sub

    ''' <summary>
    ''' Entries for MM_MonitoringStatus_SampleEventRow rows:
    ''' GetMonitoringStatusSampleEventIdentifier supplies the identifier, and the insert joins the
    ''' caller's transaction.
    ''' </summary>
    Public Overrides Sub LogMonitoringStatusSampleEvent(ByRef dbTransaction As IDbTransaction, ByRef monitoringStatusSampleEvent As PELTALINDataSet.MM_MonitoringStatus_SampleEventRow, ByVal column As String, ByVal transactionDate As Date, ByVal fromValue As Object, ByVal toValue As Object)
        Try
            Dim monitoringStatusSampleEventIdentifier As String = GetMonitoringStatusSampleEventIdentifier(monitoringStatusSampleEvent)
            Dim fromDbValue As Object = GetValueForDb(fromValue)
            Dim toDbValue As Object = GetValueForDb(toValue)
            Dim trans As SqlTransaction = DirectCast(dbTransaction, SqlTransaction)

            Using cmd As New SqlCommand
                With cmd
                    .Connection = trans.Connection
                    .Transaction = trans
                End With
                Log(cmd, transactionDate, monitoringStatusSampleEventIdentifier, column, fromDbValue, toDbValue)
            End Using
        Catch ex As Exception
            ExceptionHandling.LogExceptionInFunction(ex, False)
        End Try
    End Sub

    ''' <summary>
    ''' Connection counterpart for MM_MonitoringStatus_SampleEventRow entries. The connection must
    ''' already be open and free of a pending transaction.
    ''' </summary>
    Public Overrides Sub LogMonitoringStatusSampleEvent(ByRef dbConnection As IDbConnection, ByRef monitoringStatusSampleEvent As PELTALINDataSet.MM_MonitoringStatus_SampleEventRow, ByVal column As String, ByVal transactionDate As Date, ByVal fromValue As Object, ByVal toValue As Object)
        Try
            Dim monitoringStatusSampleEventIdentifier As String = GetMonitoringStatusSampleEventIdentifier(monitoringStatusSampleEvent)
            Dim fromDbValue As Object = GetValueForDb(fromValue)
            Dim toDbValue As Object = GetValueForDb(toValue)
            Dim conn As SqlConnection = DirectCast(dbConnection, SqlConnection)

            Using cmd As New SqlCommand
                cmd.Connection = conn
                Log(cmd, transactionDate, monitoringStatusSampleEventIdentifier, column, fromDbValue, toDbValue)
            End Using
        Catch ex As Exception
            ExceptionHandling.LogExceptionInFunction(ex, False)
        End Try
    End Sub

    ''' <summary>
    ''' Entries for MM_SampleEvent_ProtocolRow rows, identified through
    ''' GetSampleEventProtocolIdentifier. The write is bound to the caller's transaction.
    ''' </summary>
    Public Overrides Sub LogSampleEventProtocol(ByRef dbTransaction As IDbTransaction, ByRef sampleEventProtocol As PELTALINDataSet.MM_SampleEvent_ProtocolRow, ByVal column As String, ByVal transactionDate As Date, ByVal fromValue As Object, ByVal toValue As Object)
        Try
            Dim sampleEventProtocolIdentifier As String = GetSampleEventProtocolIdentifier(sampleEventProtocol)
            Dim fromDbValue As Object = GetValueForDb(fromValue)
            Dim toDbValue As Object = GetValueForDb(toValue)
            Dim trans As SqlTransaction = DirectCast(dbTransaction, SqlTransaction)

            Using cmd As New SqlCommand
                With cmd
                    .Connection = trans.Connection
                    .Transaction = trans
                End With
                Log(cmd, transactionDate, sampleEventProtocolIdentifier, column, fromDbValue, toDbValue)
            End Using
        Catch ex As Exception
            ExceptionHandling.LogExceptionInFunction(ex, False)
        End Try
    End Sub

    ''' <summary>
    ''' Connection counterpart for MM_SampleEvent_ProtocolRow entries; the row stands on its own
    ''' once inserted.
    ''' </summary>
    Public Overrides Sub LogSampleEventProtocol(ByRef dbConnection As IDbConnection, ByRef sampleEventProtocol As PELTALINDataSet.MM_SampleEvent_ProtocolRow, ByVal column As String, ByVal transactionDate As Date, ByVal fromValue As Object, ByVal toValue As Object)
        Try
            Dim sampleEventProtocolIdentifier As String = GetSampleEventProtocolIdentifier(sampleEventProtocol)
            Dim fromDbValue As Object = GetValueForDb(fromValue)
            Dim toDbValue As Object = GetValueForDb(toValue)
            Dim conn As SqlConnection = DirectCast(dbConnection, SqlConnection)

            Using cmd As New SqlCommand
                cmd.Connection = conn
                Log(cmd, transactionDate, sampleEventProtocolIdentifier, column, fromDbValue, toDbValue)
            End Using
        Catch ex As Exception
            ExceptionHandling.LogExceptionInFunction(ex, False)
        End Try
    End Sub

    ''' <summary>
    ''' Entries for MM_ProjectUnit_MacroPlotRow rows, identified through
    ''' GetProjectUnitMacroPlotIdentifier. The write commits or rolls back with the caller.
    ''' </summary>
    Public Overrides Sub LogProjectUnitMacroPlot(ByRef dbTransaction As IDbTransaction, ByRef projectUnitMacroPlot As PELTALINDataSet.MM_ProjectUnit_MacroPlotRow, ByVal column As String, ByVal transactionDate As Date, ByVal fromValue As Object, ByVal toValue As Object)
        Try
            Dim projectUnitMacroPlotIdentifier As String = GetProjectUnitMacroPlotIdentifier(projectUnitMacroPlot)
            Dim fromDbValue As Object = GetValueForDb(fromValue)
            Dim toDbValue As Object = GetValueForDb(toValue)
            Dim trans As SqlTransaction = DirectCast(dbTransaction, SqlTransaction)

            Using cmd As New SqlCommand
                With cmd
                    .Connection = trans.Connection
                    .Transaction = trans
                End With
                Log(cmd, transactionDate, projectUnitMacroPlotIdentifier, column, fromDbValue, toDbValue)
            End Using
        Catch ex As Exception
            ExceptionHandling.LogExceptionInFunction(ex, False)
        End Try
    End Sub

    ''' <summary>
    ''' Connection counterpart for MM_ProjectUnit_MacroPlotRow entries; nothing here opens or closes
    ''' the connection.
    ''' </summary>
    Public Overrides Sub LogProjectUnitMacroPlot(ByRef dbConnection As IDbConnection, ByRef projectUnitMacroPlot As PELTALINDataSet.MM_ProjectUnit_MacroPlotRow, ByVal column As String, ByVal transactionDate As Date, ByVal fromValue As Object, ByVal toValue As Object)
        Try
            Dim projectUnitMacroPlotIdentifier As String = GetProjectUnitMacroPlotIdentifier(projectUnitMacroPlot)
            Dim fromDbValue As Object = GetValueForDb(fromValue)
            Dim toDbValue As Object = GetValueForDb(toValue)
            Dim conn As SqlConnection = DirectCast(dbConnection, SqlConnection)

            Using cmd As New SqlCommand
                cmd.Connection = conn
                Log(cmd, transactionDate, projectUnitMacroPlotIdentifier, column, fromDbValue, toDbValue)
            End Using
        Catch ex As Exception
            ExceptionHandling.LogExceptionInFunction(ex, False)
        End Try
    End Sub

    ''' <summary>
    ''' Monitoring status rows, identified through GetMonitoringStatusIdentifier. The insert is part
    ''' of the caller's transaction.
    ''' </summary>
    Public Overrides Sub LogMonitoringStatus(ByRef dbTransaction As IDbTransaction, ByRef monitoringStatus As PELTALINDataSet.MonitoringStatusRow, ByVal column As String, ByVal transactionDate As Date, ByVal fromValue As Object, ByVal toValue As Object)
        Try
            Dim monitoringStatusIdentifier As String = GetMonitoringStatusIdentifier(monitoringStatus)
            Dim fromDbValue As Object = GetValueForDb(fromValue)
            Dim toDbValue As Object = GetValueForDb(toValue)
            Dim trans As SqlTransaction = DirectCast(dbTransaction, SqlTransaction)

            Using cmd As New SqlCommand
                With cmd
                    .Connection = trans.Connection
                    .Transaction = trans
                End With
                Log(cmd, transactionDate, monitoringStatusIdentifier, column, fromDbValue, toDbValue)
            End Using
        Catch ex As Exception
            ExceptionHandling.LogExceptionInFunction(ex, False)
        End Try
    End Sub

    ''' <summary>
    ''' Connection counterpart for monitoring status rows; an invalid cast or closed connection ends
    ''' in the Catch with no row.
    ''' </summary>
    Public Overrides Sub LogMonitoringStatus(ByRef dbConnection As IDbConnection, ByRef monitoringStatus As PELTALINDataSet.MonitoringStatusRow, ByVal column As String, ByVal transactionDate As Date, ByVal fromValue As Object, ByVal toValue As Object)
        Try
            Dim monitoringStatusIdentifier As String = GetMonitoringStatusIdentifier(monitoringStatus)
            Dim fromDbValue As Object = GetValueForDb(fromValue)
            Dim toDbValue As Object = GetValueForDb(toValue)
            Dim conn As SqlConnection = DirectCast(dbConnection, SqlConnection)

            Using cmd As New SqlCommand
                cmd.Connection = conn
                Log(cmd, transactionDate, monitoringStatusIdentifier, column, fromDbValue, toDbValue)
            End Using
        Catch ex As Exception
            ExceptionHandling.LogExceptionInFunction(ex, False)
        End Try
    End Sub

    ''' <summary>
    ''' Metadata rows, identified through GetMetaDataIdentifier and written inside the caller's
    ''' transaction.
    ''' </summary>
    Public Overrides Sub LogMetaData(ByRef dbTransaction As IDbTransaction, ByRef metaData As PELTALINDataSet.MetaDataRow, ByVal column As String, ByVal transactionDate As Date, ByVal fromValue As Object, ByVal toValue As Object)
        Try
            Dim metaDataIdentifier As String = GetMetaDataIdentifier(metaData)
            Dim fromDbValue As Object = GetValueForDb(fromValue)
            Dim toDbValue As Object = GetValueForDb(toValue)
            Dim trans As SqlTransaction = DirectCast(dbTransaction, SqlTransaction)

            Using cmd As New SqlCommand
                With cmd
                    .Connection = trans.Connection
                    .Transaction = trans
                End With
                Log(cmd, transactionDate, metaDataIdentifier, column, fromDbValue, toDbValue)
            End Using
        Catch ex As Exception
            ExceptionHandling.LogExceptionInFunction(ex, False)
        End Try
    End Sub

    ''' <summary>
    ''' Connection counterpart for metadata rows; the entry is kept even if the caller's surrounding
    ''' work is later undone.
    ''' </summary>
    Public Overrides Sub LogMetaData(ByRef dbConnection As IDbConnection, ByRef metaData As PELTALINDataSet.MetaDataRow, ByVal column As String, ByVal transactionDate As Date, ByVal fromValue As Object, ByVal toValue As Object)
        Try
            Dim metaDataIdentifier As String = GetMetaDataIdentifier(metaData)
            Dim fromDbValue As Object = GetValueForDb(fromValue)
            Dim toDbValue As Object = GetValueForDb(toValue)
            Dim conn As SqlConnection = DirectCast(dbConnection, SqlConnection)

            Using cmd As New SqlCommand
                cmd.Connection = conn
                Log(cmd, transactionDate, metaDataIdentifier, column, fromDbValue, toDbValue)
            End Using
        Catch ex As Exception
            ExceptionHandling.LogExceptionInFunction(ex, False)
        End Try
    End Sub

    ''' <summary>
    ''' Candidate plot rows, identified through GetCandidatePlotIdentifier. The audit row follows
    ''' the caller's commit or rollback.
    ''' </summary>
    Public Overrides Sub LogCandidatePlot(ByRef dbTransaction As IDbTransaction, ByRef candidatePlot As PELTALINDataSet.CandidatePlotRow, ByVal column As String, ByVal transactionDate As Date, ByVal fromValue As Object, ByVal toValue As Object)
        Try
            Dim candidatePlotIdentifier As String = GetCandidatePlotIdentifier(candidatePlot)
            Dim fromDbValue As Object = GetValueForDb(fromValue)
            Dim toDbValue As Object = GetValueForDb(toValue)
            Dim trans As SqlTransaction = DirectCast(dbTransaction, SqlTransaction)

            Using cmd As New SqlCommand
                With cmd
                    .Connection = trans.Connection
                    .Transaction = trans
                End With
                Log(cmd, transactionDate, candidatePlotIdentifier, column, fromDbValue, toDbValue)
            End Using
        Catch ex As Exception
            ExceptionHandling.LogExceptionInFunction(ex, False)
        End Try
    End Sub

    ''' <summary>
    ''' Connection counterpart for candidate plots. As in every overload here, errors are logged and
    ''' never reach the caller.
    ''' </summary>
    Public Overrides Sub LogCandidatePlot(ByRef dbConnection As IDbConnection, ByRef candidatePlot As PELTALINDataSet.CandidatePlotRow, ByVal column As String, ByVal transactionDate As Date, ByVal fromValue As Object, ByVal toValue As Object)
        Try
            Dim candidatePlotIdentifier As String = GetCandidatePlotIdentifier(candidatePlot)
            Dim fromDbValue As Object = GetValueForDb(fromValue)
            Dim toDbValue As Object = GetValueForDb(toValue)
            Dim conn As SqlConnection = DirectCast(dbConnection, SqlConnection)

            Using cmd As New SqlCommand
                cmd.Connection = conn
                Log(cmd, transactionDate, candidatePlotIdentifier, column, fromDbValue, toDbValue)
            End Using
        Catch ex As Exception
            ExceptionHandling.LogExceptionInFunction(ex, False)
        End Try
    End Sub

End Class
End Namespace
