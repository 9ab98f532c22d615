Imports PELTALIN.DataAccessModule.PELTALINDataAccess
Imports PELTALIN.ErrorModule
Imports PELTALIN.Utilities.GenericParsing

Namespace Utils
    ''' <summary>
    ''' IMPORT CSV / EXPORT CSV of the data-entry controls: writes the method attribute rows of a
    ''' method's table adapter to a CSV file (a header of the attribute field names, in the method's
    ''' attribute order, then one line a row) and reads such a file back as new rows.
    ''' </summary>
    Public Module CsvImportExport

        ''' <summary>
        ''' With no path the user picks the file. Several methods can share one file: Append adds
        ''' this method's section after the others, and TitleRows lines (the method name, then blank
        ''' lines) come before its header.
        ''' </summary>
        Public Sub ExportCsv(ByVal RegistrationUnitGuid As Guid, ByVal MethodGuid As Guid, ByVal DataInstance As IDataInstance, _
                             ByVal TableAdapter As DataTableTableAdapter, ByVal UserAccessLevel As PELTALIN.Utilities.UserAccessLevel, _
                             Optional ByVal Path As String = Nothing, Optional ByVal MethodName As String = Nothing, _
                             Optional ByVal Append As Boolean = False, Optional ByVal TitleRows As Integer = 0)
            Try
                Dim table As DataTable = TableAdapter.MethodAttributeDataTable
                Dim fieldNames As List(Of String) = GetFieldNames(MethodGuid, DataInstance, table)

                If String.IsNullOrEmpty(Path) Then
                    Using dialog As New SaveFileDialog
                        dialog.Filter = "CSV File(*.csv)|*.csv|All Files(*.*)|*.*"
                        dialog.DefaultExt = ".csv"
                        dialog.AddExtension = True
                        If dialog.ShowDialog <> DialogResult.OK Then Exit Sub
                        Path = dialog.FileName
                    End Using
                End If

                Dim csv As New ExportUtilities
                Dim view As New DataView(table, "", If(table.Columns.Contains("Index"), "Index ASC", ""), DataViewRowState.CurrentRows)
                Using writer As New IO.StreamWriter(Path, Append)
                    For i As Integer = 1 To TitleRows
                        writer.WriteLine(If(i = 1, csv.ValueToCsv(MethodName), ""))
                    Next
                    writer.WriteLine(String.Join(",", fieldNames.Select(Function(name) csv.ValueToCsv(name)).ToArray))
                    For Each rowView As DataRowView In view
                        writer.WriteLine(String.Join(",", fieldNames.Select(Function(name) csv.ValueToCsv(rowView.Row(name))).ToArray))
                    Next
                End Using
            Catch ex As Exception
                ExceptionHandling.LogExceptionInFunction(ex, False)
            End Try
        End Sub

        ''' <summary>
        ''' Adds one method attribute row for each data line of the file; the rows are saved with the
        ''' control's next save. SkipTop and SkipBottom lines of the file are left out (another
        ''' method's section of a shared file). Returns False when the user cancels, or when a header
        ''' or value does not fit the method, in which case no row is added.
        ''' </summary>
        Public Function ImportCsv(ByVal MethodGuid As Guid, ByVal DataInstance As IDataInstance, ByVal TableAdapter As DataTableTableAdapter, _
                                  Optional ByVal Path As String = Nothing, Optional ByVal SkipTop As Integer = 0, _
                                  Optional ByVal SkipBottom As Integer = 0) As Boolean
            Try
                Dim table As DataTable = TableAdapter.MethodAttributeDataTable
                Dim fieldNames As List(Of String) = GetFieldNames(MethodGuid, DataInstance, table)

                If String.IsNullOrEmpty(Path) Then
                    Using dialog As New OpenFileDialog
                        dialog.Filter = "CSV File(*.csv)|*.csv|All Files(*.*)|*.*"
                        If dialog.ShowDialog <> DialogResult.OK Then Return False
                        Path = dialog.FileName
                    End Using
                End If

                Dim lines As String() = IO.File.ReadAllLines(Path)
                Dim section As String() = lines.Skip(SkipTop).Take(Math.Max(0, lines.Length - SkipTop - SkipBottom)).ToArray
                Dim records As New List(Of Object())
                Dim columns As New List(Of DataColumn)

                Using parser As New FileIO.TextFieldParser(New IO.StringReader(String.Join(Environment.NewLine, section)))
                    parser.TextFieldType = FileIO.FieldType.Delimited
                    parser.SetDelimiters(",")
                    parser.HasFieldsEnclosedInQuotes = True
                    parser.TrimWhiteSpace = False
                    If parser.EndOfData Then Return ShowImportError(Path, "The file holds no header line.")
                    For Each header As String In parser.ReadFields
                        Dim name As String = fieldNames.FirstOrDefault(Function(f) String.Equals(f, header.Trim, StringComparison.OrdinalIgnoreCase))
                        If name Is Nothing Then Return ShowImportError(Path, "'" & header & "' is not an attribute of this method.")
                        columns.Add(table.Columns(name))
                    Next
                    While Not parser.EndOfData
                        Dim lineNumber As Long = parser.LineNumber + SkipTop
                        Dim fields As String() = parser.ReadFields
                        If fields.All(Function(f) f.Trim.Length = 0) Then Continue While
                        Dim values(columns.Count - 1) As Object
                        For i As Integer = 0 To columns.Count - 1
                            Dim text As String = If(i < fields.Length, fields(i).Trim, "")
                            Try
                                values(i) = ParseValue(text, columns(i).DataType)
                            Catch ex As Exception
                                Return ShowImportError(Path, "Line " & lineNumber & ": '" & text & "' is not a valid " & columns(i).ColumnName & ".")
                            End Try
                        Next
                        records.Add(values)
                    End While
                End Using

                ' Rows are added only after every line was read, so a bad file adds nothing.
                For Each values As Object() In records
                    Dim row As DataRow = table.NewRow
                    For i As Integer = 0 To columns.Count - 1
                        row(columns(i)) = values(i)
                    Next
                    table.Rows.Add(row)
                Next
                Return True
            Catch ex As Exception
                ExceptionHandling.LogExceptionInFunction(ex, False)
                Return False
            End Try
        End Function

        ''' <summary>
        ''' The field names of the method's attributes, in attribute order, that the table holds.
        ''' </summary>
        Private Function GetFieldNames(ByVal MethodGuid As Guid, ByVal DataInstance As IDataInstance, ByVal table As DataTable) As List(Of String)
            Return (From r As DataRow In DataInstance.ProtocolDataInstance.DataSet.MethodAttribute.Rows _
                    Where r.RowState <> DataRowState.Deleted AndAlso MethodGuid.Equals(r("MethodAtt_Method_GUID")) _
                    Order By If(IsDBNull(r("MethodAtt_Order")), Integer.MaxValue, CInt(r("MethodAtt_Order"))) _
                    Select CStr(r("MethodAtt_FieldName"))).Where(Function(name) table.Columns.Contains(name)).ToList
        End Function

        Private Function ParseValue(ByVal text As String, ByVal type As Type) As Object
            If text.Length = 0 Then Return DBNull.Value
            If type Is GetType(Guid) Then Return New Guid(text)
            If type Is GetType(Boolean) Then Return CBool(text)
            If type Is GetType(Date) Then Return CDate(text)
            Return Convert.ChangeType(text, type)
        End Function

        Private Function ShowImportError(ByVal Path As String, ByVal message As String) As Boolean
            MessageBox.Show(message & Environment.NewLine & "Nothing was imported.", "Import " & IO.Path.GetFileName(Path), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return False
        End Function

    End Module
End Namespace
