Imports System.Text
Imports System.Text.RegularExpressions
Imports PELTALIN.Utilities.DataViewTools, PELTALIN.ErrorModule.ExceptionHandling

Namespace ValidationClasses

    ''' <summary>
    ''' Validates calculation text in two passes: a token pipeline that strips parentheses, fields,
    ''' numbers and operators and reports what is left, then a recursive structural check. Errors
    ''' are gathered as lines in one StringBuilder.
    ''' </summary>
    Friend Module CalculationValidation

#Region " Grammar Code "

        ''' <summary>
        ''' Tables that a calculation can be attached to.
        ''' </summary>
        ''' <remarks></remarks>
        Private Enum Tables
            ''' <summary>
            ''' Members are only compared by name in this module, so their numbers have no effect
            ''' here.
            ''' </summary>
            MethodAttribute = 0
            SampleAttribute = 2
            Other = 3
        End Enum

        ''' <summary>
        ''' TableName at the start of a valid string.  The first letter is ALPHA, and then it can be alpha, numeric or underscore. Anonymous group
        ''' </summary>
        ''' <remarks></remarks>
        Private _TableName As String = "(?:[a-zA-Z][a-zA-Z_0-9]*)"


        ''' <summary>
        ''' Operators that can occur inside a calculation. Anonymous group
        ''' </summary>
        ''' <remarks></remarks>
        Private _Operator As String = "(?:\>\=|\<\=|\<\>|\*|\/|\+|\-|\>|\<|\=)"

        ''' <summary>
        ''' Calculations are all numeric values that are attached to a test result entry screen, which could have
        ''' N-digits.  This is why I collapse to one group, and don't worry about the decimal point. Being Group -- Anonymous
        ''' </summary>
        ''' <remarks></remarks>
        Private _Calculation As String = "(?:[0-9]+(?:\.[0-9]*)?)"

        ''' <summary>
        ''' In a calculation, TableFields are attached to a Method, with the exception of method attributes.
        ''' In other words, to contain a Method_GUID, they should be a Method or a Method_Attribute. Anonymous group
        ''' </summary>
        ''' <remarks></remarks>
        Private _TableField As String = "(?:\[(?<TableName>" + _TableName + ")\.(?<FieldName>" + _TableName + ")\])"

        ''' <summary>
        ''' Calculations can be run using sampleattribute or methodattribute as the FROM clause.
        ''' </summary>
        ''' <remarks></remarks>
        Private Sub CheckEverything(ByVal Text As String, ByVal f_stringbuilder As StringBuilder, ByVal table As Tables, ByVal DataSet As DataSet, ByVal Method_GUID As Guid)
            ' Recursive: each parenthesised group and each operand is checked again as its own
            ' text, and every error is appended as a new line to f_stringbuilder.
            Dim iCurrentLeft, i, count As Integer
            Dim regex As Regex
            Dim matchArray As String()
            matchArray = New String() {""}
            Try
                Dim invisibleChars As New Stack(Of KeyValuePair(Of Integer, Integer))
                ' "~" is the placeholder put in for a group whose inside was already checked, so
                ' there is nothing left to check.
                If Text = "~" Then Exit Sub

                'If the Calculation consists of only an integer or any other term, then it's not going to have a Table.Field or Operator, and so we can just "Bail" if the whole thing matches
                regex = New Regex("^" + _Calculation + "$")
                ' A lone number such as "12" or "3.5" is complete; "3." matches too because the
                ' digits after the point are optional.
                If regex.IsMatch(Text) Then Exit Sub

                'If the entire thing is only a table field, then CheckField and Exit the sub
                regex = New Regex("^" + _TableField + "$")
                ' A lone field such as "[Table.Field]" needs only the lookup in CheckField.
                If regex.IsMatch(Text) Then
                    Dim m As Match = regex.Match(Text)
                    CheckField(m.Groups.Item("TableName").ToString, m.Groups.Item("FieldName").ToString, f_stringbuilder, table, DataSet, Method_GUID)
                    Exit Sub
                End If

                'If we got here, then it wasn't a simple calculation with only one term, and so it has to contain an operator.
                'if the entire thing is a blank, then there is no need to check any more, so exit
                If Text.Length = 0 Then
                    If f_stringbuilder.Length > 0 Then f_stringbuilder.Append(vbCrLf)
                    f_stringbuilder.Append("Multiple Simultaneous Operators")
                    Exit Sub
                End If

                'Assume there is only a single set of Operators that should be run after all parentheses sets to the immediate left of the operator
                'are run. So, if we find a closed parentheses '1 + 2 * (3 + 4) / (5 + 7)' => ''1 + 2 * such and (3 + 4) / such and (5 + 7)' => 
                'Repeat the current function with such1 and such2.  What about when we encounter a table field - Don't worry we'll hit it eventually.
                'Until we reach a double operator, the only things we can encounter are integers, fields, parentheses (which repeat) or operators.

                'cycle through the string and repeatedly "run" every parentheses.
                For i = 0 To Text.Length - 1
                    ' Depth counting: only an outermost "(" records a start, so nested groups are
                    ' left to the recursive call on the inner text.
                    If Text.Chars(i) = "(" Then
                        'start new count
                        If count = 0 Then iCurrentLeft = i
                        count += 1
                    ElseIf Text.Chars(i) = ")" Then
                        'if reaches zero, pass to repeated function
                        count -= 1
                        If count = 0 Then
                            ' Stores start and length including both parentheses; for "2*(3+4)"
                            ' that is (2, 5), and the recursion gets "3+4".
                            invisibleChars.Push(New KeyValuePair(Of Integer, Integer)(iCurrentLeft, i - iCurrentLeft + 1))
                            CheckEverything(Text.Substring(iCurrentLeft + 1, i - iCurrentLeft - 1), f_stringbuilder, table, DataSet, Method_GUID)
                        End If
                    End If
                Next i

                'Replace the parentheses with a placeholder character, so the operators are free to find them
                While invisibleChars.Count > 0
                    ' The stack gives back the rightmost group first, so removing it never shifts
                    ' the start of groups to its left. "(1)+(2)" becomes "~+~".
                    Dim values = invisibleChars.Pop
                    Text = Text.Remove(values.Key, values.Value)
                    Text = Text.Insert(values.Key, "~")
                End While
                If Text = "~" Then Exit Sub

                'Assume the current statement contains the simple operators before calling itself again on the individual Terms
                regex = New Regex(_Operator)
                ' The operator pattern has no capture groups, so operators are dropped and only
                ' the operands remain.
                matchArray = regex.Split(Text)

                For Each str As String In matchArray
                    'If we make it through everything and the string was reduced to a single integer or table field, then we are unable
                    'to reduce the string into something smaller and the error must be on this sequence.
                    If str = Text Then
                        If f_stringbuilder.Length > 0 Then f_stringbuilder.Append(vbCrLf)
                        f_stringbuilder.Append("Unknown Sequence: " + str)
                        Exit Sub
                    Else
                        'run again on the individual terms
                        CheckEverything(str, f_stringbuilder, table, DataSet, Method_GUID)
                    End If
                Next
            Catch ex As Exception
                ' A failure is only logged; nothing is added to the error text for it.
                LogExceptionInFunction(ex, False)
            End Try
        End Sub

        ''' <summary>
        ''' Method: Parentheses may only occur in pairs.  
        ''' </summary>
        ''' <param name="Text"></param>
        ''' <param name="f_stringbuilder"></param>
        ''' <remarks></remarks>
        Private Function CheckParentheses(ByVal Text As String, ByVal f_stringbuilder As StringBuilder) As String()
            Dim matchArray As String()
            Try
                matchArray = New String() {""}

                'Bail if the whole thing is empty
                If Text.Length = 0 Then Return matchArray

                ' Balanced pairs, innermost first, are replaced by a separator until none are left,
                ' so every group comes back without its parentheses. A "(" or ")" still in a piece
                ' was not part of such a pair.
                Dim regex As New Regex("\(([^\(\)]*)\)")
                While regex.IsMatch(Text)
                    Text = regex.Replace(Text, vbNullChar + "$1" + vbNullChar)
                End While
                matchArray = Text.Split(CChar(vbNullChar))

                'check that every match with parentheses has a closing Parentheses and if it doesn't then add to errors
                For Each m As String In matchArray
                    If (m.Contains("(") = True) Or (m.Contains(")") = True) Then
                        If f_stringbuilder.Length > 0 Then f_stringbuilder.Append(vbCrLf)
                        If m.Length <> 0 Then f_stringbuilder.Append("Unmatched Parentheses: " + m)
                    End If
                Next
                Return matchArray
            Catch ex As Exception
                LogExceptionInFunction(ex, False)
            End Try
        End Function

        ''' <summary>
        ''' Method: split at TableFields, check fields against Dataset and if any unknown occurences then add to errors
        ''' </summary>
        ''' <param name="Text"></param>
        ''' <param name="f_stringbuilder"></param>
        ''' <remarks></remarks>
        Private Function CheckFields(ByVal Text As String, ByVal f_stringbuilder As StringBuilder, ByVal table As Tables, ByVal DataSet As DataSet, ByVal Method_GUID As Guid) As String()
            Try
                Dim matchArray As String()
                matchArray = New String() {""}
                If Text.Length = 0 Then Return matchArray
                Dim matches As MatchCollection
                ' Every field in the piece is checked here; the split drops the fields and keeps
                ' only the text between them.
                Dim regex As New Regex(_TableField)
                matchArray = New Regex("\[" + _TableName + "\." + _TableName + "\]").Split(Text)
                matches = regex.Matches(Text)
                For Each m As Match In matches
                    CheckField(m.Groups.Item("TableName").ToString, m.Groups.Item("FieldName").ToString, f_stringbuilder, table, DataSet, Method_GUID)
                Next
                Return matchArray
            Catch ex As Exception
                LogExceptionInFunction(ex, False)
            End Try
        End Function

        ''' <summary>
        ''' Method: check table and fieldname exists and is not found more than once, if error add to error
        ''' </summary>
        ''' <param name="TableName"></param>
        ''' <param name="FieldName"></param>
        ''' <param name="f_stringbuilder"></param>
        ''' <remarks></remarks>
        Private Sub CheckField(ByVal TableName As String, ByVal FieldName As String, ByVal f_stringbuilder As StringBuilder, ByVal table As Tables, ByVal Dataset As DataSet, ByVal Method_GUID As Guid)
            Try
                If table = Tables.Other Then f_stringbuilder.Append("Invalid Call")
                If Dataset.Tables(TableName) Is Nothing Then f_stringbuilder.Append("Invalid Table: " + TableName)
                Dim newview As New DataView(Dataset.Tables(TableName))
                ' A TableName whose table lacks the columns named in the filter makes the filter
                ' throw; the catch then reports the field as failed to validate.
                If table = Tables.MethodAttribute Then
                    ' FieldName always comes from a _TableName match (letters, digits,
                    ' underscore), so it can be quoted without escaping. TableName only picks the
                    ' DataTable; the filter matches method and field name.
                    newview.RowFilter = GetFilterStringByGuid("MethodAtt_Method_GUID", Method_GUID) + " AND MethodAtt_FieldName = '" + FieldName + "'"
                ElseIf table = Tables.SampleAttribute Then
                    newview.RowFilter = GetFilterStringByGuid("SampleAtt_Method_GUID", Method_GUID) + " AND SampleAtt_FieldName = '" + FieldName + "'"
                End If
                ' Zero rows means the field is unknown for this method; more than one means the
                ' reference is ambiguous.
                If newview.Count = 0 Then
                    If f_stringbuilder.Length > 0 Then f_stringbuilder.Append(vbCrLf)
                    f_stringbuilder.Append("No Table and FieldName Matching: " + TableName + " " + FieldName + " found.")
                End If
                If newview.Count > 1 Then
                    If f_stringbuilder.Length > 0 Then f_stringbuilder.Append(vbCrLf)
                    f_stringbuilder.Append("Duplicate Table and FieldName Matching: " + TableName + " " + FieldName + " found.")
                End If
            Catch ex As Exception
                ' Failures here go into the error text rather than the log.
                If f_stringbuilder.Length > 0 Then f_stringbuilder.Append(vbCrLf)
                f_stringbuilder.Append(TableName + " " + FieldName + " failed to validate.")
            End Try
        End Sub

        ''' <summary>
        ''' Method: split at calculations and return value, for checking if any unknown occurences then add to errors
        ''' </summary>
        ''' <param name="Text"></param>
        ''' <param name="f_stringbuilder"></param>
        ''' <remarks></remarks>
        Private Function CheckNumbers(ByVal Text As String, ByVal f_stringbuilder As StringBuilder) As String()
            Try
                Dim regex As Regex
                Dim matchArray As String()
                matchArray = New String() {""}

                'Bail if the whole thing is empty
                If Text.Length = 0 Then Return matchArray

                ' Numbers are dropped from the split output, so only operators and unrecognised
                ' text remain; "2+x" gives "" and "+x".
                regex = New Regex(_Calculation)
                matchArray = regex.Split(Text)
                Return matchArray
            Catch ex As Exception
                LogExceptionInFunction(ex, False)
            End Try
        End Function

        ''' <summary>
        ''' Method: split at operator and return value, for checking if any unknown occurences then add to errors
        ''' </summary>
        ''' <param name="Text"></param>
        ''' <param name="f_stringbuilder"></param>
        ''' <remarks></remarks>
        Private Function CheckOperators(ByVal Text As String, ByVal f_stringbuilder As StringBuilder) As String()
            Try
                Dim regex As Regex
                Dim matchArray As String()
                matchArray = New String() {""}
                If Text.Length = 0 Then Return matchArray
                regex = New Regex(_Operator)
                ' Operators are dropped the same way: "+x" gives "" and "x", which Calculations
                ' reports as "Unknown Value: x".
                matchArray = regex.Split(Text)
                Return matchArray
            Catch ex As Exception
                LogExceptionInFunction(ex, False)
            End Try
        End Function

