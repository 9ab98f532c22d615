' Defines the shared base for audit logging of edits to project data rows. Derived classes supply
' the table check and creation and one logging routine per tracked table, each offered once for a
' transaction and once for a connection. The base class stores the data instance used for lookups,
' decides whether a before and after pair counts as a change, and shapes values for storage. It
' also builds a readable label for each kind of row, mostly from the row's Original version, so
' the label names the record as it was before the edit. Every helper catches its own exceptions
' and returns a neutral value instead of throwing.
Imports PELTALIN.DataAccessModule.ProtocolManagerDataAccess
Imports PELTALIN.ErrorModule

Namespace PELTALINDataAccess

    ''' <summary>
    ''' Cannot be created directly; a concrete subclass must implement every MustOverride member
    ''' below before the helpers in this class are usable.
    ''' </summary>
    Public MustInherit Class AuditLog

#Region " Members "

        ''' <summary>
        ''' Source of the in-memory tables that several identifier builders search by GUID. It stays
        ''' Nothing after the parameterless constructor, and any builder that touches it then throws
        ''' NullReferenceException, which its catch turns into an empty label.
        ''' </summary>
        Protected _DataInstance As IDataInstance = Nothing

#End Region

#Region " Abstract Members "

        ''' <summary>
        ''' Both table members return a Boolean, so callers learn success or presence from the
        ''' return value and not from an exception.
        ''' </summary>
        Public MustOverride Function CheckTableExists() As Boolean
        Public MustOverride Function CreateTableIfNotExists() As Boolean

        ''' <summary>
        ''' Each tracked table gets two overloads that differ only in taking an IDbTransaction or an
        ''' IDbConnection, so a log entry can join an open transaction or be written on a plain
        ''' connection. Both receive the row, the column name, the time of the change and the old
        ''' and new values as Object.
        ''' </summary>
        Public MustOverride Sub LogProjectUnit(ByRef dbTransaction As IDbTransaction, ByRef projectUnit As PELTALINDataSet.ProjectUnitRow,
                                               ByVal column As String, ByVal transactionDate As Date,
                                               ByVal fromValue As Object, ByVal toValue As Object)

        Public MustOverride Sub LogProjectUnit(ByRef dbConnection As IDbConnection, ByRef projectUnit As PELTALINDataSet.ProjectUnitRow,
                                       ByVal column As String, ByVal transactionDate As Date,
                                       ByVal fromValue As Object, ByVal toValue As Object)

        Public MustOverride Sub LogMacroPlot(ByRef dbTransaction As IDbTransaction, ByRef macroPlot As PELTALINDataSet.MacroPlotRow,
                                             ByVal column As String, ByVal transactionDate As Date,
                                             ByVal fromValue As Object, ByVal toValue As Object)

        Public MustOverride Sub LogMacroPlot(ByRef dbConnection As IDbConnection, ByRef macroPlot As PELTALINDataSet.MacroPlotRow,
                                             ByVal column As String, ByVal transactionDate As Date,
                                             ByVal fromValue As Object, ByVal toValue As Object)

        Public MustOverride Sub LogSampleEvent(ByRef dbTransaction As IDbTransaction,
                                               ByRef sampleEvent As PELTALINDataSet.SampleEventRow, ByVal column As String,
                                               ByVal transactionDate As Date, ByVal fromValue As Object, ByVal toValue As Object)

        Public MustOverride Sub LogSampleEvent(ByRef dbConnection As IDbConnection,
                                               ByRef sampleEvent As PELTALINDataSet.SampleEventRow, ByVal column As String,
                                               ByVal transactionDate As Date, ByVal fromValue As Object, ByVal toValue As Object)

        ''' <summary>
        ''' The attribute overloads take a method row from the protocol data set as well as the
        ''' sample event, and a free-text attribute name instead of a column name.
        ''' </summary>
        Public MustOverride Sub LogSampleAttribute(ByRef dbTransaction As IDbTransaction, ByRef sampleEvent As PELTALINDataSet.SampleEventRow,
                                                   ByVal method As PMDataSet.MethodRow, ByVal sampleAttribute As String,
                                                   ByVal transactionDate As Date, ByVal fromValue As Object, ByVal toValue As Object)

        Public MustOverride Sub LogSampleAttribute(ByRef dbConnection As IDbConnection, ByRef sampleEvent As PELTALINDataSet.SampleEventRow,
                                                   ByVal method As PMDataSet.MethodRow, ByVal sampleAttribute As String,
                                                   ByVal transactionDate As Date, ByVal fromValue As Object, ByVal toValue As Object)

        ''' <summary>
        ''' Adds a row identifier string to the sample and method context.
        ''' GetMethodAttributeIdentifier shows "New Row" for this value when it is an empty string.
        ''' </summary>
        Public MustOverride Sub LogMethodAttribute(ByRef dbTransaction As IDbTransaction, ByRef sampleEvent As PELTALINDataSet.SampleEventRow,
                                            ByVal method As PMDataSet.MethodRow, ByVal rowIdentifier As String,
                                            ByVal methodAttribute As String, ByVal transactionDate As Date,
                                            ByVal fromValue As Object, ByVal toValue As Object)

        Public MustOverride Sub LogMethodAttribute(ByRef dbConnection As IDbConnection, ByRef sampleEvent As PELTALINDataSet.SampleEventRow,
                                            ByVal method As PMDataSet.MethodRow, ByVal rowIdentifier As String,
                                            ByVal methodAttribute As String, ByVal transactionDate As Date,
                                            ByVal fromValue As Object, ByVal toValue As Object)

        Public MustOverride Sub LogMonitoringStatusSampleEvent(ByRef dbTransaction As IDbTransaction,
                                                               ByRef monitoringStatusSampleEvent As PELTALINDataSet.MM_MonitoringStatus_SampleEventRow,
                                                               ByVal column As String,
                                                               ByVal transactionDate As Date, ByVal fromValue As Object, ByVal toValue As Object)

        Public MustOverride Sub LogMonitoringStatusSampleEvent(ByRef dbConnection As IDbConnection,
                                       ByRef monitoringStatusSampleEvent As PELTALINDataSet.MM_MonitoringStatus_SampleEventRow,
                                       ByVal column As String,
                                       ByVal transactionDate As Date, ByVal fromValue As Object, ByVal toValue As Object)

        Public MustOverride Sub LogSampleEventProtocol(ByRef dbTransaction As IDbTransaction,
                                                       ByRef sampleEventProtocol As PELTALINDataSet.MM_SampleEvent_ProtocolRow,
                                                       ByVal column As String,
                                                       ByVal transactionDate As Date, ByVal fromValue As Object, ByVal toValue As Object)

        Public MustOverride Sub LogSampleEventProtocol(ByRef dbConnection As IDbConnection,
                                                       ByRef sampleEventProtocol As PELTALINDataSet.MM_SampleEvent_ProtocolRow,
                                                       ByVal column As String,
                                                       ByVal transactionDate As Date, ByVal fromValue As Object, ByVal toValue As Object)

        Public MustOverride Sub LogProjectUnitMacroPlot(ByRef dbTransaction As IDbTransaction,
                                                        ByRef projectUnitMacroPlot As PELTALINDataSet.MM_ProjectUnit_MacroPlotRow,
                                                        ByVal column As String,
                                                        ByVal transactionDate As Date, ByVal fromValue As Object, ByVal toValue As Object)

        Public MustOverride Sub LogProjectUnitMacroPlot(ByRef dbConnection As IDbConnection,
                                ByRef projectUnitMacroPlot As PELTALINDataSet.MM_ProjectUnit_MacroPlotRow,
                                ByVal column As String,
                                ByVal transactionDate As Date, ByVal fromValue As Object, ByVal toValue As Object)

        Public MustOverride Sub LogMonitoringStatus(ByRef dbTransaction As IDbTransaction, ByRef monitoringStatus As PELTALINDataSet.MonitoringStatusRow,
                                                    ByVal column As String, ByVal transactionDate As Date,
                                                    ByVal fromValue As Object, ByVal toValue As Object)

        Public MustOverride Sub LogMonitoringStatus(ByRef dbConnection As IDbConnection, ByRef monitoringStatus As PELTALINDataSet.MonitoringStatusRow,
                                            ByVal column As String, ByVal transactionDate As Date,
                                            ByVal fromValue As Object, ByVal toValue As Object)

        Public MustOverride Sub LogMetaData(ByRef dbTransaction As IDbTransaction, ByRef metaData As PELTALINDataSet.MetaDataRow,
                                            ByVal column As String, ByVal transactionDate As Date,
                                            ByVal fromValue As Object, ByVal toValue As Object)

        Public MustOverride Sub LogMetaData(ByRef dbConnection As IDbConnection, ByRef metaData As PELTALINDataSet.MetaDataRow,
                                    ByVal column As String, ByVal transactionDate As Date,
                                    ByVal fromValue As Object, ByVal toValue As Object)

        Public MustOverride Sub LogCandidatePlot(ByRef dbTransaction As IDbTransaction, ByRef candidatePlot As PELTALINDataSet.CandidatePlotRow,
                                    ByVal column As String, ByVal transactionDate As Date,
                                    ByVal fromValue As Object, ByVal toValue As Object)

        Public MustOverride Sub LogCandidatePlot(ByRef dbConnection As IDbConnection, ByRef candidatePlot As PELTALINDataSet.CandidatePlotRow,
                                    ByVal column As String, ByVal transactionDate As Date,
                                    ByVal fromValue As Object, ByVal toValue As Object)

#End Region

#Region "Constructors"

        ''' <summary>
        ''' Leaves _DataInstance as Nothing. Only GetProjectUnitIdentifier, GetMacroPlotIdentifier,
        ''' GetSampleAttributeIdentifier and GetMethodAttributeIdentifier work without it, because
        ''' the other builders search its tables.
        ''' </summary>
        Public Sub New()
            ' Overload: Parameter-less Constructor
        End Sub

        ''' <summary>
        ''' Keeps the supplied reference for later GUID lookups. Any failure is passed to the
        ''' form-construction error handler, so construction itself never throws from here.
        ''' </summary>
        Public Sub New(ByRef dataInstance As IDataInstance)

            Try
                Me._DataInstance = dataInstance
            Catch ex As Exception
                ExceptionHandling.LogExceptionInFormNew(ex, False)
            End Try

        End Sub

