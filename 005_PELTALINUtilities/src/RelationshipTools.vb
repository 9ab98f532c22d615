''' <summary>
''' Reads a link table (for example MM_SampleEvent_Protocol) from one side to the other.
''' </summary>
Public Module RelationshipTools

    ''' <summary>
    ''' How the GUIDs related to several keys are combined. Union and Right both give each GUID
    ''' related to any of the keys, once.
    ''' </summary>
    Public Enum VennArgVar
        Union
        Right
    End Enum

    ''' <summary>
    ''' The values of RelatedColumn in the current (not deleted) rows whose KeyColumn holds Key,
    ''' each once, in table order. DBNull values are left out.
    ''' </summary>
    Public Function GetRelatedGUIDs(ByVal Table As DataTable, ByVal KeyColumn As String, ByVal Key As Guid, ByVal RelatedColumn As String) As List(Of Guid)
        Return GetRelatedGUIDs(Table, KeyColumn, New Guid() {Key}, RelatedColumn, VennArgVar.Union)
    End Function

    ''' <summary>
    ''' The values of RelatedColumn in the current rows whose KeyColumn holds any of Keys.
    ''' </summary>
    Public Function GetRelatedGUIDs(ByVal Table As DataTable, ByVal KeyColumn As String, ByVal Keys As IEnumerable(Of Guid), ByVal RelatedColumn As String, ByVal Combine As VennArgVar) As List(Of Guid)
        Dim wanted As New HashSet(Of Guid)(Keys)
        Dim result As New List(Of Guid)
        For Each row As DataRow In Table.Rows
            If row.RowState = DataRowState.Deleted OrElse row.IsNull(KeyColumn) OrElse row.IsNull(RelatedColumn) Then Continue For
            If Not wanted.Contains(CType(row(KeyColumn), Guid)) Then Continue For
            Dim related As Guid = CType(row(RelatedColumn), Guid)
            If Not result.Contains(related) Then result.Add(related)
        Next
        Return result
    End Function

End Module
