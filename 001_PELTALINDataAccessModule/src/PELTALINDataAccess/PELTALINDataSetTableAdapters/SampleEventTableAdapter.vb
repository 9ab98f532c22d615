' Enlists this table adapter's commands in a caller-supplied SQL transaction so that its queries
' and updates run inside it. Query commands are bound first, then the adapter's insert, delete,
' update and select commands. A closed connection raises an error, and any failure is logged and
' rethrown.
Imports System.DirectoryServices.AccountManagement
Imports System.Runtime.InteropServices
Namespace PELTALINDataAccess.PELTALINDataSetTableAdapters
Partial Public Class SampleEventTableAdapter
    Public Sub SetTransaction(inTransaction As System.Data.SqlClient.SqlTransaction)
        Try
            If (Me._connection.State = ConnectionState.Open) Then
                ' With this off, rows keep their pending changes after Update, so a rolled-back
                ' transaction does not leave them marked as saved.
                Me.Adapter.AcceptChangesDuringUpdate = False
                For Each m As SqlClient.SqlCommand In Me.CommandCollection
                    If (Not (m) Is Nothing) Then
                        m.Transaction = inTransaction
                    End If
                Next
                ' Each adapter command may be absent, so only non-null ones are bound.
                If (Not (Me._adapter.InsertCommand) Is Nothing) Then
                    Me._adapter.InsertCommand.Transaction = inTransaction
                End If
                If (Not (Me._adapter.DeleteCommand) Is Nothing) Then
                    Me._adapter.DeleteCommand.Transaction = inTransaction
                End If
                If (Not (Me._adapter.UpdateCommand) Is Nothing) Then
                    Me._adapter.UpdateCommand.Transaction = inTransaction
                End If
                If (Not (Me._adapter.SelectCommand) Is Nothing) Then
                    Me._adapter.SelectCommand.Transaction = inTransaction
                End If
            Else
                ' This is logged below and passed on to the caller, and the commands keep their
                ' previous transaction.
                Throw New System.ArgumentException("Cannot use a transaction on a closed connection.")
            End If
        Catch ex As Exception
            ErrorModule.ExceptionHandling.LogExceptionInFunction(ex, False)
            Throw
        End Try
    End Sub
End Class
End Namespace
