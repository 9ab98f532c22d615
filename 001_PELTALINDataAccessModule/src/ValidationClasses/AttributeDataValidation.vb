Imports PELTALIN.DataAccessModule.ProtocolManagerDataAccess
Imports PELTALIN.ErrorModule.ExceptionHandling

Namespace ValidationClasses
    ''' <summary>
    ''' Checks a value of a method's data against the attribute that defines its column (required,
    ''' length, minimum and maximum) and records the result as the row's column error.
    ''' </summary>
    Public Module AttributeDataValidation

        ''' <summary>
        ''' A value is required only when SampleAtt_AllowNull is present and False, so a null
        ''' AllowNull counts as optional. Length, minimum and maximum go on as raw column values and
        ''' may be DBNull.
        ''' </summary>
        Public Sub ValidateAttributeValue(ByVal attributeRow As PMDataSet.SampleAttributeRow, ByVal e As DataColumnChangeEventArgs)
            ValidateAttributeValue(e, attributeRow("SampleAtt_Caption").ToString, Not attributeRow.IsNull("SampleAtt_AllowNull") AndAlso Not attributeRow.SampleAtt_AllowNull, _
                                   attributeRow("SampleAtt_Value_Length"), attributeRow("SampleAtt_Value_Minimum"), attributeRow("SampleAtt_Value_Maximum"))
        End Sub

        ''' <summary>
        ''' Works like the sample overload, but reads the MethodAtt_ columns of the method attribute
        ''' row.
        ''' </summary>
        Public Sub ValidateAttributeValue(ByVal attributeRow As PMDataSet.MethodAttributeRow, ByVal e As DataColumnChangeEventArgs)
            ValidateAttributeValue(e, attributeRow("MethodAtt_Caption").ToString, Not attributeRow.IsNull("MethodAtt_AllowNull") AndAlso Not attributeRow.MethodAtt_AllowNull, _
                                   attributeRow("MethodAtt_Value_Length"), attributeRow("MethodAtt_Value_Minimum"), attributeRow("MethodAtt_Value_Maximum"))
        End Sub

        Private Sub ValidateAttributeValue(ByVal e As DataColumnChangeEventArgs, ByVal caption As String, ByVal required As Boolean, ByVal length As Object, ByVal minimum As Object, ByVal maximum As Object)
            Try
                Dim message As String = ""
                ' An empty string counts as no value, so the length and range checks are skipped.
                ' When the value is not required, the message stays empty.
                If GenericValidation.isNullOrNothing(e) OrElse e.ProposedValue.ToString.Length = 0 Then
                    If required Then message = caption & " is required."
                Else
                    Dim text As String = e.ProposedValue.ToString
                    Dim number As Double
                    Dim limit As Double
                    ' Length applies only to String proposals and only when it is positive. With
                    ' length 10, "abcdefghijk" (11 characters) fails, while a proposed number is
                    ' never length-checked.
                    If Not IsDBNull(length) AndAlso CInt(length) > 0 AndAlso TypeOf e.ProposedValue Is String AndAlso text.Length > CInt(length) Then
                        message = caption & " can be at most " & CInt(length) & " characters long."
                    ElseIf Double.TryParse(text, number) Then
                        If Not IsDBNull(minimum) AndAlso Double.TryParse(CStr(minimum), limit) AndAlso number < limit Then
                            message = caption & " must be at least " & CStr(minimum) & "."
                        ElseIf Not IsDBNull(maximum) AndAlso Double.TryParse(CStr(maximum), limit) AndAlso number > limit Then
                            message = caption & " must be at most " & CStr(maximum) & "."
                        End If
                    End If
                End If
                ' The error is written even when the message is empty, which clears an error left
                ' on this column by an earlier change.
                e.Row.SetColumnError(e.Column, message)
            Catch ex As Exception
                ' Exceptions are logged and not rethrown, so a failing check leaves the column
                ' error as it was.
                LogExceptionInFunction(ex, False)
            End Try
        End Sub

    End Module
End Namespace
