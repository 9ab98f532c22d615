Imports PELTALIN.DataAccessModule.PELTALINDataAccess
Imports PELTALIN.DataAccessModule.ProtocolManagerDataAccess

Partial Public Class ImportData

    ''' <summary>
    ''' The tables of the import that hold the project's own records, parents before children.
    ''' </summary>
    Private Shared ReadOnly ImportedTables() As String = {"RegistrationUnit", "AuxSpecies", "LocalSpecies", "SpeciesPickList", "MM_LocalSpecies_SpeciesPickList", _
        "ProjectUnit", "MetaData", "CandidatePlot", "MacroPlot", "MM_ProjectUnit_MacroPlot", "MonitoringStatus", "SampleEvent", _
        "MM_MonitoringStatus_SampleEvent", "MM_SampleEvent_Protocol", "DataGridViewSettings", "Settings"}

    ''' <summary>
    ''' Writes the prepared import into the database of the data instance: its records (rows whose
    ''' key the database holds are updated, the others added; the settings only with
    ''' importSettings) are saved with UpdateDatabase, then each method's sample and attribute data
    ''' of each sample event is written through the method's DataTableTableAdapter. Events to
    ''' replace were deleted before, so their data comes back as new rows. Throws if a save fails.
    ''' </summary>
    Private Sub UpdatePELTALINDatabase(ByVal dsImport As PELTALINExportImport, ByVal dataInstance As IDataInstance, _
                                       ByVal appendOriginalGuidList As List(Of Guid), ByVal replaceOriginalGuidList As List(Of Guid), _
                                       ByVal appendMacroPlotGuidList As List(Of Guid), ByVal replaceMacroPlotGuidList As List(Of Guid), _
                                       ByVal importSettings As Boolean, ByVal auditingEnabled As Boolean)
        ' One timestamp is taken before any save and passed to every UpdateDatabase and
        ' updateDataTables call, so all records and method data written by one import carry the
        ' same audit date.
        Dim auditDate As Date = Date.Now
        ' Because ImportedTables lists parents before children, each parent row enters the data
        ' set before the rows that refer to it.
        For Each tableName As String In ImportedTables
            If tableName = "Settings" AndAlso Not importSettings Then Continue For
            ' A table missing from either the import or the data instance is passed over without
            ' an error.
            If dsImport.Tables.Contains(tableName) AndAlso dataInstance.DataSet.Tables.Contains(tableName) Then
                CopyRows(dsImport.Tables(tableName), dataInstance.DataSet.Tables(tableName))
            End If
        Next
        ' The save runs only when copying changed something, so an import that repeats stored
        ' records writes nothing here.
        If dataInstance.DataSet.HasChanges AndAlso Not dataInstance.UpdateDatabase(True, auditingEnabled, auditDate) Then
            Throw New Exception("The imported records could not be saved.")
        End If

        ' Method data: the sample rows of each method and sample event.
        Dim sampleRowIds As New Dictionary(Of String, List(Of Integer))
        ' This first pass groups the imported sample rows by method and sample event. The key is
        ' the method GUID of the value's attribute and the event GUID joined by "|", and each
        ' sample row ID is kept once, however many values that row has.
        For Each sampleData As DataRow In dsImport.SampleData.Rows
            If sampleData.RowState = DataRowState.Deleted Then Continue For
            ' A value whose attribute is not in the import is left out of the grouping.
            Dim sampleAttribute As DataRow = FindByID(dsImport.SampleAttribute, "SampleAtt_ID", sampleData("SampleData_SampleAtt_ID"))
            If sampleAttribute Is Nothing Then Continue For
            Dim key As String = sampleAttribute("SampleAtt_Method_GUID").ToString & "|" & sampleData("SampleData_SampleEvent_GUID").ToString
            If Not sampleRowIds.ContainsKey(key) Then sampleRowIds.Add(key, New List(Of Integer))
            If Not sampleRowIds(key).Contains(CInt(sampleData("SampleData_SampleRow_ID"))) Then sampleRowIds(key).Add(CInt(sampleData("SampleData_SampleRow_ID")))
        Next

        ' This second pass makes one adapter for each method and sample event pair, so each pair
        ' is saved by its own updateDataTables call.
        For Each entry As KeyValuePair(Of String, List(Of Integer)) In sampleRowIds
            ' Splitting at "|" gives the method GUID at index 0 and the event GUID at index 1.
            Dim guids() As String = entry.Key.Split("|"c)
            Dim methodRow As PMDataSet.MethodRow = dataInstance.ProtocolDataInstance.DataSet.Method.FindByMethod_GUID(New Guid(guids(0)))
            Dim sampleEventRow As PELTALINDataSet.SampleEventRow = dataInstance.DataSet.SampleEvent.FindBySampleEvent_GUID(New Guid(guids(1)))
            ' A pair is skipped when its method is not in the protocol data or its event is not in
            ' the data set.
            If methodRow Is Nothing OrElse sampleEventRow Is Nothing Then Continue For

            Dim adapter As DataTableTableAdapter = dataInstance.DataTableFactory.GetDataTableTableAdapter(dataInstance.ProtocolDataInstance, methodRow, sampleEventRow, dataInstance, True)
            For Each sampleRowId As Integer In entry.Value
                Dim sampleRow As DataRow = FindByID(dsImport.SampleRow, "SampleRow_ID", sampleRowId)
                If sampleRow Is Nothing Then Continue For
                ' The sample row is matched by its DataRow GUID. An existing row takes the new
                ' values; otherwise a new, still detached row gets that GUID as its key.
                Dim row As DataRow = FindOrNewRow(adapter.SampleAttributeDataTable, sampleRow("SampleRow_DataRow_GUID"))
                row("SampleData_SampleEvent_GUID") = sampleEventRow.SampleEvent_GUID
                If row.Table.Columns.Contains("SampleData_Original_GUID") Then row("SampleData_Original_GUID") = sampleRow("SampleRow_Original_GUID")
                ' Each imported value of this sample row goes to the column named by its
                ' attribute's field name, converted by the attribute's data type.
                For Each sampleData As DataRow In dsImport.SampleData.Select("SampleData_SampleRow_ID = " & sampleRowId)
                    Dim sampleAttribute As DataRow = FindByID(dsImport.SampleAttribute, "SampleAtt_ID", sampleData("SampleData_SampleAtt_ID"))
                    SetValue(row, sampleAttribute("SampleAtt_FieldName").ToString, CType(sampleAttribute("SampleAtt_DataType_GUID"), Guid), sampleData("SampleData_Value"))
                Next
                ' A new row is added only after all its values are set; a found row is already in
                ' the table.
                If row.RowState = DataRowState.Detached Then row.Table.Rows.Add(row)

                ' Sorting by AttributeData_DataRow_ID keeps the values of one attribute row
                ' together. The first value adds the new row below, and later values find that row
                ' by its GUID and fill further columns.
                For Each attributeData As DataRow In dsImport.AttributeData.Select("AttributeData_SampleRow_ID = " & sampleRowId, "AttributeData_DataRow_ID")
                    Dim attributeRow As DataRow = FindByID(dsImport.AttributeRow, "AttributeRow_ID", attributeData("AttributeData_DataRow_ID"))
                    Dim methodAttribute As DataRow = FindByID(dsImport.MethodAttribute, "MethodAtt_ID", attributeData("AttributeData_MethodAtt_ID"))
                    If attributeRow Is Nothing OrElse methodAttribute Is Nothing Then Continue For
                    Dim dataRow As DataRow = FindOrNewRow(adapter.MethodAttributeDataTable, attributeRow("AttributeRow_DataRow_GUID"))
                    ' The attribute row is tied to its sample row through the key and foreign-key
                    ' column names the data instance gives.
                    dataRow(dataInstance.AttributeSampleForeignKeyName) = row(dataInstance.SampleDataPrimaryKeyName)
                    If dataRow.Table.Columns.Contains("AttributeData_Original_GUID") Then dataRow("AttributeData_Original_GUID") = attributeRow("AttributeRow_Original_GUID")
                    SetValue(dataRow, methodAttribute("MethodAtt_FieldName").ToString, CType(methodAttribute("MethodAtt_DataType_GUID"), Guid), attributeData("AttributeData_Value"))
                    If dataRow.RowState = DataRowState.Detached Then dataRow.Table.Rows.Add(dataRow)
                Next
            Next
            ' Any failure throws at once, so later pairs are left unwritten, while pairs and
            ' records saved before are not undone here.
            If Not adapter.updateDataTables(True, auditingEnabled, auditDate) Then
                Throw New Exception("The imported data of method " & methodRow.Method_Name & " could not be saved.")
            End If
        Next
    End Sub

    ''' <summary>
    ''' Copies each row of the import table into the table of the same name: a row whose key the
    ''' table holds gets the imported values, any other row is added. Only columns both have.
    ''' </summary>
    Private Shared Sub CopyRows(ByVal source As DataTable, ByVal target As DataTable)
        For Each sourceRow As DataRow In source.Rows
            If sourceRow.RowState = DataRowState.Deleted Then Continue For
            Dim targetRow As DataRow = Nothing
            ' Without a primary key no row can be matched, so every imported row is added as new.
            If target.PrimaryKey.Length > 0 Then
                Dim keys(target.PrimaryKey.Length - 1) As Object
                For i As Integer = 0 To keys.Length - 1
                    ' Key values are read from the source by the target's key column names, so the
                    ' source must have those columns.
                    keys(i) = sourceRow(target.PrimaryKey(i).ColumnName)
                Next
                targetRow = target.Rows.Find(keys)
            End If
            Dim isNew As Boolean = targetRow Is Nothing
            If isNew Then targetRow = target.NewRow()
            For Each column As DataColumn In source.Columns
                If target.Columns.Contains(column.ColumnName) AndAlso Not target.Columns(column.ColumnName).ReadOnly Then
                    ' An existing row is written only where a value differs, so a row that matches
                    ' the import keeps its unchanged state.
                    If isNew OrElse Not Object.Equals(targetRow(column.ColumnName), sourceRow(column)) Then targetRow(column.ColumnName) = sourceRow(column)
                End If
            Next
            ' The new row is added only once all its columns are filled.
            If isNew Then target.Rows.Add(targetRow)
        Next
    End Sub

    Private Shared Function FindByID(ByVal table As DataTable, ByVal columnName As String, ByVal id As Object) As DataRow
        ' The ID is converted to Integer and built into a filter, for example "SampleAtt_ID = 7".
        ' The first match is returned, or Nothing if there is none.
        Dim rows() As DataRow = table.Select(columnName & " = " & CInt(id))
        If rows.Length = 0 Then Return Nothing
        Return rows(0)
    End Function

    ''' <summary>
    ''' The row of the method table whose GUID key is the given one, or a new (not yet added) row
    ''' with that key.
    ''' </summary>
    Private Shared Function FindOrNewRow(ByVal table As DataTable, ByVal key As Object) As DataRow
        ' Only the first primary key column is used.
        Dim keyColumn As DataColumn = table.PrimaryKey(0)
        ' With a key that is not a Guid there is no lookup, so a new row is always returned and
        ' its key is not set here.
        If keyColumn.DataType Is GetType(Guid) Then
            Dim found As DataRow = table.Rows.Find(key)
            If found IsNot Nothing Then Return found
        End If
        Dim row As DataRow = table.NewRow()
        If keyColumn.DataType Is GetType(Guid) Then row(keyColumn) = key
        Return row
    End Function

    Private Sub SetValue(ByVal row As DataRow, ByVal fieldName As String, ByVal dataTypeGuid As Guid, ByVal value As Object)
        ' A field the target table lacks is skipped without an error.
        If Not row.Table.Columns.Contains(fieldName) Then Return
        ' DBNull becomes Nothing before conversion, and "Table.Field" is passed along with the
        ' value to GetTypedValue.
        row(fieldName) = GetTypedValue(dataTypeGuid, If(IsDBNull(value), Nothing, CStr(value)), row.Table.TableName & "." & fieldName)
    End Sub

End Class