#End Region

#Region " Methods "

        ''' <summary>
        ''' Returns True only when the two values differ after normalisation. Nothing, DBNull and
        ''' any value whose ToString is empty all count as "no value". Two missing values are
        ''' unchanged. Two present values are compared by their ToString text, so the type does not
        ''' matter. Examples: DBNull and "" give False; the Integer 5 and the String "5" give False;
        ''' Nothing and "a" give True; "a" and "b" give True.
        ''' </summary>
        Public Function ValueChanged(ByVal fromValue As Object, ByVal toValue As Object) As Boolean
            Try
                Dim convertedFromValue As Object = fromValue
                Dim convertedToValue As Object = toValue

                ' DBNull is checked first because DBNull.ToString yields an empty string, and
                ' Nothing is skipped before ToString is called. A whitespace-only string such as "
                ' " has length 1, so it stays a real value.
                If DBNull.Value.Equals(convertedFromValue) Then
                    convertedFromValue = Nothing
                ElseIf convertedFromValue IsNot Nothing Then
                    If convertedFromValue.ToString.Length = 0 Then
                        convertedFromValue = Nothing
                    End If
                End If

                If DBNull.Value.Equals(convertedToValue) Then
                    convertedToValue = Nothing
                ElseIf convertedToValue IsNot Nothing Then
                    If convertedToValue.ToString.Length = 0 Then
                        convertedToValue = Nothing
                    End If
                End If

                ' The outer test drops the case where both sides are empty. The inner test drops
                ' the case where both sides are present with equal text. Anything left, meaning
                ' one side empty or the texts differ, is a change.
                If Not (convertedFromValue Is Nothing AndAlso convertedToValue Is Nothing) Then
                    If Not (convertedFromValue IsNot Nothing AndAlso convertedToValue IsNot Nothing AndAlso
                            convertedFromValue.ToString = convertedToValue.ToString) Then
                        Return True
                    Else
                        Return False
                    End If
                Else
                    Return False
                End If
            Catch ex As Exception
                ' Any exception, such as one thrown by a value's own ToString, is reported and the
                ' pair is treated as unchanged.
                ExceptionHandling.LogExceptionInFunction(ex, False)
                Return False
            End Try

        End Function

        ''' <summary>
        ''' Turns a value into what is written to the audit store. Nothing, DBNull and empty text
        ''' become DBNull. Anything else becomes its ToString text, cut to at most 4000 characters.
        ''' For example, a 4500-character string keeps its first 4000 characters, and the Integer 12
        ''' becomes "12".
        ''' </summary>
        Protected Function GetValueForDb(ByVal value As Object) As Object
            Try
                If Not DBNull.Value.Equals(value) AndAlso Not value Is Nothing Then
                    Dim stringValue As String = value.ToString

                    ' Truncation applies only to the text form, so a value longer than 4000
                    ' characters is stored partly, not rejected.
                    If stringValue.Length > 4000 Then
                        stringValue = stringValue.Substring(0, 4000)
                    ElseIf stringValue.Length = 0 Then
                        Return DBNull.Value
                    End If

                    Return stringValue
                Else
                    Return DBNull.Value
                End If
            Catch ex As Exception
                ExceptionHandling.LogExceptionInFunction(ex, False)
                ' On an exception the value is stored as DBNull, so a failed conversion records no
                ' value instead of stopping the log write.
                Return DBNull.Value
            End Try

        End Function

        ''' <summary>
        ''' Builds a label of the form "Project Unit: name (GUID: guid)" from the row's Original
        ''' version. That way a renamed unit is still labelled by the name it had before the edit.
        ''' </summary>
        Protected Function GetProjectUnitIdentifier(ByRef projectUnit As PELTALINDataSet.ProjectUnitRow) As String
            Try
                Dim identifier As New Text.StringBuilder("Project Unit: ")

                ' Reading DataRowVersion.Original throws on a row that has no original version,
                ' such as a newly added one, and the catch then returns an empty string. A DBNull
                ' name also fails the CStr conversion and gives an empty label.
                identifier.Append(CStr(projectUnit("ProjectUnit_Name", DataRowVersion.Original)))

                identifier.Append(" (GUID: ")
                identifier.Append(CType(projectUnit("ProjectUnit_GUID", DataRowVersion.Original), Guid).ToString)

                identifier.Append(")")

                Return identifier.ToString
            Catch ex As Exception
                ExceptionHandling.LogExceptionInFunction(ex, False)
                Return ""
            End Try

        End Function

        ''' <summary>
        ''' Same pattern as the project unit label, using the macro plot's original name and GUID.
        ''' </summary>
        Protected Function GetMacroPlotIdentifier(ByRef macroPlot As PELTALINDataSet.MacroPlotRow) As String
            Try
                Dim identifier As New Text.StringBuilder("Macro Plot: ")

                identifier.Append(CStr(macroPlot("MacroPlot_Name", DataRowVersion.Original)))

                identifier.Append(" (GUID: ")
                identifier.Append(CType(macroPlot("MacroPlot_GUID", DataRowVersion.Original), Guid).ToString)

                identifier.Append(")")

                Return identifier.ToString
            Catch ex As Exception
                ExceptionHandling.LogExceptionInFunction(ex, False)
                Return ""
            End Try

        End Function

        ''' <summary>
        ''' Produces "Macro Plot: name (GUID: guid) | Sample Event: date (GUID: guid)". The sample
        ''' event's plot GUID, date and GUID come from its Original version, and the plot is found
        ''' through _DataInstance.
        ''' </summary>
        Protected Function GetSampleEventIdentifier(ByRef sampleEvent As PELTALINDataSet.SampleEventRow) As String
            Try
                Dim macroPlotGUID As Guid = CType(sampleEvent("SampleEvent_Plot_GUID", DataRowVersion.Original), Guid)
                ' The plot is found by the GUID the event originally pointed to, not by its
                ' current parent. If no row matches, the find returns Nothing and the next line
                ' throws, so the method returns an empty string.
                Dim macroPlot As PELTALINDataSet.MacroPlotRow = Me._DataInstance.DataSet.MacroPlot.FindByMacroPlot_GUID(macroPlotGUID)

                Dim identifier As New Text.StringBuilder("Macro Plot: ")
                identifier.Append(macroPlot.MacroPlot_Name)
                identifier.Append(" (GUID: ")
                identifier.Append(macroPlot.MacroPlot_GUID.ToString)
                identifier.Append(") | Sample Event: ")
                ' The date is written as a four-digit year, two-digit month and two-digit day
                ' separated by dashes, with no time part.
                identifier.Append(CType(sampleEvent("SampleEvent_Date", DataRowVersion.Original), Date).ToString("yyyy-MM-dd"))
                identifier.Append(" (GUID: ")
                identifier.Append(CType(sampleEvent("SampleEvent_GUID", DataRowVersion.Original), Guid).ToString)
                identifier.Append(")")

                Return identifier.ToString
            Catch ex As Exception
                ExceptionHandling.LogExceptionInFunction(ex, False)
                Return ""
            End Try

        End Function

        ''' <summary>
        ''' Unlike the sample event label, this one reads current values through typed properties
        ''' and the parent MacroPlotRow, so an edited date or a moved event shows its new state. A
        ''' missing parent or a null method row makes the method return an empty string.
        ''' </summary>
        Protected Function GetSampleAttributeIdentifier(ByRef sampleEvent As PELTALINDataSet.SampleEventRow,
                                                        ByVal method As PMDataSet.MethodRow) As String
            Try
                Dim macroPlot As PELTALINDataSet.MacroPlotRow = sampleEvent.MacroPlotRow

                Dim identifier As New Text.StringBuilder("Macro Plot: ")
                identifier.Append(macroPlot.MacroPlot_Name)
                identifier.Append(" (GUID: ")
                identifier.Append(macroPlot.MacroPlot_GUID.ToString)
                identifier.Append(") | Sample Event: ")
                identifier.Append(sampleEvent.SampleEvent_Date.ToString("yyyy-MM-dd"))
                identifier.Append(" (GUID: ")
                identifier.Append(sampleEvent.SampleEvent_GUID.ToString)
                identifier.Append(") | Method: ")
                identifier.Append(method.Method_Name)
                identifier.Append(" (GUID: ")
                identifier.Append(method.Method_GUID.ToString)
                identifier.Append(")")

                Return identifier.ToString
            Catch ex As Exception
                ExceptionHandling.LogExceptionInFunction(ex, False)
                Return ""
            End Try

        End Function

        ''' <summary>
        ''' Extends the sample attribute label with "| Row Identifier: " and the given text. An
        ''' empty string is shown as "New Row". A Nothing rowIdentifier throws on Length, so the
        ''' whole label becomes an empty string.
        ''' </summary>
        Protected Function GetMethodAttributeIdentifier(ByRef sampleEvent As PELTALINDataSet.SampleEventRow,
                                                        ByVal method As PMDataSet.MethodRow,
                                                        ByVal rowIdentifier As String) As String
            Try
                Dim macroPlot As PELTALINDataSet.MacroPlotRow = sampleEvent.MacroPlotRow

                Dim identifier As New Text.StringBuilder("Macro Plot: ")
                identifier.Append(macroPlot.MacroPlot_Name)
                identifier.Append(" (GUID: ")
                identifier.Append(macroPlot.MacroPlot_GUID.ToString)
                identifier.Append(") | Sample Event: ")
                identifier.Append(sampleEvent.SampleEvent_Date.ToString("yyyy-MM-dd"))
                identifier.Append(" (GUID: ")
                identifier.Append(sampleEvent.SampleEvent_GUID.ToString)
                identifier.Append(") | Method: ")
                identifier.Append(method.Method_Name)
                identifier.Append(" (GUID: ")
                identifier.Append(method.Method_GUID.ToString)
                identifier.Append(") | Row Identifier: ")
                If rowIdentifier.Length > 0 Then
                    identifier.Append(rowIdentifier)
                Else
                    identifier.Append("New Row")
                End If

                Return identifier.ToString
            Catch ex As Exception
                ExceptionHandling.LogExceptionInFunction(ex, False)
                Return ""
            End Try

        End Function

        ''' <summary>
        ''' Resolves both ends of the link row from their original GUIDs: the sample event and its
        ''' parent plot, and the monitoring status. It then joins plot, event and status into one
        ''' label. If any lookup fails, the method returns an empty string.
        ''' </summary>
        Protected Function GetMonitoringStatusSampleEventIdentifier(ByRef monitoringStatusSampleEvent As PELTALINDataSet.MM_MonitoringStatus_SampleEventRow) As String
            Try
                Dim sampleEventGUID As Guid = CType(monitoringStatusSampleEvent("MM_SampleEvent_GUID", DataRowVersion.Original), Guid)
                Dim sampleEvent As PELTALINDataSet.SampleEventRow = Me._DataInstance.DataSet.SampleEvent.FindBySampleEvent_GUID(sampleEventGUID)
                Dim macroPlot As PELTALINDataSet.MacroPlotRow = sampleEvent.MacroPlotRow

                Dim monitoringStatusGUID As Guid = CType(monitoringStatusSampleEvent("MM_MonitoringStatus_GUID", DataRowVersion.Original), Guid)
                ' The status name shown is its current typed value, while the GUID used to find it
                ' is the link row's original one.
                Dim monitoringStatus As PELTALINDataSet.MonitoringStatusRow = Me._DataInstance.DataSet.MonitoringStatus.FindByMonitoringStatus_GUID(monitoringStatusGUID)

                Dim identifier As New Text.StringBuilder("Macro Plot: ")
                identifier.Append(macroPlot.MacroPlot_Name)
                identifier.Append(" (GUID: ")
                identifier.Append(macroPlot.MacroPlot_GUID.ToString)
                identifier.Append(") | Sample Event: ")
                identifier.Append(sampleEvent.SampleEvent_Date.ToString("yyyy-MM-dd"))
                identifier.Append(" (GUID: ")
                identifier.Append(sampleEvent.SampleEvent_GUID.ToString)
                identifier.Append(") | Monitoring Status: ")
                identifier.Append(monitoringStatus.MonitoringStatus_Name)
                identifier.Append(" (GUID: ")
                identifier.Append(monitoringStatus.MonitoringStatus_GUID.ToString)
                identifier.Append(")")

                Return identifier.ToString
            Catch ex As Exception
                ExceptionHandling.LogExceptionInFunction(ex, False)
                Return ""
            End Try

        End Function

        ''' <summary>
        ''' The protocol is searched in the data set of ProtocolDataInstance, not in the main data
        ''' set used for the sample event. Both instances must be loaded for this label to build.
        ''' </summary>
        Protected Function GetSampleEventProtocolIdentifier(ByRef sampleEventProtocol As PELTALINDataSet.MM_SampleEvent_ProtocolRow) As String
            Try
                Dim sampleEventGUID As Guid = CType(sampleEventProtocol("MM_SampleEvent_GUID", DataRowVersion.Original), Guid)
                Dim sampleEvent As PELTALINDataSet.SampleEventRow = Me._DataInstance.DataSet.SampleEvent.FindBySampleEvent_GUID(sampleEventGUID)
                Dim macroPlot As PELTALINDataSet.MacroPlotRow = sampleEvent.MacroPlotRow

                Dim protocolGUID As Guid = CType(sampleEventProtocol("MM_Protocol_GUID", DataRowVersion.Original), Guid)
                Dim protocol As ProtocolManagerDataAccess.PMDataSet.ProtocolRow =
                    Me._DataInstance.ProtocolDataInstance.DataSet.Protocol.FindByProtocol_GUID(protocolGUID)

                Dim identifier As New Text.StringBuilder("Macro Plot: ")
                identifier.Append(macroPlot.MacroPlot_Name)
                identifier.Append(" (GUID: ")
                identifier.Append(macroPlot.MacroPlot_GUID.ToString)
                identifier.Append(") | Sample Event: ")
                identifier.Append(sampleEvent.SampleEvent_Date.ToString("yyyy-MM-dd"))
                identifier.Append(" (GUID: ")
                identifier.Append(sampleEvent.SampleEvent_GUID.ToString)
                identifier.Append(") | Protocol: ")
                identifier.Append(protocol.Protocol_Name)
                identifier.Append(" (GUID: ")
                identifier.Append(protocol.Protocol_GUID.ToString)
                identifier.Append(")")

                Return identifier.ToString
            Catch ex As Exception
                ExceptionHandling.LogExceptionInFunction(ex, False)
                Return ""
            End Try

        End Function

        ''' <summary>
        ''' Looks up the project unit and the macro plot that the link row originally joined. It
        ''' labels them in the order "Project Unit ... | Macro Plot ..." using their current names.
        ''' </summary>
        Protected Function GetProjectUnitMacroPlotIdentifier(ByRef projectUnitMacroPlot As PELTALINDataSet.MM_ProjectUnit_MacroPlotRow) As String
            Try
                Dim projectUnitGUID As Guid = CType(projectUnitMacroPlot("MM_ProjectUnit_GUID", DataRowVersion.Original), Guid)
                Dim projectUnit As PELTALINDataSet.ProjectUnitRow = Me._DataInstance.DataSet.ProjectUnit.FindByProjectUnit_GUID(projectUnitGUID)

                Dim macroPlotGUID As Guid = CType(projectUnitMacroPlot("MM_MacroPlot_GUID", DataRowVersion.Original), Guid)
                Dim macroPlot As PELTALINDataSet.MacroPlotRow = Me._DataInstance.DataSet.MacroPlot.FindByMacroPlot_GUID(macroPlotGUID)

                Dim identifier As New Text.StringBuilder("Project Unit: ")
                identifier.Append(projectUnit.ProjectUnit_Name)
                identifier.Append(" (GUID: ")
                identifier.Append(projectUnit.ProjectUnit_GUID.ToString)
                identifier.Append(") | Macro Plot: ")
                identifier.Append(macroPlot.MacroPlot_Name)
                identifier.Append(" (GUID: ")
                identifier.Append(macroPlot.MacroPlot_GUID.ToString)
                identifier.Append(")")

                Return identifier.ToString
            Catch ex As Exception
                ExceptionHandling.LogExceptionInFunction(ex, False)
                Return ""
            End Try

        End Function

        ''' <summary>
        ''' The owning project unit is found by the status row's original unit GUID, and the status
        ''' name and GUID are also read from the Original version. The label therefore describes the
        ''' record as it was before the edit.
        ''' </summary>
        Protected Function GetMonitoringStatusIdentifier(ByRef monitoringStatus As PELTALINDataSet.MonitoringStatusRow) As String
            Try
                Dim projectUnitGUID As Guid = CType(monitoringStatus("MonitoringStatus_ProjectUnit_GUID", DataRowVersion.Original), Guid)
                Dim projectUnit As PELTALINDataSet.ProjectUnitRow = Me._DataInstance.DataSet.ProjectUnit.FindByProjectUnit_GUID(projectUnitGUID)

                Dim identifier As New Text.StringBuilder("Project Unit: ")
                identifier.Append(projectUnit.ProjectUnit_Name)
                identifier.Append(" (GUID: ")
                identifier.Append(projectUnit.ProjectUnit_GUID.ToString)
                identifier.Append(") | Monitoring Status: ")
                ' The name goes to the builder as an Object. A DBNull name appends as empty text
                ' instead of failing, leaving "Monitoring Status:  (GUID: ...)".
                identifier.Append(monitoringStatus("MonitoringStatus_Name", DataRowVersion.Original))
                identifier.Append(" (GUID: ")
                identifier.Append(monitoringStatus("MonitoringStatus_GUID", DataRowVersion.Original).ToString)
                identifier.Append(")")

                Return identifier.ToString
            Catch ex As Exception
                ExceptionHandling.LogExceptionInFunction(ex, False)
                Return ""
            End Try

        End Function

        ''' <summary>
        ''' Labels a metadata row under its project unit. The original name is replaced by "[No
        ''' Name]" when it is DBNull, Nothing or only whitespace.
        ''' </summary>
        Protected Function GetMetaDataIdentifier(ByRef metaData As PELTALINDataSet.MetaDataRow) As String
            Try
                Dim projectUnitGUID As Guid = CType(metaData("MetaData_ProjectUnit_GUID", DataRowVersion.Original), Guid)
                Dim projectUnit As PELTALINDataSet.ProjectUnitRow = Me._DataInstance.DataSet.ProjectUnit.FindByProjectUnit_GUID(projectUnitGUID)
                Dim metaDataName As String = "[No Name]"

                Dim nameToCheck As Object = metaData("MetaData_Name", DataRowVersion.Original)
                ' The trimmed text is used only for the emptiness test. A kept name is appended
                ' untrimmed, so " Site " stays " Site " in the label.
                If Not IsDBNull(nameToCheck) AndAlso nameToCheck IsNot Nothing AndAlso
                        nameToCheck.ToString.Trim <> String.Empty Then
                    metaDataName = nameToCheck.ToString
                End If

                Dim identifier As New Text.StringBuilder("Project Unit: ")
                identifier.Append(projectUnit.ProjectUnit_Name)
                identifier.Append(" (GUID: ")
                identifier.Append(projectUnit.ProjectUnit_GUID.ToString)
                identifier.Append(") | MetaData: ")
                identifier.Append(metaDataName)
                identifier.Append(" (GUID: ")
                identifier.Append(metaData("MetaData_GUID", DataRowVersion.Original).ToString)
                identifier.Append(")")

                Return identifier.ToString

            Catch ex As Exception
                ExceptionHandling.LogExceptionInFunction(ex, False)
                Return ""
            End Try

        End Function

        ''' <summary>
        ''' Same structure as the metadata label, using the candidate plot's original unit GUID,
        ''' name and GUID. The name is appended as an Object, so a DBNull name shows as empty text,
        ''' not as a placeholder.
        ''' </summary>
        Protected Function GetCandidatePlotIdentifier(ByRef candidatePlot As PELTALINDataSet.CandidatePlotRow) As String
            Try
                Dim projectUnitGUID As Guid = CType(candidatePlot("CandidatePlot_ProjectUnit_GUID", DataRowVersion.Original), Guid)
                Dim projectUnit As PELTALINDataSet.ProjectUnitRow = Me._DataInstance.DataSet.ProjectUnit.FindByProjectUnit_GUID(projectUnitGUID)

                Dim identifier As New Text.StringBuilder("Project Unit: ")
                identifier.Append(projectUnit.ProjectUnit_Name)
                identifier.Append(" (GUID: ")
                identifier.Append(projectUnit.ProjectUnit_GUID.ToString)
                identifier.Append(") | CandidatePlot: ")
                identifier.Append(candidatePlot("CandidatePlot_Name", DataRowVersion.Original))
                identifier.Append(" (GUID: ")
                identifier.Append(candidatePlot("CandidatePlot_GUID", DataRowVersion.Original).ToString)
                identifier.Append(")")

                Return identifier.ToString
            Catch ex As Exception
                ExceptionHandling.LogExceptionInFunction(ex, False)
                ' Like every identifier builder here, a failure yields an empty string instead of
                ' throwing.
                Return ""
            End Try

        End Function

#End Region

    End Class

End Namespace
