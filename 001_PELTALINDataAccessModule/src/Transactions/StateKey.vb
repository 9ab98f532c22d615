' Identifies a transaction state by a random GUID created at construction, and orders these keys
' by the GUID's text form.
Namespace Transactions

Public Class StateKey
    Implements IComparable(Of StateKey)

    Private _key As Guid

    Public Sub New()
        Try
            _key = Guid.NewGuid()

        Catch ex As Exception
            ErrorModule.ExceptionHandling.LogExceptionInFunction(ex, False)
        End Try

    End Sub

    Friend ReadOnly Property Key As Guid
        Get
            Try
                Return _key
            Catch ex As Exception
                ErrorModule.ExceptionHandling.LogExceptionInFunction(ex, False)
            End Try

        End Get
    End Property

    Public Function CompareTo(ByVal other As StateKey) As Integer Implements System.IComparable(Of StateKey).CompareTo
        Try
            ' This compares other's text with this key's text, so a sort puts keys in descending
            ' string order; if other is Nothing, the error is logged and the function returns 0.
            Return other.Key.ToString.CompareTo(Key.ToString)
        Catch ex As Exception
            ErrorModule.ExceptionHandling.LogExceptionInFunction(ex, False)
        End Try

    End Function

End Class

End Namespace
