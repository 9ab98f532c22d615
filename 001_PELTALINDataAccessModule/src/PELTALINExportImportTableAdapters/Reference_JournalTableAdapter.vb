Namespace PELTALINExportImportTableAdapters

    Partial Public Class Reference_JournalTableAdapter
#Region " Methods "
        ''' <summary>
        ''' Gets or sets the transaction used for processing update or delete statements.
        ''' </summary>
        Public Property Transaction() As SqlClient.SqlTransaction
            Get
                ' Checks the commands in a fixed order and returns the first transaction found;
                ' the setter below gives all three change commands the same one.
                If Not (IsNothing(Me.Adapter.UpdateCommand.Transaction)) Then
                    Return Me.Adapter.UpdateCommand.Transaction
                ElseIf Not (IsNothing(Me.Adapter.InsertCommand.Transaction)) Then
                    Return Me.Adapter.InsertCommand.Transaction
                ElseIf Not (IsNothing(Me.Adapter.DeleteCommand.Transaction)) Then
                    Return Me.Adapter.DeleteCommand.Transaction
                ElseIf Not (IsNothing(Me.Adapter.SelectCommand)) AndAlso Not (IsNothing(Me.Adapter.SelectCommand.Transaction)) Then
                    Return Me.Adapter.SelectCommand.Transaction
                Else
                    Return Nothing
                End If
            End Get
            Set(ByVal value As SqlClient.SqlTransaction)
                If Not (IsNothing(Me.Adapter.UpdateCommand)) Then
                    Me.Adapter.UpdateCommand.Transaction = value
                    ' SqlClient requires a command's connection to be its transaction's
                    ' connection, so both are switched together, here and for the commands of
                    ' CommandCollection below. The connection field keeps the earlier connection.
                    If Not (IsNothing(value)) Then Me.Adapter.UpdateCommand.Connection = value.Connection
                End If
                If Not (IsNothing(Me.Adapter.DeleteCommand)) Then
                    Me.Adapter.DeleteCommand.Transaction = value
                    If Not (IsNothing(value)) Then Me.Adapter.DeleteCommand.Connection = value.Connection
                End If
                If Not (IsNothing(Me.Adapter.InsertCommand)) Then
                    Me.Adapter.InsertCommand.Transaction = value
                    If Not (IsNothing(value)) Then Me.Adapter.InsertCommand.Connection = value.Connection
                End If
                Dim i As Integer = 0
                Do While (i < Me.CommandCollection.Length)
                    If (Not (Me.CommandCollection(i)) Is Nothing) Then
                        Me.CommandCollection(i).Transaction = value
                        If Not (IsNothing(value)) Then Me.CommandCollection(i).Connection = value.Connection
                    End If
                    i = (i + 1)
                Loop
            End Set
        End Property

        ''' <summary>
        ''' Gets the DataAdapter used by the Adapter
        ''' </summary>
        Public Function GetAdapter() As SqlClient.SqlDataAdapter
            ' Reading Adapter builds the insert, update and delete commands if they do not exist
            ' yet.
            Return Me.Adapter
        End Function
#End Region
    End Class
End Namespace
