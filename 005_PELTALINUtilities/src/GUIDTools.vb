''' <summary>
''' GUID values written as literals of a DataTable.Select / DataView.RowFilter expression.
''' </summary>
Public Module GUIDTools

    ''' <summary>
    ''' Returns the GUID as an expression literal, Convert('guid', 'System.Guid'). A Guid column
    ''' compares equal to it with "=", "&lt;&gt;" and inside IN (...), where a plain quoted string
    ''' is refused; a text column holding the GUID compares equal to it as well.
    ''' </summary>
    Public Function GuidToSQL_String(ByVal Value As Guid) As String
        Return "Convert('" & Value.ToString & "', 'System.Guid')"
    End Function

End Module
