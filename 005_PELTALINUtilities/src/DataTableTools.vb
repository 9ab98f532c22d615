' Turns the row and column errors recorded on ADO.NET DataTables into readable messages, and
' renumbers an ordering column across filtered rows. GetDataTableErrors does the core work: it
' walks each row and column in error and labels each message with a name column chosen by table
' name. For attribute and code tables it resolves parent rows in sibling tables of the same
' DataSet. GetDataSetErrorList runs it over every table and adds the table name, and the two
' string functions join those lists one per line. OrderTable rewrites an order column, either by
' ranking a sort column or by swapping one row with its neighbour.
Imports System.Data
Imports System.Text
Imports System.Reflection
Imports PELTALIN.ErrorModule.ExceptionHandling

Public Module DataTableTools

    ''' <summary>
    ''' Flattens the per-table lists from GetDataSetErrorList into one string, one message per line,
    ''' each already prefixed with its table name. With no errors the result is an empty string. If
    ''' anything throws, the exception is logged and the function returns Nothing.
    ''' </summary>
    Public Function GetDataSetErrors(ByVal DataSet As DataSet) As String
        Try

            Dim AllDataSetErrors As List(Of String) = GetDataSetErrorList(DataSet)

            Dim ErrorList As StringBuilder = New StringBuilder

            For Each ErrorString As String In AllDataSetErrors
                ErrorList.Append(ErrorString)
                ErrorList.AppendLine()
            Next

            Return ErrorList.ToString

        Catch ex As Exception
            LogExceptionInFunction(ex, False)
        Finally

        End Try

    End Function

    ''' <summary>
    ''' Joins a single table's messages the same way, without table-name prefixes. It has no handler
    ''' of its own, so an exception raised here reaches the caller.
    ''' </summary>
    Public Function GetDataTableErrorsString(ByVal table As DataTable) As String

        Dim AllErrors As List(Of String) = GetDataTableErrors(table)

        Dim ErrorList As StringBuilder = New StringBuilder

        For Each ErrorString As String In AllErrors
            ErrorList.AppendLine(ErrorString)
        Next

        Return ErrorList.ToString

    End Function
    ''' <summary>
    ''' Builds one message for each row-and-column pair in error, so a row with errors in two
    ''' columns yields two entries. Each message is a label for the row followed by the column's
    ''' error text. The label comes from a readable column chosen by TableName, or from the first
    ''' primary-key value when that column is DBNull. The named cases index PrimaryKey(0) directly
    ''' and so need a primary key; only Case Else checks for one.
    ''' </summary>
    Public Function GetDataTableErrors(ByVal table As DataTable) As List(Of String)
        Try

            Dim AllErrors As New List(Of String)

            ' A row whose error is only a RowError, with no column errors, yields nothing, because
            ' messages are produced per column in error.
            For Each dr As DataRow In table.GetErrors()
                For Each dc As DataColumn In dr.GetColumnsInError
                    Select Case table.TableName
                        ' Errors on this table produce no entries.
                        Case "LU_Contact"


                        Case "Program"
                            If IsDBNull(dr.Item("Program_Name")) Then
                                ' Example: a Program row with Program_Name "Alpha" and column
                                ' error "Required" gives "Alpha Required". With a DBNull name, the
                                ' key value takes the place of "Alpha".
                                AllErrors.Add(dr.Item(table.PrimaryKey(0)).ToString & " " & dr.GetColumnError(dc.ColumnName))
                            Else
                                AllErrors.Add(CStr(dr.Item("Program_Name")) & " " & dr.GetColumnError(dc.ColumnName))
                            End If
                        Case "Project"
                            If IsDBNull(dr.Item("Project_Name")) Then
                                AllErrors.Add(dr.Item(table.PrimaryKey(0)).ToString & " " & dr.GetColumnError(dc.ColumnName))
                            Else
                                AllErrors.Add(CStr(dr.Item("Project_Name")) & " " & dr.GetColumnError(dc.ColumnName))
                            End If
                        Case "Protocol"
                            If IsDBNull(dr.Item("Protocol_Name")) Then
                                AllErrors.Add(dr.Item(table.PrimaryKey(0)).ToString & " " & dr.GetColumnError(dc.ColumnName))
                            Else
                                AllErrors.Add(CStr(dr.Item("Protocol_Name")) & " " & dr.GetColumnError(dc.ColumnName))
                            End If
                        Case "OrganizationGroup"
                            If IsDBNull(dr.Item("OrganizationGroup_Name")) Then
                                AllErrors.Add(dr.Item(table.PrimaryKey(0)).ToString & " " & dr.GetColumnError(dc.ColumnName))
                            Else
                                AllErrors.Add(CStr(dr.Item("OrganizationGroup_Name")) & " " & dr.GetColumnError(dc.ColumnName))
                            End If
                        Case "Organization"
                            If IsDBNull(dr.Item("Organization_Name")) Then
                                AllErrors.Add(dr.Item(table.PrimaryKey(0)).ToString & " " & dr.GetColumnError(dc.ColumnName))
                            Else
                                AllErrors.Add(CStr(dr.Item("Organization_Name")) & " " & dr.GetColumnError(dc.ColumnName))
                            End If

                        Case "Reference_Book"
                            If IsDBNull(dr.Item("Book_ShortName")) Then
                                AllErrors.Add(dr.Item(table.PrimaryKey(0)).ToString & " " & dr.GetColumnError(dc.ColumnName))
                            Else
                                AllErrors.Add(CStr(dr.Item("Book_ShortName")) & " " & dr.GetColumnError(dc.ColumnName))
                            End If
                        Case "Reference_Journal"
                            If IsDBNull(dr.Item("Journal_ShortName")) Then
                                AllErrors.Add(dr.Item(table.PrimaryKey(0)).ToString & " " & dr.GetColumnError(dc.ColumnName))
                            Else
                                AllErrors.Add(CStr(dr.Item("Journal_ShortName")) & " " & dr.GetColumnError(dc.ColumnName))
                            End If
                        Case "Reference_WebSite"
                            If IsDBNull(dr.Item("Website_ShortName")) Then
                                AllErrors.Add(dr.Item(table.PrimaryKey(0)).ToString & " " & dr.GetColumnError(dc.ColumnName))
                            Else
                                AllErrors.Add(CStr(dr.Item("Website_ShortName")) & " " & dr.GetColumnError(dc.ColumnName))
                            End If

                        Case "Method"
                            If IsDBNull(dr.Item("Method_Name")) Then
                                AllErrors.Add(dr.Item(table.PrimaryKey(0)).ToString & " " & dr.GetColumnError(dc.ColumnName))
                            Else
                                AllErrors.Add(CStr(dr.Item("Method_Name")) & " " & dr.GetColumnError(dc.ColumnName))
                            End If
                        ' Attribute rows are labelled through their parent method. Rows.Find on
                        ' the Method table of the same DataSet needs that table to exist and to
                        ' have a primary key.
                        Case "SampleAttribute"

                            If IsDBNull(dr.Item("SampleAtt_Method_GUID")) Then
                                AllErrors.Add(dr.Item(table.PrimaryKey(0)).ToString & " " & dr.GetColumnError(dc.ColumnName))
                            Else
                                Dim methodrow As DataRow = table.DataSet.Tables("Method").Rows.Find(dr.Item("SampleAtt_Method_GUID"))
                                If Not methodrow Is Nothing AndAlso Not IsDBNull(methodrow.Item("Method_Name")) Then
                                    ' Fallback chain for the method label: its name, then its own
                                    ' GUID when the name is DBNull, then the raw foreign-key value
                                    ' when no Method row matches.
                                    AllErrors.Add("Method " & CStr(methodrow.Item("Method_Name")) & " ")
                                ElseIf Not methodrow Is Nothing Then
                                    AllErrors.Add("Method " & CType(methodrow.Item("Method_GUID"), System.Guid).ToString & " ")
                                Else
                                    AllErrors.Add("Method " & dr.Item("SampleAtt_Method_GUID").ToString & " ")
                                End If
                                If Not IsDBNull(dr.Item("SampleAtt_FieldName")) Then
                                    ' The entry just added is extended in place, so these appends
                                    ' must stay directly after the Add above. Example: "Method
                                    ' Weighing  - Attribute Mass - Required", where the double
                                    ' space comes from the pieces' own spaces.
                                    AllErrors(AllErrors.Count - 1) &= " - Attribute " & CStr(dr.Item("SampleAtt_FieldName")) & " - "
                                Else
                                    AllErrors(AllErrors.Count - 1) &= " - Attribute " & CType(dr.Item("SampleAtt_GUID"), System.Guid).ToString & " - "
                                End If
                                AllErrors(AllErrors.Count - 1) &= dr.GetColumnError(dc.ColumnName)
                            End If

                        ' Code rows walk two levels, from code to SampleAttribute to Method, and
                        ' reuse the method and attribute labels above plus a code label. If the
                        ' parent attribute row is missing or has no method GUID, the plain key
                        ' label is used instead.
                        Case "SampleAttributeCode"
                            If IsDBNull(dr.Item("SampleAttributeCode_SampleAttribute_GUID")) Then
                                AllErrors.Add(dr.Item(table.PrimaryKey(0)).ToString & " " & dr.GetColumnError(dc.ColumnName))
                            Else
                                Dim sampleattributerow As DataRow = table.DataSet.Tables("SampleAttribute").Rows.Find(dr.Item("SampleAttributeCode_SampleAttribute_GUID"))
                                If sampleattributerow Is Nothing OrElse IsDBNull(sampleattributerow.Item("SampleAtt_Method_GUID")) Then
                                    AllErrors.Add(dr.Item(table.PrimaryKey(0)).ToString & " " & dr.GetColumnError(dc.ColumnName))
                                Else
                                    Dim methodrow As DataRow = table.DataSet.Tables("Method").Rows.Find(sampleattributerow.Item("SampleAtt_Method_GUID"))
                                    If Not methodrow Is Nothing AndAlso Not IsDBNull(methodrow.Item("Method_Name")) Then
                                        AllErrors.Add("Method " & CStr(methodrow.Item("Method_Name")) & " ")
                                    ElseIf Not methodrow Is Nothing Then
                                        AllErrors.Add("Method " & CType(methodrow.Item("Method_GUID"), System.Guid).ToString & " ")
                                    Else
                                        AllErrors.Add("Method " & sampleattributerow.Item("SampleAtt_Method_GUID").ToString & " ")
                                    End If
                                    If Not IsDBNull(sampleattributerow.Item("SampleAtt_FieldName")) Then
                                        AllErrors(AllErrors.Count - 1) &= " - Attribute " & CStr(sampleattributerow.Item("SampleAtt_FieldName")) & " - "
                                    Else
                                        AllErrors(AllErrors.Count - 1) &= " - Attribute " & CType(sampleattributerow.Item("SampleAtt_GUID"), System.Guid).ToString & " - "
                                    End If
                                    ' The code label is the code text, or the code row's own GUID
                                    ' when the code is DBNull. The CType requires that column to
                                    ' hold a Guid.
                                    If IsDBNull(dr.Item("SampleAttributeCode_Code")) Then
                                        AllErrors(AllErrors.Count - 1) &= " Code " & CType(dr.Item("SampleAttributeCode_GUID"), System.Guid).ToString & " - "
                                    Else
                                        AllErrors(AllErrors.Count - 1) &= " Code " & CStr(dr.Item("SampleAttributeCode_Code")) & " - "
                                    End If
                                    AllErrors(AllErrors.Count - 1) &= dr.GetColumnError(dc.ColumnName)
                                End If
                            End If

                        ' Same pattern as SampleAttribute, using the MethodAttribute columns.
                        Case "MethodAttribute"
                            If IsDBNull(dr.Item("MethodAtt_Method_GUID")) Then
                                AllErrors.Add(dr.Item(table.PrimaryKey(0)).ToString & " " & dr.GetColumnError(dc.ColumnName))
                            Else
                                Dim methodrow As DataRow = table.DataSet.Tables("Method").Rows.Find(dr.Item("MethodAtt_Method_GUID"))
                                If Not methodrow Is Nothing AndAlso Not IsDBNull(methodrow.Item("Method_Name")) Then
                                    AllErrors.Add("Method " & CStr(methodrow.Item("Method_Name")) & " ")
                                ElseIf Not methodrow Is Nothing Then
                                    AllErrors.Add("Method " & CType(methodrow.Item("Method_GUID"), System.Guid).ToString & " ")
                                Else
                                    AllErrors.Add("Method " & dr.Item("MethodAtt_Method_GUID").ToString & " ")
                                End If
                                If Not IsDBNull(dr.Item("MethodAtt_FieldName")) Then
                                    AllErrors(AllErrors.Count - 1) &= " - Attribute " & CStr(dr.Item("MethodAtt_FieldName")) & " - "
                                Else
                                    AllErrors(AllErrors.Count - 1) &= " - Attribute " & CType(dr.Item("MethodAtt_GUID"), Guid).ToString & " - "
                                End If
                                AllErrors(AllErrors.Count - 1) &= dr.GetColumnError(dc.ColumnName)
                            End If
                        ' Same two-level walk as SampleAttributeCode, going through
                        ' MethodAttribute to Method.
                        Case "MethodAttributeCode"
                            If IsDBNull(dr.Item("MethodAttributeCode_MethodAttribute_GUID")) Then
                                AllErrors.Add(dr.Item(table.PrimaryKey(0)).ToString & " " & dr.GetColumnError(dc.ColumnName))
                            Else
                                Dim methodattributerow As DataRow = table.DataSet.Tables("MethodAttribute").Rows.Find(dr.Item("MethodAttributeCode_MethodAttribute_GUID"))
                                If methodattributerow Is Nothing OrElse IsDBNull(methodattributerow.Item("MethodAtt_Method_GUID")) Then
                                    AllErrors.Add(dr.Item(table.PrimaryKey(0)).ToString & " " & dr.GetColumnError(dc.ColumnName))
                                Else
                                    Dim methodrow As DataRow = table.DataSet.Tables("Method").Rows.Find(methodattributerow.Item("MethodAtt_Method_GUID"))
                                    If Not methodrow Is Nothing AndAlso Not IsDBNull(methodrow.Item("Method_Name")) Then
                                        AllErrors.Add("Method " & CStr(methodrow.Item("Method_Name")) & " ")
                                    ElseIf Not methodrow Is Nothing Then
                                        AllErrors.Add("Method " & CType(methodrow.Item("Method_GUID"), Guid).ToString & " ")
                                    Else
                                        AllErrors.Add("Method " & methodattributerow.Item("MethodAtt_Method_GUID").ToString & " ")
                                    End If
                                    If Not IsDBNull(methodattributerow.Item("MethodAtt_FieldName")) Then
                                        AllErrors(AllErrors.Count - 1) &= " - Attribute " & CStr(methodattributerow.Item("MethodAtt_FieldName")) & " - "
                                    Else
                                        AllErrors(AllErrors.Count - 1) &= " - Attribute " & CType(methodattributerow.Item("MethodAtt_GUID"), Guid).ToString & " - "
                                    End If
                                    If IsDBNull(dr.Item("MethodAttributeCode_Code")) Then
                                        AllErrors(AllErrors.Count - 1) &= " Code " & CType(dr.Item("MethodAttributeCode_GUID"), Guid).ToString & " - "
                                    Else
                                        AllErrors(AllErrors.Count - 1) &= " Code " & CStr(dr.Item("MethodAttributeCode_Code")) & " - "
                                    End If
                                    AllErrors(AllErrors.Count - 1) &= dr.GetColumnError(dc.ColumnName)
                                End If
                            End If

                        ' Any other table uses the first key value when a primary key exists, and
                        ' otherwise the bare column error.
                        Case Else
                            If table.PrimaryKey.Length > 0 Then
                                AllErrors.Add(dr.Item(table.PrimaryKey(0)).ToString & " " & dr.GetColumnError(dc.ColumnName))
                            Else
                                AllErrors.Add(dr.GetColumnError(dc.ColumnName))
                            End If

                    End Select

                Next

            Next
            Return AllErrors
        Catch ex As Exception
            ' A failure anywhere discards the partial list, and the function returns Nothing.
            LogExceptionInFunction(ex, False)
        Finally

        End Try

    End Function

    ''' <summary>
    ''' Collects GetDataTableErrors for each table in collection order and prefixes each message
    ''' with its table name, for example "Program has errors: Alpha Required". Tables without errors
    ''' contribute nothing. If a table's list comes back as Nothing, reading its Count throws, and
    ''' the whole result becomes Nothing after logging.
    ''' </summary>
    Public Function GetDataSetErrorList(ByVal DataSet As DataSet) As List(Of String)
        Try
            Dim AllDataSetErrors As New List(Of String)
            Dim Tables As IEnumerator = DataSet.Tables.GetEnumerator

            While Tables.MoveNext
                Dim table As DataTable = CType(Tables.Current, DataTable)
                Dim ErrorList As List(Of String) = GetDataTableErrors(table)
                Dim listCount As Integer = ErrorList.Count
                ' Rewrites the list in place from the last index down; the entries keep their
                ' order.
                Do While listCount > 0
                    listCount = listCount - 1

                    ErrorList(listCount) = table.TableName & " has errors: " & ErrorList(listCount)
                Loop
                AllDataSetErrors.AddRange(ErrorList)
            End While

            Return AllDataSetErrors
        Catch ex As Exception
            LogExceptionInFunction(ex, False)

        End Try

    End Function
    ''' <summary>
    ''' Maintains an order column for the rows of a DataTable that pass a RowFilter. Both methods
    ''' write zero-based positions into OrderColumn, and rows outside the filter are not touched.
    ''' </summary>
    Public Class OrderTable(Of itemtype As DataTable)
        Public Enum UpOrDown As Integer
            Up = 0
            Down = 1
        End Enum

        ''' <summary>
        ''' Ranks the filtered rows by SortByColumn and writes each row's zero-based rank into
        ''' OrderColumn. ArrayList.Sort needs the values to be mutually comparable. If it throws,
        ''' the exception is logged before any row has been changed.
        ''' </summary>
        Public Sub OrderBy(ByVal Table As DataTable, ByVal Filter As String, ByVal SortByColumn As String, ByVal OrderColumn As String)
            Try
                Dim columnData As New ArrayList
                ' With an empty sort string, the view lists rows without reordering them by any
                ' column.
                Dim tableView As New DataView(Table, Filter, "", DataViewRowState.CurrentRows)
                tableView.RowFilter = Filter

                For Each row As DataRowView In tableView
                    columnData.Add(row.Item(SortByColumn))
                Next

                columnData.Sort()

                For Each row As DataRowView In tableView
                    ' IndexOf returns the first matching slot, and that slot is then cleared to
                    ' Nothing, so equal values get successive ranks in view order. Example: B, A,
                    ' B sorts to A, B, B. The first B gets 1 and A gets 0; the second B no longer
                    ' matches slot 1, so it gets 2.
                    row.Item(OrderColumn) = columnData.IndexOf(row.Item(SortByColumn))
                    columnData.Item(columnData.IndexOf(row.Item(SortByColumn))) = Nothing
                Next
            Catch ex As Exception
                LogExceptionInFunction(ex, False)

            End Try

        End Sub

        ''' <summary>
        ''' Moves the row whose KeyColumn equals Key one place up or down among the filtered rows,
        ''' swapping its position with its neighbour's. It then renumbers every filtered row to
        ''' 0..n-1 in the new order. OrderColumn values must convert to Double.
        ''' </summary>
        Public Sub Move(ByVal Table As DataTable, ByVal Filter As String, ByVal Key As Guid, ByVal KeyColumn As String, ByVal OrderColumn As String, ByVal Direction As UpOrDown)
            Try
                Dim columnData As New List(Of Double)
                Dim tableView As New DataView(Table, Filter, "", DataViewRowState.CurrentRows)
                tableView.RowFilter = Filter

                ' Double.MinValue marks "not found". If no row matches Key, IndexOf below returns
                ' -1 and the method exits without writing, as long as no order value is itself
                ' Double.MinValue.
                Dim CurrentKeyColumn As Double = Double.MinValue
                Dim SwapKeyColumn As Double = Double.MinValue

                For Each row As DataRowView In tableView
                    columnData.Add(CDbl(row.Item(OrderColumn)))
                    ' Equals compares the boxed column value with the Guid, so only a column
                    ' holding Guid values can match.
                    If row.Item(KeyColumn).Equals(Key) Then CurrentKeyColumn = CDbl(row.Item(OrderColumn))
                Next

                ' Once sorted, the list gives each order value's rank, and the target's index here
                ' is its current position.
                columnData.Sort()

                ' And binds tighter than Or, so this reads as two direction-specific tests. Moving
                ' up exits when the row is first or absent, and moving down exits when it is last
                ' or absent. Nothing is written in those cases.
                If Direction = UpOrDown.Up And columnData.IndexOf(CurrentKeyColumn) <= 0 Or Direction = UpOrDown.Down And (columnData.IndexOf(CurrentKeyColumn) = columnData.Count - 1 Or columnData.IndexOf(CurrentKeyColumn) < 0) Then Exit Sub

                If Direction = UpOrDown.Up Then
                    SwapKeyColumn = columnData.Item(columnData.IndexOf(CurrentKeyColumn) - 1)
                    ' Reversing the two-element range swaps the target with the value just before
                    ' it. Example: orders 10, 20, 30 with 30 moving up give [10, 30, 20].
                    columnData.Reverse(columnData.IndexOf(CurrentKeyColumn) - 1, 2)
                ElseIf Direction = UpOrDown.Down Then
                    SwapKeyColumn = columnData.Item(columnData.IndexOf(CurrentKeyColumn) + 1)
                    ' Moving down reverses the target with the value just after it.
                    columnData.Reverse(columnData.IndexOf(CurrentKeyColumn), 2)
                End If

                ' Each row gets the index of its old value in the swapped list. Continuing the
                ' example, 10 becomes 0, 20 becomes 2 and 30 becomes 1, so gaps between the old
                ' values close as well.
                For Each row As DataRowView In tableView
                    Dim position As Double = CDbl(row.Item(OrderColumn))
                    If CDbl(row.Item(OrderColumn)) = CurrentKeyColumn Then
                        row.Item(OrderColumn) = columnData.IndexOf(CurrentKeyColumn)
                    ElseIf CDbl(row.Item(OrderColumn)) = SwapKeyColumn Then
                        row.Item(OrderColumn) = columnData.IndexOf(SwapKeyColumn)
                    Else
                        row.Item(OrderColumn) = columnData.IndexOf(CDbl(row.Item(OrderColumn)))
                    End If
                    ' The used slot is overwritten with Double.MinValue, so a later row holding
                    ' the same old value finds the next matching slot instead of the same index.
                    columnData.Item(columnData.IndexOf(position)) = Double.MinValue
                Next
            Catch ex As Exception
                LogExceptionInFunction(ex, False)
            End Try

        End Sub

    End Class
End Module
