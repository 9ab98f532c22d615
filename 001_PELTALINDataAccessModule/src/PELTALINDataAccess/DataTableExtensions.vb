Imports System.Runtime.CompilerServices

Namespace PELTALINDataAccess

    ''' <summary>
    ''' Row access on a plain DataTable in the form LINQ gives a sequence.
    ''' </summary>
    Public Module DataTableExtensions

        ''' <summary>
        ''' The row at the index, or Nothing where the table has no such row.
        ''' </summary>
        <Extension()>
        Public Function ElementAtOrDefault(ByVal table As DataTable, ByVal index As Integer) As DataRow
            If index < 0 OrElse index >= table.Rows.Count Then Return Nothing
            Return table.Rows(index)
        End Function

    End Module

End Namespace