#End Region

#Region " Main Sub "

        ''' <summary>
        ''' Column-change handler for calculation columns; problems found are shown as the column
        ''' error of the row.
        ''' </summary>
        Friend Sub Calculations(ByVal DataSet As DataSet, ByVal e As DataColumnChangeEventArgs)
            Dim errors As New StringBuilder
            Dim table As Tables
            Dim Method_GUID As Guid
            Try

                'Bail if there is no value
                If IsDBNull(e.ProposedValue) Then Exit Sub
                ' Empty text is treated as no calculation.
                If CStr(e.ProposedValue).Length = 0 Then Exit Sub
                If e.Row.Table.TableName = "MethodAttribute" Then
                    table = Tables.MethodAttribute
                    ' The method GUID column must hold a Guid; DBNull makes the cast throw, and
                    ' the catch only logs it, so no column error is set.
                    Method_GUID = CType(e.Row.Item("MethodAtt_Method_GUID"), Guid)
                ElseIf e.Row.Table.TableName = "SampleAttribute" Then
                    table = Tables.SampleAttribute
                    Method_GUID = CType(e.Row.Item("SampleAtt_Method_GUID"), Guid)
                Else
                    ' Any field reference is then reported as "Invalid Call" by CheckField.
                    table = Tables.Other
                End If

                'First level of errors, must be parentheses, tablename/fieldname, or operator
                'Parentheses
                Dim parenthesesTerms As String() = CheckParentheses(CStr(e.ProposedValue), errors)
                ' Each stage splits away what it recognises; whatever survives all four stages is
                ' reported as an unknown value.
                For Each s1 As String In parenthesesTerms
                    'TableField
                    Dim fieldTerms As String() = CheckFields(s1, errors, table, DataSet, Method_GUID)
                    For Each s2 As String In fieldTerms
                        'FinalTerms
                        Dim numberTerms As String() = CheckNumbers(s2, errors)
                        For Each s3 As String In numberTerms
                            Dim operatorTerms As String() = CheckOperators(s3, errors)
                            For Each s4 As String In operatorTerms
                                ' Empty pieces are the normal result of splitting adjacent tokens,
                                ' so only non-empty ones are errors.
                                If s4.Length > 0 Then
                                    If errors.Length > 0 Then errors.Append(vbCrLf)
                                    If s4.Length <> 0 Then errors.Append("Unknown Value: " + s4)
                                End If
                            Next
                        Next
                    Next
                Next

                'Try combining the tablefield and operator patterns within parentheses, but splitting on parentheses.
                CheckEverything(CStr(e.ProposedValue), errors, table, DataSet, Method_GUID)

                'Row Column Error is the red exclamation point
                If errors.Length > 0 Then e.Row.SetColumnError(e.Column, errors.ToString)
            Catch ex As Exception
                LogExceptionInFunction(ex, False)
            End Try
        End Sub

#End Region

    End Module

End Namespace
