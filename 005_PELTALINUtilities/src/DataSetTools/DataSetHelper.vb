Namespace DataSetTools

    ''' <summary>
    ''' Builds new tables in a DataSet from the rows of another table, as the query builder uses
    ''' them: a copy of chosen columns (SelectInto), columns read through parent relations
    ''' (SelectJoinInto) and one row per group with sum/count columns (SelectGroupByInto).
    ''' A field list is comma separated; each field is "Column", "Relation.Column" (a column of
    ''' the parent row through that parent relation of the source table) or "sum(Column)" /
    ''' "count(Column)", each optionally followed by an alias ("Column Alias" or "Column AS Alias").
    ''' Each new table is added to the helper's DataSet (named Table1, Table2, ... when no name is
    ''' given) and gets, for each of its columns that was the child column of a parent relation in
    ''' the table it came from, the same relation named "&lt;Parent&gt;_&lt;new table&gt;_FK", so a
    ''' later join can read through it.
    ''' </summary>
    Public Class DataSetHelper

        Private ReadOnly _DataSet As DataSet

        Public Sub New(ByVal DataSet As DataSet)
            _DataSet = DataSet
        End Sub

        Private Class Field
            Public RelationName As String
            Public ColumnName As String
            Public FieldAlias As String
            Public Aggregate As String
            Public SourceColumn As DataColumn
        End Class

        ''' <summary>
        ''' A new table with the listed columns of the source rows that pass RowFilter, in Sort
        ''' order. DatabaseType is the caller's database type; the copy is the same for each.
        ''' </summary>
        Public Function SelectInto(ByVal TableName As String, ByVal SourceTable As DataTable, ByVal FieldList As String, ByVal DatabaseType As String, ByVal RowFilter As String, ByVal Sort As String) As DataTable
            Return SelectJoinInto(TableName, SourceTable, FieldList, RowFilter, Sort)
        End Function

        ''' <summary>
        ''' A new table with the listed columns, read from each source row or from its parent row
        ''' through the named relation (DBNull when there is no parent). RowFilter and Sort apply
        ''' to the source table; a filter naming only columns of the result applies to the result.
        ''' </summary>
        Public Function SelectJoinInto(ByVal TableName As String, ByVal SourceTable As DataTable, ByVal FieldList As String, ByVal RowFilter As String, ByVal Sort As String) As DataTable
            Dim fields As List(Of Field) = ParseFields(SourceTable, FieldList)
            Dim result As DataTable = NewTable(TableName, fields)
            Dim filterOnResult As Boolean = False
            Dim rows() As DataRow
            Try
                rows = SourceTable.Select(RowFilter, Sort)
            Catch ex As EvaluateException
                rows = SourceTable.Select("", "")
                filterOnResult = True
            End Try
            result.BeginLoadData()
            For Each row As DataRow In rows
                Dim values(fields.Count - 1) As Object
                For i As Integer = 0 To fields.Count - 1
                    values(i) = ReadValue(row, fields(i))
                Next
                result.LoadDataRow(values, True)
            Next
            result.EndLoadData()
            If filterOnResult Then
                Dim kept() As DataRow = result.Select(RowFilter, Sort)
                Dim copy As DataTable = result.Clone()
                For Each row As DataRow In kept
                    copy.ImportRow(row)
                Next
                result.Clear()
                result.Merge(copy)
            End If
            AddRelations(result, fields)
            Return result
        End Function

        ''' <summary>
        ''' One row per distinct combination of the GroupBy columns among the source rows that
        ''' pass RowFilter. A plain field takes the value of the group's first row; sum(Column)
        ''' adds the numeric values (DBNull when there are none), count(Column) counts the values
        ''' that are not DBNull. Groups keep the order of their first row, or are sorted by the
        ''' GroupBy columns when SortByGroup is True.
        ''' </summary>
        Public Function SelectGroupByInto(ByVal TableName As String, ByVal SourceTable As DataTable, ByVal FieldList As String, ByVal RowFilter As String, ByVal GroupBy As String, ByVal SortByGroup As Boolean) As DataTable
            Dim fields As List(Of Field) = ParseFields(SourceTable, FieldList)
            Dim keys As List(Of Field) = ParseFields(SourceTable, GroupBy)
            Dim groups As New Dictionary(Of String, List(Of DataRow))
            Dim order As New List(Of String)
            For Each row As DataRow In SourceTable.Select(RowFilter)
                Dim key As New System.Text.StringBuilder
                For Each keyField As Field In keys
                    Dim value As Object = ReadValue(row, keyField)
                    key.Append(If(IsDBNull(value), ChrW(1), Convert.ToString(value, Globalization.CultureInfo.InvariantCulture))).Append(ChrW(0))
                Next
                If Not groups.ContainsKey(key.ToString) Then
                    groups.Add(key.ToString, New List(Of DataRow))
                    order.Add(key.ToString)
                End If
                groups(key.ToString).Add(row)
            Next

            Dim result As DataTable = NewTable(TableName, fields)
            result.BeginLoadData()
            For Each key As String In order
                Dim members As List(Of DataRow) = groups(key)
                Dim values(fields.Count - 1) As Object
                For i As Integer = 0 To fields.Count - 1
                    values(i) = Aggregate(members, fields(i))
                Next
                result.LoadDataRow(values, True)
            Next
            result.EndLoadData()

            If SortByGroup AndAlso keys.Count > 0 Then
                Dim sortColumns As New List(Of String)
                For Each keyField As Field In keys
                    For Each f As Field In fields
                        If f.Aggregate Is Nothing AndAlso f.SourceColumn Is keyField.SourceColumn Then
                            sortColumns.Add("[" & f.FieldAlias & "]")
                            Exit For
                        End If
                    Next
                Next
                If sortColumns.Count > 0 Then
                    Dim sorted() As DataRow = result.Select("", String.Join(", ", sortColumns.ToArray))
                    Dim copy As DataTable = result.Clone()
                    For Each row As DataRow In sorted
                        copy.ImportRow(row)
                    Next
                    result.Clear()
                    result.Merge(copy)
                End If
            End If
            AddRelations(result, fields)
            Return result
        End Function

        Private Function Aggregate(ByVal rows As List(Of DataRow), ByVal f As Field) As Object
            Select Case f.Aggregate
                Case "count"
                    Dim count As Integer = 0
                    For Each row As DataRow In rows
                        If Not IsDBNull(ReadValue(row, f)) Then count += 1
                    Next
                    Return count
                Case "sum"
                    Dim total As Double = 0
                    Dim any As Boolean = False
                    For Each row As DataRow In rows
                        Dim value As Object = ReadValue(row, f)
                        If Not IsDBNull(value) AndAlso IsNumeric(value) Then
                            total += CDbl(value)
                            any = True
                        End If
                    Next
                    If any Then Return total Else Return DBNull.Value
                Case Else
                    Return ReadValue(rows(0), f)
            End Select
        End Function

        Private Shared Function ReadValue(ByVal row As DataRow, ByVal f As Field) As Object
            If f.RelationName Is Nothing Then Return row(f.SourceColumn.ColumnName)
            Dim parent As DataRow = row.GetParentRow(f.RelationName)
            If parent Is Nothing Then Return DBNull.Value
            Return parent(f.SourceColumn.ColumnName)
        End Function

        Private Shared Function ParseFields(ByVal SourceTable As DataTable, ByVal FieldList As String) As List(Of Field)
            Dim fields As New List(Of Field)
            For Each part As String In FieldList.Split(","c)
                Dim text As String = part.Trim
                If text.Length = 0 Then Continue For
                Dim f As New Field
                Dim name As String = text
                Dim open As Integer = text.IndexOf("("c)
                Dim close As Integer = text.LastIndexOf(")"c)
                If open > 0 AndAlso close > open Then
                    f.Aggregate = text.Substring(0, open).Trim.ToLowerInvariant
                    If f.Aggregate <> "sum" AndAlso f.Aggregate <> "count" Then
                        Throw New ArgumentException("Unsupported aggregate in field '" & text & "'.")
                    End If
                    name = text.Substring(open + 1, close - open - 1).Trim
                    f.FieldAlias = StripAs(text.Substring(close + 1))
                Else
                    Dim space As Integer = text.IndexOf(" "c)
                    If space > 0 Then
                        name = text.Substring(0, space)
                        f.FieldAlias = StripAs(text.Substring(space + 1))
                    End If
                End If
                Dim dot As Integer = name.IndexOf("."c)
                Dim table As DataTable = SourceTable
                If dot > 0 Then
                    f.RelationName = name.Substring(0, dot)
                    name = name.Substring(dot + 1)
                    Dim relation As DataRelation = SourceTable.ParentRelations(f.RelationName)
                    If relation Is Nothing Then
                        Throw New ArgumentException("Table " & SourceTable.TableName & " has no parent relation " & f.RelationName & ".")
                    End If
                    table = relation.ParentTable
                End If
                f.SourceColumn = table.Columns(name)
                If f.SourceColumn Is Nothing Then
                    Throw New ArgumentException("Table " & table.TableName & " has no column " & name & ".")
                End If
                f.ColumnName = f.SourceColumn.ColumnName
                If String.IsNullOrEmpty(f.FieldAlias) Then f.FieldAlias = f.ColumnName
                fields.Add(f)
            Next
            Return fields
        End Function

        Private Shared Function StripAs(ByVal text As String) As String
            text = text.Trim
            If text.StartsWith("AS ", StringComparison.OrdinalIgnoreCase) Then text = text.Substring(3).Trim
            Return text
        End Function

        Private Function NewTable(ByVal TableName As String, ByVal fields As List(Of Field)) As DataTable
            Dim table As DataTable
            If String.IsNullOrEmpty(TableName) Then
                table = _DataSet.Tables.Add()
            Else
                table = _DataSet.Tables.Add(TableName)
            End If
            For Each f As Field In fields
                Select Case f.Aggregate
                    Case "count"
                        table.Columns.Add(f.FieldAlias, GetType(Integer))
                    Case "sum"
                        table.Columns.Add(f.FieldAlias, GetType(Double))
                    Case Else
                        table.Columns.Add(f.FieldAlias, f.SourceColumn.DataType)
                End Select
            Next
            Return table
        End Function

        ''' <summary>
        ''' Gives the new table the parent relations of the tables its columns came from.
        ''' </summary>
        Private Sub AddRelations(ByVal result As DataTable, ByVal fields As List(Of Field))
            For Each f As Field In fields
                If f.Aggregate IsNot Nothing Then Continue For
                For Each relation As DataRelation In f.SourceColumn.Table.ParentRelations
                    If relation.ChildColumns.Length <> 1 OrElse relation.ChildColumns(0) IsNot f.SourceColumn Then Continue For
                    If relation.ParentTable Is result OrElse relation.ParentTable.DataSet IsNot _DataSet Then Continue For
                    Dim name As String = relation.ParentTable.TableName & "_" & result.TableName & "_FK"
                    If _DataSet.Relations.Contains(name) Then Continue For
                    Dim child As DataColumn = result.Columns(f.FieldAlias)
                    If child.DataType IsNot relation.ParentColumns(0).DataType Then Continue For
                    _DataSet.Relations.Add(name, relation.ParentColumns(0), child, False)
                Next
            Next
        End Sub

    End Class

End Namespace
