Imports System.Data.SqlClient

Namespace PELTALINDataAccess

    ''' <summary>
    ''' The work of a SQL Server table adapter of the typed DataSets, for the tables whose adapter
    ''' is written in this short form: Fill (all rows, or a registration unit's rows through the
    ''' table's RegUnit query), Update of a table, rows or data set (commands built from the table's
    ''' plain select), Connection and SetTransaction as the generated adapters have them.
    ''' </summary>
    Public MustInherit Class SqlTableAdapter
        Inherits System.ComponentModel.Component

        Private ReadOnly _tableName As String
        Private ReadOnly _selectText As String
        Private ReadOnly _selectByRegUnitText As String
        Private _connection As SqlConnection
        Private _transaction As SqlTransaction
        Private _adapter As SqlDataAdapter

        ''' <param name="selectByRegUnitText">Select of one registration unit's rows, with the
        ''' parameter @RegUnit; Nothing where the table has none.</param>
        Protected Sub New(ByVal tableName As String, ByVal selectText As String, Optional ByVal selectByRegUnitText As String = Nothing)
            _tableName = tableName
            _selectText = selectText
            _selectByRegUnitText = selectByRegUnitText
        End Sub

        Public Property Connection() As SqlConnection
            Get
                Return _connection
            End Get
            Set(ByVal value As SqlConnection)
                _connection = value
                _adapter = Nothing
            End Set
        End Property

        ''' <summary>
        ''' Later fills and updates run in the transaction; their rows' changes are then not
        ''' accepted by the update (the caller accepts them after the commit).
        ''' </summary>
        Public Sub SetTransaction(ByVal inTransaction As SqlTransaction)
            If _connection Is Nothing OrElse _connection.State <> ConnectionState.Open Then
                Throw New ArgumentException("Cannot use a transaction on a closed connection.")
            End If
            _transaction = inTransaction
            _adapter = Nothing
        End Sub

        Public Overridable Function Fill(ByVal dataTable As DataTable) As Integer
            Return FillWith(dataTable, NewCommand(_selectText))
        End Function

        Public Overridable Function Fill(ByVal dataTable As DataTable, ByVal RegUnit As Guid) As Integer
            Dim command As SqlCommand = NewCommand(_selectByRegUnitText)
            command.Parameters.AddWithValue("@RegUnit", RegUnit)
            Return FillWith(dataTable, command)
        End Function

        Protected Function FillWith(ByVal dataTable As DataTable, ByVal command As SqlCommand) As Integer
            dataTable.Clear()
            Using adapter As New SqlDataAdapter(command)
                Return adapter.Fill(dataTable)
            End Using
        End Function

        Protected Function NewCommand(ByVal sql As String) As SqlCommand
            Return New SqlCommand(sql, _connection, _transaction)
        End Function

        Public Overridable Function Update(ByVal dataTable As DataTable) As Integer
            Return Adapter.Update(dataTable)
        End Function

        Public Overridable Function Update(ByVal dataSet As DataSet) As Integer
            Return Adapter.Update(dataSet.Tables(_tableName))
        End Function

        Public Overridable Function Update(ByVal dataRow As DataRow) As Integer
            Return Adapter.Update(New DataRow() {dataRow})
        End Function

        Public Overridable Function Update(ByVal dataRows() As DataRow) As Integer
            Return Adapter.Update(dataRows)
        End Function

        ''' <summary>
        ''' The update adapter: insert, update and delete commands built from the table's plain select.
        ''' </summary>
        Private ReadOnly Property Adapter() As SqlDataAdapter
            Get
                If _adapter Is Nothing Then
                    _adapter = New SqlDataAdapter(NewCommand(_selectText))
                    _adapter.AcceptChangesDuringUpdate = (_transaction Is Nothing)
                    Dim builder As New SqlCommandBuilder(_adapter)
                    _adapter.InsertCommand = builder.GetInsertCommand(True)
                    _adapter.UpdateCommand = builder.GetUpdateCommand(True)
                    _adapter.DeleteCommand = builder.GetDeleteCommand(True)
                End If
                Return _adapter
            End Get
        End Property

    End Class

End Namespace
