''' <summary>
''' Filter strings for DataView.RowFilter, BindingSource.Filter and DataTable.Select, built from
''' GUIDs, GUID lists and integers. Callers join them with " AND " / " OR ", put "NOT" before them
''' and rely on a GUID list giving "&lt;column&gt; IN (Convert...".
''' </summary>
Public Module DataViewTools

    ''' <summary>
    ''' "&lt;column&gt; = Convert('guid', 'System.Guid')": the rows whose column holds the GUID.
    ''' </summary>
    Public Function GetFilterStringByGuid(ByVal ColumnName As String, ByVal Value As Guid) As String
        Return ColumnName & " = " & GuidToSQL_String(Value)
    End Function

    ''' <summary>
    ''' "&lt;column&gt; IN (Convert(...), ...)", or NOT IN when NotIn is True. An empty list gives
    ''' the list of Guid.Empty alone, so IN matches no row and NOT IN every row.
    ''' </summary>
    Public Function GetFilterStringByGuids(ByVal ColumnName As String, ByVal Values As IEnumerable(Of Guid), Optional ByVal NotIn As Boolean = False) As String
        Dim list As New System.Text.StringBuilder
        If Values IsNot Nothing Then
            For Each value As Guid In Values
                If list.Length > 0 Then list.Append(", ")
                list.Append(GuidToSQL_String(value))
            Next
        End If
        If list.Length = 0 Then list.Append(GuidToSQL_String(Guid.Empty))
        Return ColumnName & If(NotIn, " NOT IN (", " IN (") & list.ToString & ")"
    End Function

    ''' <summary>
    ''' "&lt;column&gt; IN (1, 2, ...)", or NOT IN when NotIn is True. An empty list matches no row
    ''' with IN and every row with NOT IN.
    ''' </summary>
    Public Function GetFilterStringIntegers(ByVal ColumnName As String, ByVal Values As IEnumerable(Of Integer), Optional ByVal NotIn As Boolean = False) As String
        Dim list As New System.Text.StringBuilder
        If Values IsNot Nothing Then
            For Each value As Integer In Values
                If list.Length > 0 Then list.Append(", ")
                list.Append(value.ToString(Globalization.CultureInfo.InvariantCulture))
            Next
        End If
        If list.Length = 0 Then Return If(NotIn, "1 = 1", "1 = 0")
        Return ColumnName & If(NotIn, " NOT IN (", " IN (") & list.ToString & ")"
    End Function

    ''' <summary>
    ''' "&lt;column&gt; = value": a Guid as GetFilterStringByGuid writes it (it also matches a text
    ''' column holding the GUID), anything else as a quoted string.
    ''' </summary>
    Public Function GetFilterString(ByVal ColumnName As String, ByVal Value As Object) As String
        If TypeOf Value Is Guid Then Return GetFilterStringByGuid(ColumnName, CType(Value, Guid))
        Return ColumnName & " = '" & Convert.ToString(Value).Replace("'", "''") & "'"
    End Function

    ''' <summary>
    ''' Turns a comma separated list of GUIDs ("guid1,guid2") into a list. Nothing or an empty
    ''' string gives an empty list; blanks around each GUID are ignored.
    ''' </summary>
    Public Function TransformGuidStringsToList(ByVal GuidStrings As String) As List(Of Guid)
        Dim result As New List(Of Guid)
        If String.IsNullOrEmpty(GuidStrings) Then Return result
        For Each part As String In GuidStrings.Split(","c)
            If part.Trim.Length > 0 Then result.Add(New Guid(part.Trim))
        Next
        Return result
    End Function

End Module
