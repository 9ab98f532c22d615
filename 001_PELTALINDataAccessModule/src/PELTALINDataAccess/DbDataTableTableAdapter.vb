Imports System.Data.Common
Imports PELTALIN.DataAccessModule.ProtocolManagerDataAccess
Imports PELTALIN.ErrorModule.ExceptionHandling
Imports PELTALIN.Utilities.DataViewTools

Namespace PELTALINDataAccess

    ''' <summary>
    ''' The work every database's DataTableTableAdapter shares: builds the method's sample and
    ''' attribute tables from the protocol (one AttributeDataColumn per attribute), fills them from
    ''' the method's two database tables, and saves their changes in one transaction. The subclass
    ''' names the provider's connection and data adapter.
    ''' </summary>
    Friend MustInherit Class DbDataTableTableAdapter
        Inherits DataTableTableAdapter

        ' No initializers: the base constructor calls the overrides below before they would run.
        Private _SampleAdapter As DbDataAdapter
        Private _AttributeAdapter As DbDataAdapter

        Public Sub New(ByVal PMDataInstance As IPMDataInstance, ByVal MethodRow As PMDataSet.MethodRow, ByRef dataInstance As IDataInstance)
            MyBase.New(PMDataInstance, MethodRow, dataInstance)
        End Sub

        Public Sub New(ByVal PMDataInstance As IPMDataInstance, ByVal MethodRow As PMDataSet.MethodRow, ByVal SampleEventRow As PELTALINDataSet.SampleEventRow, ByRef dataInstance As IDataInstance)
            MyBase.New(PMDataInstance, MethodRow, SampleEventRow, dataInstance)
        End Sub

        Public Sub New(ByVal PMDataInstance As IPMDataInstance, ByVal MethodRow As PMDataSet.MethodRow, ByVal SampleEventRow As PELTALINDataSet.SampleEventRow, ByRef dataInstance As IDataInstance, ByVal fromImport As Boolean)
            MyBase.New(PMDataInstance, MethodRow, SampleEventRow, dataInstance, fromImport)
        End Sub

        Public Sub New(ByVal PMDataInstance As IPMDataInstance, ByVal MethodRow As PMDataSet.MethodRow, ByVal SampleEventRows As List(Of PELTALINDataSet.SampleEventRow), ByRef dataInstance As IDataInstance)
            MyBase.New(PMDataInstance, MethodRow, SampleEventRows, dataInstance)
        End Sub

        Protected MustOverride Function NewConnection(ByVal connectionString As String) As DbConnection
        Protected MustOverride Function NewAdapter() As DbDataAdapter

        Public Overrides ReadOnly Property SampleAttributeDataAdapter As IDataAdapter
            Get
                Return _SampleAdapter
            End Get
        End Property

        Public Overrides ReadOnly Property MethodAttributeDataAdapter As IDataAdapter
            Get
                Return _AttributeAdapter
            End Get
        End Property

        Protected Overrides Function CreateMethodAttributeDataTable(ByVal myDataSet As PMDataSet, ByVal myMethod_Guid As Guid, ByVal MyTableName As String) As AttributeDataTable
            Dim table As New AttributeDataTable(MyTableName)
            Dim key As DataColumn = AddKeyColumn(table, _DataInstance.AttributePrimaryKeyName)
            table.Columns.Add(_DataInstance.AttributeSampleForeignKeyName, KeyType(_DataInstance.SampleDataPrimaryKeyName))
            Dim view As New DataView(myDataSet.MethodAttribute, GetFilterStringByGuid("MethodAtt_Method_GUID", myMethod_Guid), "MethodAtt_Order ASC", DataViewRowState.CurrentRows)
            For Each rowView As DataRowView In view
                Dim r As PMDataSet.MethodAttributeRow = rowView.Row
                table.AddAttributeColumn(r, r.MethodAtt_FieldName, r.MethodAtt_DataType_GUID, If(r.IsNull("MethodAtt_Value_Default"), Nothing, r.MethodAtt_Value_Default), If(r.IsNull("MethodAtt_Caption"), Nothing, r.MethodAtt_Caption))
            Next
            table.Columns.Add("AttributeData_Original_GUID", GetType(Guid))
            table.PrimaryKey = New DataColumn() {key}
            Return table
        End Function

        Protected Overrides Function CreateSampleAttributeDataTable(ByVal myDataSet As PMDataSet, ByVal myMethod_Guid As Guid, ByVal MyTableName As String) As AttributeDataTable
            Dim table As New AttributeDataTable(MyTableName)
            Dim key As DataColumn = AddKeyColumn(table, _DataInstance.SampleDataPrimaryKeyName)
            table.Columns.Add("SampleData_SampleEvent_GUID", GetType(Guid))
            Dim view As New DataView(myDataSet.SampleAttribute, GetFilterStringByGuid("SampleAtt_Method_GUID", myMethod_Guid), "SampleAtt_Order ASC", DataViewRowState.CurrentRows)
            For Each rowView As DataRowView In view
                Dim r As PMDataSet.SampleAttributeRow = rowView.Row
                table.AddAttributeColumn(r, r.SampleAtt_FieldName, r.SampleAtt_DataType_GUID, If(r.IsNull("SampleAtt_Value_Default"), Nothing, r.SampleAtt_Value_Default), If(r.IsNull("SampleAtt_Caption"), Nothing, r.SampleAtt_Caption))
            Next
            table.Columns.Add("SampleData_Original_GUID", GetType(Guid))
            table.PrimaryKey = New DataColumn() {key}
            Return table
        End Function

        ''' <summary>
        ''' Keys named *_ID are numbers the database gives (new rows count down from -1 until saved);
        ''' the others are GUIDs, which new rows get at once.
        ''' </summary>
        Private Shared Function KeyType(ByVal keyName As String) As Type
            Return If(keyName.EndsWith("_ID", StringComparison.OrdinalIgnoreCase), GetType(Integer), GetType(Guid))
        End Function

        Private Shared Function AddKeyColumn(ByVal table As DataTable, ByVal keyName As String) As DataColumn
            Dim key As DataColumn = table.Columns.Add(keyName, KeyType(keyName))
            If key.DataType Is GetType(Integer) Then
                key.AutoIncrement = True
                key.AutoIncrementSeed = -1
                key.AutoIncrementStep = -1
            End If
            Return key
        End Function

        ''' <summary>
        ''' Fills the sample rows of the given sample events, then their attribute rows, and only then
        ''' starts handling new rows (so loaded rows are not taken for new ones).
        ''' </summary>
        Protected Overrides Sub FillSampleTable(ByVal myDataTable As DataTable, ByVal FilterGUIDS As List(Of Guid))
            _SampleAdapter = CreateSelectAdapter(myDataTable.TableName, "SampleData_SampleEvent_GUID", FilterGUIDS)
            _SampleAdapter.Fill(myDataTable)
            FillAttributeTable(Of Object)(_MethodAttributeDataTable, GetSampleDataGUIDS(Of Object)())
            AddHandler myDataTable.TableNewRow, AddressOf SampleDataTable_AddingNew
            AddHandler _MethodAttributeDataTable.TableNewRow, AddressOf AttributeDataTable_AddingNew
        End Sub

        Protected Overrides Sub FillAttributeTable(Of T)(ByVal myDataTable As DataTable, ByVal FilterGUIDS As List(Of T))
            _AttributeAdapter = CreateSelectAdapter(myDataTable.TableName, _DataInstance.AttributeSampleForeignKeyName, FilterGUIDS)
            _AttributeAdapter.Fill(myDataTable)
        End Sub

        ''' <summary>
        ''' An adapter whose select reads the rows of the table whose column holds one of the values
        ''' (each value a parameter).
        ''' </summary>
        Private Function CreateSelectAdapter(Of T)(ByVal tableName As String, ByVal columnName As String, ByVal values As List(Of T)) As DbDataAdapter
            Dim connection As DbConnection = NewConnection(_DataInstance.ConnectionString())
            Dim command As DbCommand = connection.CreateCommand()
            Dim names As New List(Of String)
            If values IsNot Nothing Then
                For Each value As T In values
                    Dim parameter As DbParameter = command.CreateParameter()
                    parameter.ParameterName = "@p" & names.Count
                    parameter.Value = value
                    command.Parameters.Add(parameter)
                    names.Add(parameter.ParameterName)
                Next
            End If
            If names.Count = 0 Then
                command.CommandText = String.Format("SELECT * FROM [{0}] WHERE 1 = 0", tableName)
            Else
                command.CommandText = String.Format("SELECT * FROM [{0}] WHERE [{1}] IN ({2})", tableName, columnName, String.Join(", ", names.ToArray))
            End If
            Dim adapter As DbDataAdapter = NewAdapter()
            adapter.SelectCommand = command
            Return adapter
        End Function

        ''' <summary>
        ''' Saves both tables in one transaction: new and changed sample rows, then all attribute
        ''' changes, then deleted sample rows. With auditing on, the rows' created/modified columns
        ''' (where the database has them) get the user and the audit date. The rows' changes are
        ''' accepted only after the commit.
        ''' </summary>
        Public Overrides Function updateDataTables(Optional ByVal import As Boolean = False, Optional ByVal auditingEnabled As Boolean = False, Optional ByVal auditDate As Nullable(Of DateTime) = Nothing) As Boolean
            Try
                Using connection As DbConnection = NewConnection(_DataInstance.ConnectionString())
                    connection.Open()
                    Using transaction As DbTransaction = connection.BeginTransaction()
                        Try
                            SaveDataTables(connection, transaction, auditingEnabled, auditDate)
                            transaction.Commit()
                        Catch
                            transaction.Rollback()
                            Throw
                        End Try
                    End Using
                End Using
                _SampleAttributeDataTable.AcceptChanges()
                _MethodAttributeDataTable.AcceptChanges()
                ' A later fill of the attribute adapter (a refill) also reads the rows of sample rows saved now.
                _AttributeAdapter = CreateSelectAdapter(_MethodAttributeDataTable.TableName, _DataInstance.AttributeSampleForeignKeyName, GetSampleDataGUIDS(Of Object)())
                Return True
            Catch ex As Exception
                LogExceptionInFunction(ex, False)
                Return False
            End Try
        End Function

        ''' <summary>
        ''' Saves both tables within the caller's connection and transaction, which the caller
        ''' commits or rolls back. A failure reaches the caller, and the rows' changes are not
        ''' accepted.
        ''' </summary>
        Friend Sub SaveDataTables(ByVal connection As DbConnection, ByVal transaction As DbTransaction, ByVal auditingEnabled As Boolean, ByVal auditDate As Nullable(Of DateTime))
            If auditingEnabled Then
                StampAudit(_SampleAttributeDataTable, "SampleData", auditDate)
                StampAudit(_MethodAttributeDataTable, "AttributeData", auditDate)
            End If
            SaveRows(_SampleAttributeDataTable, _DataInstance.SampleDataPrimaryKeyName, DataViewRowState.Added Or DataViewRowState.ModifiedCurrent, connection, transaction)
            SaveRows(_MethodAttributeDataTable, _DataInstance.AttributePrimaryKeyName, DataViewRowState.Added Or DataViewRowState.ModifiedCurrent Or DataViewRowState.Deleted, connection, transaction)
            SaveRows(_SampleAttributeDataTable, _DataInstance.SampleDataPrimaryKeyName, DataViewRowState.Deleted, connection, transaction)
        End Sub

        Private Sub StampAudit(ByVal table As DataTable, ByVal prefix As String, ByVal auditDate As Nullable(Of DateTime))
            Dim stamp As DateTime = If(auditDate.HasValue, auditDate.Value, DateTime.Now)
            For Each row As DataRow In table.Rows
                If row.RowState = DataRowState.Added AndAlso table.Columns.Contains(prefix & "_CreatedBy") Then
                    row(prefix & "_CreatedBy") = _DataInstance.UserID
                    row(prefix & "_CreatedDate") = stamp
                ElseIf row.RowState = DataRowState.Modified AndAlso table.Columns.Contains(prefix & "_ModifiedBy") Then
                    row(prefix & "_ModifiedBy") = _DataInstance.UserID
                    row(prefix & "_ModifiedDate") = stamp
                End If
            Next
        End Sub

        ''' <summary>
        ''' Writes the rows in the given states through commands built from the columns the
        ''' database table has (keyed on keyName).
        ''' </summary>
        Private Sub SaveRows(ByVal table As DataTable, ByVal keyName As String, ByVal states As DataViewRowState, ByVal connection As DbConnection, ByVal transaction As DbTransaction)
            Dim rows() As DataRow = table.Select("", "", states)
            If rows.Length = 0 Then Return

            Dim columns As New List(Of String)
            Using command As DbCommand = connection.CreateCommand()
                command.Transaction = transaction
                command.CommandText = String.Format("SELECT * FROM [{0}] WHERE 1 = 0", table.TableName)
                Using reader As IDataReader = command.ExecuteReader()
                    For i As Integer = 0 To reader.FieldCount - 1
                        If table.Columns.Contains(reader.GetName(i)) Then columns.Add(reader.GetName(i))
                    Next
                End Using
            End Using

            Dim sets As New List(Of String)
            Dim values As New List(Of String)
            For i As Integer = 0 To columns.Count - 1
                values.Add("@p" & i)
                sets.Add(String.Format("[{0}] = @p{1}", columns(i), i))
            Next
            Dim adapter As DbDataAdapter = NewAdapter()
            adapter.AcceptChangesDuringUpdate = False
            adapter.InsertCommand = NewCommand(String.Format("INSERT INTO [{0}] ([{1}]) VALUES ({2})", table.TableName, String.Join("], [", columns.ToArray), String.Join(", ", values.ToArray)), connection, transaction, columns)
            adapter.UpdateCommand = NewCommand(String.Format("UPDATE [{0}] SET {1} WHERE [{2}] = @key", table.TableName, String.Join(", ", sets.ToArray), keyName), connection, transaction, columns, keyName)
            adapter.DeleteCommand = NewCommand(String.Format("DELETE FROM [{0}] WHERE [{1}] = @key", table.TableName, keyName), connection, transaction, Nothing, keyName)
            adapter.Update(rows)
        End Sub

        Private Function NewCommand(ByVal sql As String, ByVal connection As DbConnection, ByVal transaction As DbTransaction, ByVal columns As List(Of String), Optional ByVal keyName As String = Nothing) As DbCommand
            Dim command As DbCommand = connection.CreateCommand()
            command.CommandText = sql
            command.Transaction = transaction
            command.UpdatedRowSource = UpdateRowSource.None
            If columns IsNot Nothing Then
                For i As Integer = 0 To columns.Count - 1
                    AddSourceParameter(command, "@p" & i, columns(i), DataRowVersion.Current)
                Next
            End If
            If keyName IsNot Nothing Then AddSourceParameter(command, "@key", keyName, DataRowVersion.Original)
            Return command
        End Function

        Private Shared Sub AddSourceParameter(ByVal command As DbCommand, ByVal name As String, ByVal sourceColumn As String, ByVal version As DataRowVersion)
            Dim parameter As DbParameter = command.CreateParameter()
            parameter.ParameterName = name
            parameter.SourceColumn = sourceColumn
            parameter.SourceVersion = version
            command.Parameters.Add(parameter)
        End Sub

    End Class

End Namespace
