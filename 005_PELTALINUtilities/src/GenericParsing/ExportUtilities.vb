Namespace GenericParsing
    Public Class ExportUtilities

        ''' <summary>
        ''' A field containing a comma, a quote or a line break is wrapped in quotes with its inner
        ''' quotes doubled, so a"b,c becomes "a""b,c". Nothing and DBNull give an empty field.
        ''' </summary>
        Public Function ValueToCsv(ByVal value As Object) As String
            If (value Is Nothing OrElse IsDBNull(value)) Then
                Return String.Empty
            End If
            Dim str As String = value.ToString
            If str.Contains(",") OrElse str.Contains("""") OrElse str.Contains(vbCr) OrElse str.Contains(vbLf) Then
                Return ("""" & str.Replace("""", """""") & """")
            End If
            Return str
        End Function
    End Class
End Namespace
