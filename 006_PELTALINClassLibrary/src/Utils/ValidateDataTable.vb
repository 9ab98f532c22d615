' Checks a table of imported attribute data against the attribute definitions stored for one
' method, and reports whether it passes. The definitions are read from the protocol data set and
' sorted by their order. Two passes follow: the first reports required fields that have no column
' in the data, and the second checks each cell against the definition whose field name matches its
' column. All messages go into one text buffer, which is capped at a fixed number of errors. A
' non-empty buffer is logged, can be shown in a message box, and makes the result False.
Option Strict On

Imports System.Windows.Forms
Imports PELTALIN.DataAccessModule.PELTALINDataAccess
Imports PELTALIN.DataAccessModule.ProtocolManagerDataAccess
Imports PELTALIN.ErrorModule.ExceptionHandling
Imports PELTALIN.Utilities.DataViewTools

Namespace Utils
    ''' <summary>
    ''' Holds the validation routine as a module, so callers use it without creating an instance and
    ''' no state is kept between calls.
    ''' </summary>
    Public Module ValidateDataTable

        ''' <summary>
        ''' Returns True only when no message at all was produced. Checks come from the
        ''' MethodAttribute rows of the protocol data set whose method GUID equals methodGuid. The
        ''' local species lookup uses dataInstance.DataSet. Neither dataInstance nor the data table
        ''' is reassigned, even though both are passed ByRef. When displayError is False, problems
        ''' are only logged, so callers that need the reasons must read the log.
        ''' </summary>
        Public Function ValidateMethodAttributeDataTable( _
            ByRef dataInstance As IDataInstance, _
            ByVal methodGuid As Guid, _
            ByRef methodAttributeDataDataTable As DataTable, _
            Optional ByVal displayError As Boolean = True _
            ) As Boolean

            ' Caps the number of messages at 50. Once 50 have been added, every guard below stops
            ' adding messages and leaves its loop, and a closing "Maximum errors reported" line is
            ' appended.
            Const maximumErrors As Integer = 50
            ' Counts the messages added so far across both passes. Every message site tests it
            ' before appending, so the total never goes past maximumErrors.
            Dim errorCounter As Integer = 0
            Try

                ' Filters MethodAttribute down to this method's rows and sorts them by the order
                ' column. CurrentRows leaves out deleted rows, so attributes removed from the
                ' protocol but not yet saved are not checked.
                Dim methodAttributeSort As New DataView( _
                    dataInstance.ProtocolDataInstance.DataSet.MethodAttribute, _
                    GetFilterStringByGuid( _
                        dataInstance.ProtocolDataInstance.DataSet.MethodAttribute.MethodAtt_Method_GUIDColumn.ColumnName, _
                        methodGuid), _
                    dataInstance.ProtocolDataInstance.DataSet.MethodAttribute.MethodAtt_OrderColumn.ColumnName, _
                    DataViewRowState.CurrentRows _
                 )

                ' Copies the view into a new typed table so that typed row properties and Select
                ' can be used on it. MissingSchemaAction.Ignore drops any columns the typed schema
                ' lacks instead of adding them.
                Dim sort As New PMDataSet.MethodAttributeDataTable
                sort.Merge(methodAttributeSort.ToTable, False, MissingSchemaAction.Ignore)
                ' Marks the copied rows as Unchanged, so the copy carries no pending edits of its
                ' own.
                sort.AcceptChanges()


                ' Collects every message, one per line. Its length alone decides the result at the
                ' end, so any text appended to it means the data fails.
                Dim sb As New System.Text.StringBuilder

                ' The first pass walks the attributes in their sorted order. A field that does not
                ' allow null must exist as a column in the data. A field that allows null may be
                ' missing without any message.
                For Each methodAttribute As PMDataSet.MethodAttributeRow In sort.Rows
                    If methodAttribute.MethodAtt_AllowNull = False AndAlso _
                    methodAttributeDataDataTable.Columns.Contains(methodAttribute.MethodAtt_FieldName) = False Then
                        ' While under the cap, a missing column adds one message. At the cap, Exit
                        ' For leaves only this attribute loop.
                        If errorCounter < maximumErrors Then
                            sb.Append("Required column ")
                            sb.Append(methodAttribute.MethodAtt_FieldName)
                            sb.Append(" missing.")
                            sb.Append(System.Environment.NewLine)
                            errorCounter += 1
                        Else
                            Exit For
                        End If
                    End If
                Next
                ' Skips the whole per-cell pass if missing columns have already used up all 50
                ' messages. Only the cap line is then added.
                If errorCounter < maximumErrors Then
                    ' Row numbers in messages start at 2, so the first data row is reported as
                    ' "Row 2", the second as "Row 3", and so on.
                    Dim row As Integer = 2
                    ' The second pass visits every data row, and within each row every column of
                    ' the input table.
                    For Each rowObject As DataRow In methodAttributeDataDataTable.Rows

                        ' The inner checks can only leave the column loop when the cap is hit.
                        ' This test at the top of each row is what then ends the row loop too.
                        If errorCounter >= maximumErrors Then Exit For
                        ' Column numbers are 1-based and count every column of the input table,
                        ' including columns that have no matching attribute.
                        Dim col As Integer = 1
                        For Each column As DataColumn In methodAttributeDataDataTable.Columns
                            ' Looks up the attribute definition whose field name equals this
                            ' column's name. The filter text is built by GetFilterString.
                            Dim methodAttributeFieldRows() As PMDataSet.MethodAttributeRow = _
                                CType(sort.Select(GetFilterString(sort.MethodAtt_FieldNameColumn.ColumnName, column.ColumnName)), _
                                PMDataSet.MethodAttributeRow())
                            ' Columns with no matching definition are not checked at all, but they
                            ' still advance col.
                            If methodAttributeFieldRows.Count > 0 Then
                                ' If several definitions share a field name, only the first one in
                                ' the sorted copy is used.
                                Dim methodAttribute As PMDataSet.MethodAttributeRow = _
                                    methodAttributeFieldRows(0)
                                Dim value As Object = rowObject.Item(column)
                                ' Both Nothing and DBNull count as missing. An empty or blank
                                ' string is not treated as missing: it goes on to the type checks
                                ' as "" and, for example, fails the integer parse.
                                If value Is Nothing OrElse IsDBNull(value) Then
                                    ' A missing value in a field that allows null is accepted
                                    ' without any further check.
                                    If methodAttribute.MethodAtt_AllowNull = False Then
                                        If errorCounter < maximumErrors Then
                                            sb.Append("Row ")
                                            sb.Append(row)
                                            sb.Append(" Column ")
                                            sb.Append(methodAttribute.MethodAtt_FieldName)
                                            sb.Append(" (")
                                            sb.Append(col)
                                            sb.Append("): Required value missing")
                                            sb.Append(System.Environment.NewLine)
                                            errorCounter += 1
                                        Else
                                            Exit For
                                        End If
                                    End If
                                Else
                                    ' Every later check and message uses the trimmed text. For
                                    ' example, " 12 " is checked and reported as "12".
                                    Dim s As String = value.ToString.Trim
                                    ' The data type is tested before the allowed-value list. This
                                    ' means a Local Species field is never checked against a list
                                    ' of codes, whatever its LimitToList setting.
                                    Select Case methodAttribute.MethodAtt_DataType_GUID
                                        Case New Guid("80859F74-8B8D-4D47-9110-BF154E06F5F1") 'Local Species
                                            ' A Local Species value must first parse as a GUID,
                                            ' and then match a row in the LocalSpecies table of
                                            ' dataInstance.DataSet.
                                            Dim localSpeciesGuid As Guid
                                            ' Set only when a parse failure has been reported. It
                                            ' keeps the table lookup from running with an
                                            ' unparsed, empty localSpeciesGuid.
                                            Dim badGuid As Boolean = False
                                            Try
                                                ' The Guid(String) constructor throws for text that
                                                ' is not in a recognised GUID layout, and that
                                                ' includes an empty string.
                                                localSpeciesGuid = New Guid(s)
                                            Catch ex As Exception
                                                If errorCounter < maximumErrors Then
                                                    badGuid = True
                                                    sb.Append("Row ")
                                                    sb.Append(row)
                                                    sb.Append(" Column ")
                                                    sb.Append(methodAttribute.MethodAtt_FieldName)
                                                    sb.Append(" (")
                                                    sb.Append(col)
                                                    sb.Append("): Invalid Local Species GUID format")
                                                    sb.Append(System.Environment.NewLine)
                                                    errorCounter += 1
                                                Else
                                                    ' At the cap, Exit For leaves the column loop at
                                                    ' once, so the lookup below is never reached with a
                                                    ' bad GUID.
                                                    Exit For
                                                End If
                                            End Try
                                            If badGuid = False Then
                                                ' Searches the local species table for the parsed
                                                ' GUID. A well-formed GUID with no matching row
                                                ' still fails, with a message of its own.
                                                Dim localSpeciesRows() As PELTALINDataSet.LocalSpeciesRow = _
                                                    CType(dataInstance.DataSet.LocalSpecies.Select( _
                                                        GetFilterString( _
                                                            dataInstance.DataSet.LocalSpecies.LocalSpecies_GUIDColumn.ColumnName, _
                                                            localSpeciesGuid)), _
                                                        PELTALINDataSet.LocalSpeciesRow())
                                                ' No matching row means the value names no known
                                                ' species.
                                                If localSpeciesRows.Count = 0 Then
                                                    If errorCounter < maximumErrors Then
                                                        sb.Append("Row ")
                                                        sb.Append(row)
                                                        sb.Append(" Column ")
                                                        sb.Append(methodAttribute.MethodAtt_FieldName)
                                                        sb.Append(" (")
                                                        sb.Append(col)
                                                        sb.Append("): GUID does not correspond to valid Local Species")
                                                        sb.Append(System.Environment.NewLine)
                                                        errorCounter += 1
                                                    Else
                                                        Exit For
                                                    End If
                                                End If
                                            End If
                                        Case Else
                                            ' Collects every code row defined for this attribute,
                                            ' active and inactive alike. Inactive codes are
                                            ' skipped further down.
                                            Dim listCodeRows() As PMDataSet.MethodAttributeCodeRow = _
                                                CType(dataInstance.ProtocolDataInstance.DataSet.MethodAttributeCode.Select( _
                                                    GetFilterString( _
                                                        dataInstance.ProtocolDataInstance.DataSet.MethodAttributeCode.MethodAttributeCode_MethodAttribute_GUIDColumn.ColumnName, _
                                                            methodAttribute.MethodAtt_GUID)), _
                                                    PMDataSet.MethodAttributeCodeRow())
                                            ' The list check applies only when LimitToList is set
                                            ' and at least one code exists. When it applies, it
                                            ' replaces the type and range checks entirely. With
                                            ' LimitToList set but no codes defined, the value
                                            ' falls through to the type checks below.
                                            If methodAttribute.MethodAtt_LimitToList AndAlso listCodeRows.Count > 0 Then
                                                'check against the list
                                                Dim found As Boolean = False
                                                Dim values As New System.Text.StringBuilder("(")

                                                ' A separator is added only after a code already in the
                                                ' listed values.
                                                For Each limitingListCode As PMDataSet.MethodAttributeCodeRow In listCodeRows
                                                    ' Inactive codes are neither accepted nor listed in
                                                    ' the message.
                                                    If limitingListCode.MethodAttributeCode_Active Then
                                                        If values.Length > 1 Then values.Append(", ")
                                                        ' Codes are trimmed before they are shown and
                                                        ' compared, so stored padding does not affect
                                                        ' either.
                                                        values.Append(limitingListCode.MethodAttributeCode_Code.Trim)
                                                        ' The comparison ignores case. For example, data "b"
                                                        ' matches code " B ". With active codes "A" and "B"
                                                        ' and data "C", the loop finishes without a match,
                                                        ' and the message lists "(A, B)".
                                                        If s.ToUpper = limitingListCode.MethodAttributeCode_Code.Trim.ToUpper Then
                                                            found = True
                                                            Exit For
                                                        End If
                                                    End If
                                                Next
                                                ' On a match the loop stops early and values is
                                                ' never used, so the closing parenthesis is only
                                                ' added when a message will be built.
                                                If found = False Then
                                                    values.Append(")")
                                                    If errorCounter < maximumErrors Then
                                                        sb.Append("Row ")
                                                        sb.Append(row)
                                                        sb.Append(" Column ")
                                                        sb.Append(methodAttribute.MethodAtt_FieldName)
                                                        sb.Append(" (")
                                                        sb.Append(col)
                                                        sb.Append("): """)
                                                        sb.Append(s)
                                                        sb.Append(""" is not one of the allowed values ")
                                                        sb.Append(values.ToString)
                                                        sb.Append(System.Environment.NewLine)
                                                        errorCounter += 1
                                                    Else
                                                        Exit For
                                                    End If
                                                End If
                                            Else
                                                ' Type checks used when no list check applies. Any
                                                ' data type GUID not listed here gets no check
                                                ' beyond the null handling above.
                                                Select Case methodAttribute.MethodAtt_DataType_GUID
                                                    Case New Guid("5a0dc27b-59d1-4488-9d34-04d52c158c9a") 'GUID 
                                                        Try
                                                            ' Only the parse result matters here. The parsed
                                                            ' value is discarded, and any exception from the
                                                            ' constructor is reported as a bad format.
                                                            Dim l As New Guid(s)
                                                        Catch ex As Exception
                                                            If errorCounter < maximumErrors Then
                                                                sb.Append("Row ")
                                                                sb.Append(row)
                                                                sb.Append(" Column ")
                                                                sb.Append(methodAttribute.MethodAtt_FieldName)
                                                                sb.Append(" (")
                                                                sb.Append(col)
                                                                sb.Append("): """)
                                                                sb.Append(s)
                                                                sb.Append(""" not in a valid GUID format")
                                                                sb.Append(System.Environment.NewLine)
                                                                errorCounter += 1
                                                            Else
                                                                Exit For
                                                            End If
                                                        End Try
                                                    ' CBool on a string accepts "True" and "False" in
                                                    ' any case, as well as any numeric text, with
                                                    ' nonzero meaning True. So "1", "0" and "5" all
                                                    ' pass, while "yes" fails.
                                                    Case New Guid("429a3dd5-ffc9-48a9-9598-0a6abbc37e1c") 'Boolean
                                                        Try
                                                            Dim l As Boolean = CBool(s)
                                                        Catch ex As Exception
                                                            If errorCounter < maximumErrors Then
                                                                sb.Append("Row ")
                                                                sb.Append(row)
                                                                sb.Append(" Column ")
                                                                sb.Append(methodAttribute.MethodAtt_FieldName)
                                                                sb.Append(" (")
                                                                sb.Append(col)
                                                                sb.Append("): """)
                                                                sb.Append(s)
                                                                sb.Append(""" not in a valid Boolean (1/0/True/False) format")
                                                                sb.Append(System.Environment.NewLine)
                                                                errorCounter += 1
                                                            Else
                                                                Exit For
                                                            End If
                                                        End Try
                                                    ' Parses with CInt, which rounds numeric text. For
                                                    ' example, "7.6" is accepted as 8, while text
                                                    ' outside the Integer range or non-numeric text goes
                                                    ' to the Catch.
                                                    Case New Guid("6D218207-F099-4061-B051-6E30108F0E70") 'Integer
                                                        Dim l As Integer
                                                        ' Set when the parse fails, or when a stored bound
                                                        ' cannot be read. Either way, the remaining range
                                                        ' checks are skipped.
                                                        Dim badValue As Boolean = False
                                                        Try
                                                            l = CInt(s)
                                                        Catch ex As Exception
                                                            If errorCounter < maximumErrors Then
                                                                badValue = True
                                                                sb.Append("Row ")
                                                                sb.Append(row)
                                                                sb.Append(" Column ")
                                                                sb.Append(methodAttribute.MethodAtt_FieldName)
                                                                sb.Append(" (")
                                                                sb.Append(col)
                                                                sb.Append("): """)
                                                                sb.Append(s)
                                                                sb.Append(""" not in a valid integer format")
                                                                sb.Append(System.Environment.NewLine)
                                                                errorCounter += 1
                                                            Else
                                                                ' At the cap, Exit For leaves the column loop, so
                                                                ' the range checks below never run with an unparsed
                                                                ' value.
                                                                Exit For
                                                            End If

                                                        End Try
                                                        ' The minimum is stored as text and is checked only
                                                        ' when it is not null. Example: a minimum of "10"
                                                        ' with data "7" gives "Row 2 Column F (1): 7 is less
                                                        ' than the minimum allowed value: 10".
                                                        If badValue = False AndAlso _
                                                            methodAttribute.IsMethodAtt_Value_MinimumNull = False Then
                                                            Try
                                                                ' If the stored minimum text does not convert, the
                                                                ' Catch sets badValue without adding a message, and
                                                                ' this also skips the maximum check.
                                                                Dim minimum As Integer = CInt(methodAttribute.MethodAtt_Value_Minimum.Trim)
                                                                If l < minimum Then
                                                                    If errorCounter < maximumErrors Then
                                                                        sb.Append("Row ")
                                                                        sb.Append(row)
                                                                        sb.Append(" Column ")
                                                                        sb.Append(methodAttribute.MethodAtt_FieldName)
                                                                        sb.Append(" (")
                                                                        sb.Append(col)
                                                                        sb.Append("): ")
                                                                        sb.Append(s)
                                                                        sb.Append(" is less than the minimum allowed value: ")
                                                                        sb.Append(minimum)
                                                                        sb.Append(System.Environment.NewLine)
                                                                        errorCounter += 1
                                                                    Else
                                                                        Exit For
                                                                    End If
                                                                End If
                                                            Catch ex As Exception
                                                                badValue = True
                                                            End Try
                                                        End If
                                                        ' The maximum check mirrors the minimum check. It
                                                        ' runs only if the parse succeeded and the minimum,
                                                        ' if present, could be read. Example: a maximum of
                                                        ' "100" with data "150" adds the greater-than
                                                        ' message.
                                                        If badValue = False AndAlso _
                                                            methodAttribute.IsMethodAtt_Value_MaximumNull = False Then
                                                            Try
                                                                ' A stored maximum that does not convert is silently
                                                                ' ignored through badValue.
                                                                Dim maximum As Integer = CInt(methodAttribute.MethodAtt_Value_Maximum.Trim)
                                                                If l > maximum Then
                                                                    If errorCounter < maximumErrors Then
                                                                        sb.Append("Row ")
                                                                        sb.Append(row)
                                                                        sb.Append(" Column ")
                                                                        sb.Append(methodAttribute.MethodAtt_FieldName)
                                                                        sb.Append(" (")
                                                                        sb.Append(col)
                                                                        sb.Append("): ")
                                                                        sb.Append(s)
                                                                        sb.Append(" is greater than the maximum allowed value: ")
                                                                        sb.Append(maximum)
                                                                        sb.Append(System.Environment.NewLine)
                                                                        errorCounter += 1
                                                                    Else
                                                                        Exit For
                                                                    End If
                                                                End If
                                                            Catch ex As Exception
                                                                badValue = True
                                                            End Try
                                                        End If

                                                    ' Follows the same steps as the Integer case, but
                                                    ' with CLng and Long bounds, so values beyond the
                                                    ' Integer range can be accepted here. A parse
                                                    ' failure uses the same "integer format" wording.
                                                    Case New Guid("be1d33d1-3df7-42e3-9bba-54d0e7d92ca8") '64 Bit Integer
                                                        Dim l As Long
                                                        Dim badValue As Boolean = False
                                                        Try
                                                            l = CLng(s)
                                                        Catch ex As Exception
                                                            If errorCounter < maximumErrors Then
                                                                badValue = True
                                                                sb.Append("Row ")
                                                                sb.Append(row)
                                                                sb.Append(" Column ")
                                                                sb.Append(methodAttribute.MethodAtt_FieldName)
                                                                sb.Append(" (")
                                                                sb.Append(col)
                                                                sb.Append("): """)
                                                                sb.Append(s)
                                                                sb.Append(""" not in a valid integer format")
                                                                sb.Append(System.Environment.NewLine)
                                                                errorCounter += 1
                                                            Else
                                                                Exit For
                                                            End If

                                                        End Try

                                                        ' The minimum is read with CLng. An unreadable
                                                        ' minimum sets badValue and skips the maximum check
                                                        ' without a message.
                                                        If badValue = False AndAlso _
                                                            methodAttribute.IsMethodAtt_Value_MinimumNull = False Then
                                                            Try
                                                                Dim minimum As Long = CLng(methodAttribute.MethodAtt_Value_Minimum.Trim)
                                                                If l < minimum Then
                                                                    If errorCounter < maximumErrors Then
                                                                        sb.Append("Row ")
                                                                        sb.Append(row)
                                                                        sb.Append(" Column ")
                                                                        sb.Append(methodAttribute.MethodAtt_FieldName)
                                                                        sb.Append(" (")
                                                                        sb.Append(col)
                                                                        sb.Append("): ")
                                                                        sb.Append(s)
                                                                        sb.Append(" is less than the minimum allowed value: ")
                                                                        sb.Append(minimum)
                                                                        sb.Append(System.Environment.NewLine)
                                                                        errorCounter += 1
                                                                    Else
                                                                        Exit For
                                                                    End If
                                                                End If
                                                            Catch ex As Exception
                                                                badValue = True
                                                            End Try
                                                        End If

                                                        ' Compares against the Long maximum when one is
                                                        ' stored and both earlier steps succeeded.
                                                        If badValue = False AndAlso _
                                                            methodAttribute.IsMethodAtt_Value_MaximumNull = False Then
                                                            Try
                                                                Dim maximum As Long = CLng(methodAttribute.MethodAtt_Value_Maximum.Trim)
                                                                If l > maximum Then
                                                                    If errorCounter < maximumErrors Then
                                                                        sb.Append("Row ")
                                                                        sb.Append(row)
                                                                        sb.Append(" Column ")
                                                                        sb.Append(methodAttribute.MethodAtt_FieldName)
                                                                        sb.Append(" (")
                                                                        sb.Append(col)
                                                                        sb.Append("): ")
                                                                        sb.Append(s)
                                                                        sb.Append(" is greater than the maximum allowed value: ")
                                                                        sb.Append(maximum)
                                                                        sb.Append(System.Environment.NewLine)
                                                                        errorCounter += 1
                                                                    Else
                                                                        Exit For
                                                                    End If
                                                                End If
                                                            Catch ex As Exception
                                                                badValue = True
                                                            End Try
                                                        End If

                                                    ' CDate parses the text using the current culture's
                                                    ' date conventions, so whether the same text passes
                                                    ' can depend on the machine's regional settings.
                                                    Case New Guid("d3bfeb32-f487-4912-a02c-700afe579f45") 'Date
                                                        Try
                                                            Dim l As Date = CDate(s)
                                                        Catch ex As Exception
                                                            If errorCounter < maximumErrors Then
                                                                sb.Append("Row ")
                                                                sb.Append(row)
                                                                sb.Append(" Column ")
                                                                sb.Append(methodAttribute.MethodAtt_FieldName)
                                                                sb.Append(" (")
                                                                sb.Append(col)
                                                                sb.Append("): """)
                                                                sb.Append(s)
                                                                sb.Append(""" not in a valid date format")
                                                                sb.Append(System.Environment.NewLine)
                                                                errorCounter += 1
                                                            Else
                                                                Exit For
                                                            End If

                                                        End Try

                                                    ' Text must fit within the attribute's length, or
                                                    ' within 4000 characters when no positive length is
                                                    ' stored. Example: a length of 50 rejects a
                                                    ' 51-character value, and a length of 0 or null
                                                    ' falls back to 4000.
                                                    Case New Guid("575c7c4c-a734-4fb7-bc5b-84344741b9f2") 'Text
                                                        Dim defaultMaximum As Integer = 4000
                                                        Dim maximumLength As Integer = defaultMaximum
                                                        If methodAttribute.IsMethodAtt_Value_LengthNull = False AndAlso _
                                                            methodAttribute.MethodAtt_Value_Length > 0 Then
                                                            maximumLength = methodAttribute.MethodAtt_Value_Length
                                                        End If
                                                        ' The length is taken after trimming, so leading and
                                                        ' trailing spaces do not count towards the limit.
                                                        If s.Length > maximumLength Then
                                                            If errorCounter < maximumErrors Then
                                                                sb.Append("Row ")
                                                                sb.Append(row)
                                                                sb.Append(" Column ")
                                                                sb.Append(methodAttribute.MethodAtt_FieldName)
                                                                sb.Append(" (")
                                                                sb.Append(col)
                                                                sb.Append("): text is longer than maximum length of ")
                                                                sb.Append(maximumLength)
                                                                sb.Append(System.Environment.NewLine)
                                                                errorCounter += 1
                                                            Else
                                                                Exit For
                                                            End If

                                                        End If
                                                    ' Follows the same steps as the Integer case, using
                                                    ' CDbl and Double bounds. CDbl reads the decimal
                                                    ' separator according to the current culture.
                                                    Case New Guid("8afa371f-6e79-44e2-aa53-a07d8c4e4bc9") 'Floating Point
                                                        Dim l As Double
                                                        Dim badValue As Boolean = False
                                                        Try
                                                            l = CDbl(s)
                                                        Catch ex As Exception
                                                            If errorCounter < maximumErrors Then
                                                                badValue = True
                                                                sb.Append("Row ")
                                                                sb.Append(row)
                                                                sb.Append(" Column ")
                                                                sb.Append(methodAttribute.MethodAtt_FieldName)
                                                                sb.Append(" (")
                                                                sb.Append(col)
                                                                sb.Append("): """)
                                                                sb.Append(s)
                                                                sb.Append(""" not in a valid floating point format")
                                                                sb.Append(System.Environment.NewLine)
                                                                errorCounter += 1
                                                            Else
                                                                Exit For
                                                            End If
                                                        End Try
                                                        ' The minimum is read as a Double. An unreadable
                                                        ' minimum sets badValue, which also skips the
                                                        ' maximum check.
                                                        If badValue = False AndAlso _
                                                            methodAttribute.IsMethodAtt_Value_MinimumNull = False Then
                                                            Try
                                                                Dim minimum As Double = CDbl(methodAttribute.MethodAtt_Value_Minimum.Trim)
                                                                If l < minimum Then
                                                                    If errorCounter < maximumErrors Then
                                                                        sb.Append("Row ")
                                                                        sb.Append(row)
                                                                        sb.Append(" Column ")
                                                                        sb.Append(methodAttribute.MethodAtt_FieldName)
                                                                        sb.Append(" (")
                                                                        sb.Append(col)
                                                                        sb.Append("): ")
                                                                        sb.Append(s)
                                                                        sb.Append(" is less than the minimum allowed value: ")
                                                                        sb.Append(minimum)
                                                                        sb.Append(System.Environment.NewLine)
                                                                        errorCounter += 1
                                                                    Else
                                                                        Exit For
                                                                    End If
                                                                End If
                                                            Catch ex As Exception
                                                                badValue = True
                                                            End Try
                                                        End If
                                                        ' Compares against the Double maximum when one is
                                                        ' stored and both earlier steps succeeded.
                                                        If badValue = False AndAlso _
                                                            methodAttribute.IsMethodAtt_Value_MaximumNull = False Then
                                                            Try
                                                                Dim maximum As Double = CDbl(methodAttribute.MethodAtt_Value_Maximum.Trim)
                                                                If l > maximum Then
                                                                    If errorCounter < maximumErrors Then
                                                                        sb.Append("Row ")
                                                                        sb.Append(row)
                                                                        sb.Append(" Column ")
                                                                        sb.Append(methodAttribute.MethodAtt_FieldName)
                                                                        sb.Append(" (")
                                                                        sb.Append(col)
                                                                        sb.Append("): ")
                                                                        sb.Append(s)
                                                                        sb.Append(" is greater than the maximum allowed value: ")
                                                                        sb.Append(maximum)
                                                                        sb.Append(System.Environment.NewLine)
                                                                        errorCounter += 1
                                                                    Else
                                                                        Exit For
                                                                    End If
                                                                End If
                                                            Catch ex As Exception
                                                                badValue = True
                                                            End Try
                                                        End If
                                                    ' XML values are only limited to a fixed 4000
                                                    ' characters. The attribute's stored length is not
                                                    ' consulted, and the content is not parsed.
                                                    Case New Guid("c9bfcc8a-a245-433d-9476-dc1a67843197") 'XML
                                                        Dim l As Integer = 4000
                                                        If s.Length > l Then
                                                            If errorCounter < maximumErrors Then
                                                                sb.Append("Row ")
                                                                sb.Append(row)
                                                                sb.Append(" Column ")
                                                                sb.Append(methodAttribute.MethodAtt_FieldName)
                                                                sb.Append(" (")
                                                                sb.Append(col)
                                                                sb.Append("): text is longer than maximum length of ")
                                                                sb.Append(l)
                                                                sb.Append(System.Environment.NewLine)
                                                                errorCounter += 1
                                                            Else
                                                                Exit For
                                                            End If

                                                        End If
                                                End Select
                                            End If
                                    End Select
                                End If
                            End If
                            ' Advances for every column, including skipped ones, so col always
                            ' matches the column's 1-based position in the input table.
                            col += 1
                        Next
                        ' Advances once per data row, keeping the reported number one greater than
                        ' the row's 1-based position in the table.
                        row += 1
                    Next
                End If

                ' Only reached at the cap, after the loops have been left through Exit For or the
                ' row test. It tells the reader the list is cut short.
                If errorCounter >= maximumErrors Then
                    sb.Append("Maximum errors reported")
                    sb.Append(System.Environment.NewLine)
                End If

                ' Any collected text means failure. It is always written to the log, and shown in
                ' a modal error box only when displayError is True.
                If sb.Length > 0 Then
                    Dim message As String = sb.ToString
                    LogWarning(message)
                    If displayError Then
                        MessageBox.Show( _
                                    message, _
                                    "Method Attribute Data Validation Errors", _
                                    MessageBoxButtons.OK, _
                                    MessageBoxIcon.Error _
                                    )
                    End If
                    Return False
                Else
                    Return True
                End If

            Catch ex As Exception
                ' A failure anywhere in the routine is logged here. Because the Catch has no
                ' Return, the function then gives back the default Boolean value, False, and shows
                ' no message box.
                LogExceptionInFunction(ex, False)
            End Try
        End Function


    End Module
End Namespace
