' Evaluates a text formula of decimal numbers, bracketed [Table.Field] references, parentheses and
' arithmetic or comparison operators, and returns the result as text or an empty string.
' Calculations hands the formula to CheckEverything. CheckEverything recursively replaces
' parenthesised parts with their values, splits the rest at the loosest operator, evaluates each
' side, and asks GetCalculatedColumnValue for each field reference. Every problem is appended to
' one shared StringBuilder; once it holds text, most steps return 0 and Calculations logs a
' warning instead of returning a value. The module-level pattern fields define the number, name,
' field and operator syntax used by all of these steps.
Imports System.Text
Imports System.Data.SqlClient
Imports System.Text.RegularExpressions
Imports System.Data.SqlServerCe
Imports System.Globalization


Public Module CalculationTools
    ''' <summary>
    ''' CheckField uses this value to choose which attribute rows to filter, and Other makes it
    ''' report an invalid call; CheckEverything only quotes it in its error message.
    ''' </summary>
    Private Enum Tables
        MethodAttribute = 0
        SampleAttribute = 2
        Other = 3
    End Enum
    ''' <summary>
    ''' Evaluates one formula or sub-formula and calls itself for every operand. Literals and single
    ''' field references end the recursion; otherwise parentheses are reduced first and the text is
    ''' then split at operators. On a problem it appends a message and returns 0, so callers must
    ''' check the builder rather than the returned value.
    ''' </summary>
    Private Function CheckEverything(ByVal Text As String, ByVal f_stringbuilder As StringBuilder, ByVal table As Tables, ByVal Method_Row As DataRow, ByVal Data_Row As DataRow, ByVal Method_GUID As Guid, ByVal myTableAdapter As PELTALINDataAccess.DataTableTableAdapter) As Decimal
        Dim l_level As Integer = 0
        Dim l_startingparenthesis As Integer = 0
        Dim l_regex As System.Text.RegularExpressions.Regex
        Dim l_split() As String = {""}
        Try
            ' The optional minus lets a negative value written back from an evaluated parenthesis,
            ' or a leading sign, come through as a plain number. Literals are parsed with the
            ' invariant culture, which matches how results are written back into the text.
            l_regex = New System.Text.RegularExpressions.Regex("^-?" & _Calculation & "$")
            If l_regex.IsMatch(Text) Then
                ' When TryParse fails, for example on a value too large for Decimal, the text
                ' falls through: no operator is found, and an error in calculation is reported.
                If Decimal.TryParse(Text, NumberStyles.Number, CultureInfo.InvariantCulture, 0) Then
                    Return Decimal.Parse(Text, NumberStyles.Number, CultureInfo.InvariantCulture)  'Single Calculation then we are done.
                End If
            End If
            l_regex = New System.Text.RegularExpressions.Regex("^" & _TableField & "$")
            If l_regex.IsMatch(Text) Then 'Single Calculation then we are done.
                Return GetCalculatedColumnValue(Text, f_stringbuilder, table, Method_Row, Data_Row, Method_GUID, myTableAdapter)
            End If
            ' An empty piece comes from adjacent operators, an operator at either end, or
            ' empty parentheses. A minus at the start or right after an operator is the sign
            ' of the number that follows.
            If Text.Length = 0 Then
                If f_stringbuilder.Length > 0 Then
                    f_stringbuilder.Append(vbNewLine)
                End If
                f_stringbuilder.Append("Multiple Simultaneous Operators")
                Return 0
            End If

            ' The scan runs from the right. l_level counts closing minus opening parentheses, and
            ' l_startingparenthesis keeps the closing one of the outermost pair. When the level
            ' returns to 0, the inner text is evaluated recursively, so nested pairs are handled
            ' by the recursion. Example: 2*(1+(3-1)) becomes 2*3.
            If Not Text.IndexOf("("c) < 0 Then
                Dim i As Integer = Text.Length
                While i > 0
                    i -= 1
                    If Text(i) = ")"c Then
                        If l_level = 0 Then l_startingparenthesis = i
                        l_level += 1
                    ElseIf Text(i) = "("c Then
                        l_level -= 1
                        If l_level = 0 Then
                            ' The value is inserted after the closing parenthesis before the pair
                            ' is removed, so the removal indexes are still those of the original
                            ' pair, and text left of i is unchanged for the scan. For 5-(1-3) this
                            ' gives 5--2; the minus lookbehind treats only the first minus as an
                            ' operator, so the result is 5-(-2) = 7.
                            Text = Text.Insert(l_startingparenthesis + 1, CheckEverything(Text.Substring(i + 1, l_startingparenthesis - i - 1), f_stringbuilder, table, Method_Row, Data_Row, Method_GUID, myTableAdapter).ToString(CultureInfo.InvariantCulture))
                            Text = Text.Remove(i, l_startingparenthesis - i + 1)
                        End If
                    End If
                End While
            End If

            ' Two-character comparisons are split out first because the single-character
            ' operators below would read ">=", "<=" and "<>" as two operators. This also gives
            ' them the lowest precedence: each side is evaluated whole, so "1+1>=2" compares 2
            ' with 2 and yields 1.
            l_regex = New System.Text.RegularExpressions.Regex(_TwoCharacterOperator)
            l_split = l_regex.Split(Text)
            Dim l_matchcollection = l_regex.Matches(Text)
            ' Regex.Split returns the whole text as one piece when nothing matches, so one piece
            ' and no matches means the text holds no two-character comparison.
            If l_split.Length = 1 And l_matchcollection.Count = 0 Then
                ' The text is split once, at the last operator of the loosest kind it holds, so
                ' each side is evaluated whole and equal operators apply left to right.
                For Each l_operator As String In _OperatorsByPrecedence
                    ' With RightToLeft, both Split with a count of 2 and Matches start from the
                    ' last occurrence. l_split therefore holds the text before and after that
                    ' operator, and l_matchcollection.Item(0) is that same operator. If no pattern
                    ' matches, l_regex is left as the tightest pattern, and the check below
                    ' reports an error.
                    l_regex = New System.Text.RegularExpressions.Regex(l_operator, RegexOptions.RightToLeft)
                    If l_regex.IsMatch(Text) Then Exit For
                Next
                l_split = l_regex.Split(Text, 2)
                l_matchcollection = l_regex.Matches(Text)

                If l_split.Length = 1 And l_matchcollection.Count = 0 Then
                    f_stringbuilder.Append("error in calculation: " & Text & " Table: " & table.ToString & " Method:" & myTableAdapter.Method.Method_Name & vbNewLine)
                    Return 0
                End If

                ' The right side becomes the running total, and any message it produced stops
                ' evaluation before the left side is touched.
                Dim l_total As Decimal = CheckEverything(l_split(l_split.Length - 1), f_stringbuilder, table, Method_Row, Data_Row, Method_GUID, myTableAdapter)
                If f_stringbuilder.Length > 0 Then Return 0

                ' The left piece is combined with the right one, so "10-3-2" yields
                ' (10-3)-2 = 5 and "2*3+4" yields (2*3)+4 = 10.
                Dim j As Integer = l_split.Length - 1
                While j > 0
                    j -= 1
                    ' A piece equal to the whole text means the split separated nothing, and
                    ' recursing on it would make no progress.
                    Select Case l_split(j)
                        Case Text
                            If f_stringbuilder.Length > 0 Then
                                f_stringbuilder.Append(vbNewLine)
                            End If
                            f_stringbuilder.Append("Unknown Sequence: " & l_split(j))
                            Return 0
                    End Select
                    ' Item(j) is the operator between piece j and the total built from the pieces
                    ' to its right.
                    Select Case l_matchcollection.Item(j).Value
                        Case "*"
                            l_total = CheckEverything(l_split(j), f_stringbuilder, table, Method_Row, Data_Row, Method_GUID, myTableAdapter) * l_total
                        Case "/"
                            ' A zero divisor ends this level with 0 and adds a message, so no
                            ' result is reported.
                            If l_total = 0 Then
                                f_stringbuilder.Append("Division by zero in calculation")
                                Return 0
                            Else
                                l_total = CheckEverything(l_split(j), f_stringbuilder, table, Method_Row, Data_Row, Method_GUID, myTableAdapter) / l_total
                            End If
                        Case "+"
                            l_total = CheckEverything(l_split(j), f_stringbuilder, table, Method_Row, Data_Row, Method_GUID, myTableAdapter) + l_total
                        Case "-"
                            l_total = CheckEverything(l_split(j), f_stringbuilder, table, Method_Row, Data_Row, Method_GUID, myTableAdapter) - l_total
                        Case ">"
                            ' Each comparison assigns 1 or 0, as the two-character comparisons
                            ' below do.
                            l_total = If(CheckEverything(l_split(j), f_stringbuilder, table, Method_Row, Data_Row, Method_GUID, myTableAdapter) > l_total, 1, 0)
                        Case "<"
                            l_total = If(CheckEverything(l_split(j), f_stringbuilder, table, Method_Row, Data_Row, Method_GUID, myTableAdapter) < l_total, 1, 0)
                        Case "="
                            l_total = If(CheckEverything(l_split(j), f_stringbuilder, table, Method_Row, Data_Row, Method_GUID, myTableAdapter) = l_total, 1, 0)
                        Case Else
                            f_stringbuilder.Append("Unhandled Operator in calculation")
                            Return 0
                    End Select
                    ' A message from the left side also ends this level with 0, so a partial total
                    ' is never returned.
                    If f_stringbuilder.Length > 0 Then Return 0
                End While
                Return l_total
            Else
                ' Here the text is split at every two-character comparison, left to right, and the
                ' loop folds from the last piece. Each piece is compared with the 1 or 0 obtained
                ' from everything to its right, so 3>=2>=1 evaluates 2>=1 as 1 and then 3>=1 as 1.
                Dim l_total As Decimal = CheckEverything(l_split(l_split.Length - 1), f_stringbuilder, table, Method_Row, Data_Row, Method_GUID, myTableAdapter)
                Dim j As Integer = l_split.Length - 1
                While j > 0
                    j -= 1
                    Select Case l_split(j)
                        Case Text
                            If f_stringbuilder.Length > 0 Then
                                f_stringbuilder.Append(vbNewLine)
                            End If
                            f_stringbuilder.Append("Unknown Sequence: " & l_split(j))
                            Return 0
                    End Select
                    Select Case l_matchcollection.Item(j).Value
                        Case ">="
                            If CheckEverything(l_split(j), f_stringbuilder, table, Method_Row, Data_Row, Method_GUID, myTableAdapter) >= l_total Then
                                l_total = 1
                            Else
                                l_total = 0
                            End If
                        Case "<="
                            If CheckEverything(l_split(j), f_stringbuilder, table, Method_Row, Data_Row, Method_GUID, myTableAdapter) <= l_total Then
                                l_total = 1
                            Else
                                l_total = 0
                            End If
                        Case "<>"
                            If CheckEverything(l_split(j), f_stringbuilder, table, Method_Row, Data_Row, Method_GUID, myTableAdapter) <> l_total Then
                                l_total = 1
                            Else
                                l_total = 0
                            End If
                        Case Else
                            f_stringbuilder.Append("Unhandled Operator in calculation")
                            Return 0
                    End Select
                    If f_stringbuilder.Length > 0 Then Return 0
                End While
                Return l_total
            End If

        Catch ex As Exception
            Throw
        End Try
    End Function
    ''' <summary>
    ''' Returns the number behind one [Table.Field] reference. The table part selects a related
    ''' adapter. The field is read first from Data_Row, then from the single row of the method
    ''' attribute table, then from the single row of the sample attribute table. A lookup that fails
    ''' appends a message and returns 0.
    ''' </summary>
    Private Function GetCalculatedColumnValue(ByVal Text As String, ByVal f_stringbuilder As StringBuilder, ByVal table As Tables, ByVal Method_Row As DataRow, ByVal Data_Row As DataRow, ByVal Method_GUID As Guid, ByVal myTableAdapter As PELTALINDataAccess.DataTableTableAdapter) As Decimal
        Try
            Dim l_regex As New System.Text.RegularExpressions.Regex("^" & _TableField & "$")
            Dim l_match As System.Text.RegularExpressions.Match = l_regex.Match(Text)
            If Not l_match.Groups("TableName").Value Is Nothing And Not l_match.Groups("FieldName").Value Is Nothing Then
                ' The table part is read as a Guid, and the name pattern allows no hyphens, so it
                ' must be a Guid written without them. Any other name makes the constructor throw,
                ' and that exception reaches Calculations, which logs it and returns an empty
                ' string.
                Dim l_child_tableadapter As PELTALINDataAccess.DataTableTableAdapter = myTableAdapter.GetRelatedDataTableTableAdapters(New Guid(l_match.Groups("TableName").Value))
                If Not l_child_tableadapter Is Nothing Then
                    'It is the Data Table
                    If Not Data_Row.Table.Columns(l_match.Groups("FieldName").Value) Is Nothing Then
                        If Not Data_Row.IsNull(l_match.Groups("FieldName").Value) Then
                            Dim l_value As Decimal
                            If Decimal.TryParse(Data_Row(l_match.Groups("FieldName").Value).ToString, l_value) Then
                                Return l_value
                            Else
                                f_stringbuilder.Append("This is not a legal number: " & Text)
                                Return 0
                            End If

                        End If

                    End If
                    'If It is the child tableadapter of method Attribute Table
                    If Not l_child_tableadapter.GetRelatedDataTableTableAdapters(New Guid(l_match.Groups("TableName").Value)).MethodAttributeDataTable.Columns(l_match.Groups("FieldName").Value) Is Nothing And l_child_tableadapter.GetRelatedDataTableTableAdapters(New Guid(l_match.Groups("TableName").Value)).MethodAttributeDataTable.Rows.Count = 1 Then
                        Dim l_value As Decimal
                        If Decimal.TryParse(l_child_tableadapter.GetRelatedDataTableTableAdapters(New Guid(l_match.Groups("TableName").Value)).MethodAttributeDataTable.Rows(0).Item(l_match.Groups("FieldName").Value).ToString, l_value) Then
                            Return l_value
                        Else
                            f_stringbuilder.Append("This is not a legal number: " & Text)
                            Return 0
                        End If

                    ElseIf l_child_tableadapter.GetRelatedDataTableTableAdapters(New Guid(l_match.Groups("TableName").Value)).SampleAttributeDataTable.Rows.Count = 1 AndAlso Not l_child_tableadapter.GetRelatedDataTableTableAdapters(New Guid(l_match.Groups("TableName").Value)).SampleAttributeDataTable.Columns(l_match.Groups("FieldName").Value) Is Nothing AndAlso Not l_child_tableadapter.GetRelatedDataTableTableAdapters(New Guid(l_match.Groups("TableName").Value)).SampleAttributeDataTable.Rows(0).IsNull(l_match.Groups("FieldName").Value) Then
                        Dim l_value As Decimal
                        If Decimal.TryParse(l_child_tableadapter.GetRelatedDataTableTableAdapters(New Guid(l_match.Groups("TableName").Value)).SampleAttributeDataTable.Rows(0).Item(l_match.Groups("FieldName").Value).ToString, l_value) Then
                            Return l_value
                        Else
                            f_stringbuilder.Append("This is not a legal number: " & Text)
                            Return 0
                        End If
                    Else
                        f_stringbuilder.Append("No Source Row: " & Text)
                        Return 0
                    End If
                Else
                    f_stringbuilder.Append("No Source Table Defined: " & Text)
                    Return 0
                End If
            Else
                f_stringbuilder.Append("This isn't a legal Calculated Column: " & Text)
                Return 0
            End If
        Catch ex As Exception
            Throw
        End Try
    End Function
    ''' <summary>
    ''' Splits the text with a pattern for runs of parentheses that hold no further parentheses. Any
    ''' resulting piece that still contains a parenthesis is reported as unmatched. An empty text
    ''' returns one empty piece.
    ''' </summary>
    Private Function CheckParentheses(ByVal Text As String, ByVal f_stringbuilder As StringBuilder) As String()

        Try
            Dim l_regex As System.Text.RegularExpressions.Regex
            Dim l_split() As String = {""}
            If Text.Length = 0 Then Return l_split
            l_regex = New System.Text.RegularExpressions.Regex("(?:\(([^\(\)]*)\))*([^\(\)]*)")
            l_split = l_regex.Split(Text)
            For Each l_token As String In l_split
                If l_token.Contains("(") Or l_token.Contains(")") Then
                    If f_stringbuilder.Length > 0 Then
                        f_stringbuilder.Append(vbNewLine)
                    End If
                    If l_token.Length Then f_stringbuilder.Append("Unmatched Parentheses: " & l_token)
                End If
            Next
            Return l_split
        Catch ex As Exception
            Throw
        End Try
    End Function

    ''' <summary>
    ''' Passes the table and field names of each match to CheckField and returns the split pieces;
    ''' an empty text returns one empty piece without any checks.
    ''' </summary>
    Private Function CheckFields(ByVal Text As String, ByVal f_stringbuilder As StringBuilder, ByVal table As Tables, ByVal DataRow As DataRow, ByVal Method_GUID As Guid) As String()
        Dim l_regex As System.Text.RegularExpressions.Regex
        Dim l_split() As String
        Dim l_matchcollection As MatchCollection
        Try
            l_split = {""}
            If Text.Length = 0 Then Return l_split
            l_regex = New System.Text.RegularExpressions.Regex("(?:(?:\[(?<TableName>" & _TableName & ")\.(?<FieldName>" & _TableName & ")\])(.*))+")
            l_split = l_regex.Split(Text)
            l_matchcollection = l_regex.Matches(Text)

            For Each l_match As System.Text.RegularExpressions.Match In l_matchcollection
                CheckField(l_match.Groups("TableName").ToString, l_match.Groups("FieldName").ToString, f_stringbuilder, table, DataRow, Method_GUID)
            Next
            Return l_split


        Catch ex As Exception
            Throw
        End Try
    End Function
    ''' <summary>
    ''' Checks one reference. The table name must equal DataRow's table name, and exactly one row of
    ''' that table must hold FieldName for Method_GUID. Checks continue after a failure, so one call
    ''' can append several messages.
    ''' </summary>
    Private Sub CheckField(ByVal TableName As String, ByVal FieldName As String, ByVal f_stringbuilder As StringBuilder, ByVal table As Tables, ByVal DataRow As DataRow, ByVal Method_GUID As Guid)
        Try
            If table = Tables.Other Then f_stringbuilder.Append("Invalid Call")
            If Not DataRow.Table.TableName = TableName Then
                f_stringbuilder.Append("Invalid Table: " & TableName)
            End If

            Dim l_dataview As New DataView(DataRow.Table)
            ' The field name is placed inside a DataView filter literal, so single quotes are
            ' doubled to keep it a single string value. For Tables.Other no filter is set, so the
            ' counts below cover every row.
            If table = Tables.MethodAttribute Then
                l_dataview.RowFilter = PELTALIN.Utilities.DataViewTools.GetFilterStringByGuid("MethodAtt_Method_GUID", Method_GUID) & " AND MethodAtt_FieldName = '" & FieldName.Replace("'", "''") & "'"
            ElseIf table = Tables.SampleAttribute Then
                l_dataview.RowFilter = PELTALIN.Utilities.DataViewTools.GetFilterStringByGuid("SampleAtt_Method_GUID", Method_GUID) & " AND SampleAtt_FieldName = '" & FieldName.Replace("'", "''") & "'"
            End If
            If l_dataview.Count = 0 Then
                If f_stringbuilder.Length > 0 Then
                    f_stringbuilder.Append(vbNewLine)
                End If
                f_stringbuilder.Append("No Table and FieldName Matching: " & TableName & " " & FieldName & " found.")
            End If
            If l_dataview.Count > 1 Then
                If f_stringbuilder.Length > 0 Then
                    f_stringbuilder.Append(vbNewLine)
                End If
                f_stringbuilder.Append("Duplicate Table and FieldName Matching: " & TableName & " " & FieldName & " found.")
            End If
        Catch ex As Exception
            If f_stringbuilder.Length > 0 Then
                f_stringbuilder.Append(vbNewLine)
            End If
            f_stringbuilder.Append(TableName & " " & FieldName & " failed to validate.")
        End Try
    End Sub
    ''' <summary>
    ''' A literal is digits with an optional fraction after a point. It has no sign and no form such
    ''' as .5, so a sign is handled by the patterns built from it.
    ''' </summary>
    Dim _Calculation As String = "(?:[0-9]+(?:\.[0-9]*)?)"
    ''' <summary>
    ''' Names start with a letter or digit and may then contain spaces and underscores, but no dot,
    ''' so the dot can separate table from field in _TableField.
    ''' </summary>
    Dim _TableName As String = "(?:[a-zA-Z0-9][a-z A-Z_0-9]*)"
    ''' <summary>
    ''' The lookbehind makes a minus an operator only right after a digit, a point or a closing
    ''' bracket, so a leading or doubled minus stays a sign.
    ''' </summary>
    Dim _Operator As String = "(?:\*|\/|\+|(?<=[0-9.\]])\-|\>|\<|\>\=|\<\=|\=|\<\>)"
    ''' <summary>
    ''' Single-character operators from loosest to tightest: comparisons, then + and -, then *
    ''' and /. A minus counts as an operator only after a number or a field.
    ''' </summary>
    Dim _OperatorsByPrecedence() As String = {"(?:\>|\<|\=)", "(?:\+|(?<=[0-9.\]])\-)", "(?:\*|\/)"}
    ''' <summary>
    ''' The group does not capture, so the operators do not appear among the split pieces;
    ''' CheckEverything reads them from Matches instead.
    ''' </summary>
    Dim _TwoCharacterOperator As String = "(?:\>\=|\<\=|\<\>)"
    ''' <summary>
    ''' Module fields are initialised in declaration order, so _TableName must stay above this line
    ''' and this line above _NonOperator. If either were moved below its user, the concatenation
    ''' would take an empty value.
    ''' </summary>
    Dim _TableField As String = "(?:\[(?<TableName>" & _TableName & ")\.(?<FieldName>" & _TableName & ")\])"
    ''' <summary>
    ''' An operand is a field reference, a literal, or a greedy parenthesised span.
    ''' </summary>
    Dim _NonOperator As String = "(?:" & _TableField & "|" & _Calculation & "|\(.*\))"
    ''' <summary>
    ''' Splits the text around numeric literals, so the pieces are what lies between numbers;
    ''' f_stringbuilder is not written.
    ''' </summary>
    Private Function CheckNumbers(ByVal Text As String, ByVal f_stringbuilder As StringBuilder) As String()
        Try
            Dim l_regex As System.Text.RegularExpressions.Regex
            Dim l_split() As String = {""}
            If Text.Length = 0 Then Return l_split
            l_regex = New System.Text.RegularExpressions.Regex(_Calculation)
            l_split = l_regex.Split(Text)
            Return l_split
        Catch ex As Exception
            Throw
        End Try
    End Function
    ''' <summary>
    ''' Splits the text around the operators in _Operator and returns the operands between them; an
    ''' empty text returns one empty piece.
    ''' </summary>
    Private Function CheckOperators(ByVal Text As String, ByVal f_stringbuilder As StringBuilder) As String()
        Try
            Dim l_regex As System.Text.RegularExpressions.Regex
            Dim l_split() As String = {""}
            If Text.Length = 0 Then Return l_split
            l_regex = New System.Text.RegularExpressions.Regex(_Operator)
            l_split = l_regex.Split(Text)
            Return l_split
        Catch ex As Exception
            Throw
        End Try
    End Function
    ''' <summary>
    ''' Public entry point. It evaluates Calculation against Data_Row and the adapter's related
    ''' tables and returns the value as text. An empty formula, any collected message, or any
    ''' exception gives an empty string, with messages and exceptions logged as warnings. The result
    ''' alone cannot tell an error from an empty formula.
    ''' </summary>
    Public Function Calculations(ByVal DataTable As DataTable, ByVal Calculation As String, ByVal Method_Row As DataRow, ByVal Data_Row As DataRow, ByRef myTableAdapter As PELTALINDataAccess.DataTableTableAdapter) As String
        Dim table As Tables
        Dim Method_GUID As Guid

        Dim f_stringbuilder As New StringBuilder
        Try
            If IsDBNull(Calculation) Then
                Return ""
            End If
            If Calculation.Length = 0 Then
                Return ""
            End If

            ' The final decimal is converted with the current culture, whereas intermediate
            ' results inside the formula are written with the invariant culture.
            Dim l_total As String = CheckEverything(Calculation, f_stringbuilder, table, Method_Row, Data_Row, Method_GUID, myTableAdapter).ToString
            If f_stringbuilder.Length > 0 Then
                PELTALIN.ErrorModule.ExceptionHandling.LogWarning("Calculations:" & f_stringbuilder.ToString)
                Return ""
            End If
            Return l_total
        Catch ex As Exception
            PELTALIN.ErrorModule.ExceptionHandling.LogWarning(ex)
            Return ""
        End Try

    End Function

End Module
