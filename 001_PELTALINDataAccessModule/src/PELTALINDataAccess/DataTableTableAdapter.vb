Imports PELTALIN.DataAccessModule.ProtocolManagerDataAccess
Imports PELTALIN.ErrorModule
Imports PELTALIN.Utilities.DataViewTools
Imports PELTALIN.DataAccessModule.ValidationClasses

Namespace PELTALINDataAccess

''' <summary>
''' This is the base for one method's adapter. It holds a sample table and an attribute table joined
''' by the "Join" relation, keeps calculated fields current through RowChanged handlers, numbers new
''' attribute rows and validates values. Subclasses create, fill and save the tables.
''' </summary>
Public MustInherit Class DataTableTableAdapter

    ''' <summary>
    ''' Fired when filling a datatable is finished.
    ''' </summary>
    ''' <param name="sender">Object that fired the event</param>
    ''' <param name="Table">The datatable</param>
    ''' <remarks></remarks>
    Public Event BeginCollection(ByVal sender As Object, ByVal Table As DataTable)

    ''' <summary>
    ''' The collection of datatables and relations for a single method.
    ''' </summary>
    ''' <remarks></remarks>
    Private _DataSet As DataSet

    ''' <summary>
    ''' The samples in this method
    ''' </summary>
    ''' <remarks></remarks>
    Protected _SampleAttributeDataTable As DataTable

    ''' <summary>
    ''' Attributes that are associated with the method.
    ''' </summary>
    ''' <remarks></remarks>
    Protected _MethodAttributeDataTable As DataTable

    ''' <summary>
    ''' Method attributes can never be added multiple times within a sample...
    ''' </summary>
    ''' <remarks></remarks>
    Private _MethodAttributeDataView As DataView

    ''' <summary>
    ''' Supplies the key column names used for the "Join" relation and for linking new attribute
    ''' rows.
    ''' </summary>
    Protected _DataInstance As IDataInstance

    ''' <summary>
    ''' The UCP Method that the attribute datatables are associated with.
    ''' </summary>
    ''' <remarks></remarks>
    Private _MethodRow As PMDataSet.MethodRow

    ''' <summary>
    ''' The sampleEvent associated with the attribute sample data tables...should never change!
    ''' </summary>
    ''' <remarks></remarks>
    Private _SampleEventRow As PELTALINDataSet.SampleEventRow


    ''' <summary>
    ''' The sampleEvent associated with the attribute sample data tables...should never change!
    ''' </summary>
    ''' <remarks></remarks>
    Protected _SampleEventRows As List(Of PELTALINDataSet.SampleEventRow)

    ''' <summary>
    ''' The ProtocolManagerDataInstance
    ''' </summary>
    ''' <remarks></remarks>
    Protected _PMDataInstance As IPMDataInstance

    ''' <summary>
    ''' Holds DataTableAdapters related to a sampleAttributeDataTable
    ''' </summary>
    ''' <remarks></remarks>
    Private _RelatedTableAdapters As Dictionary(Of Guid, PELTALINDataAccess.DataTableTableAdapter)

    ''' <summary>
    ''' While True, the sample RowChanged handler returns at once. The handler also sets it to guard
    ''' against its own writes.
    ''' </summary>
    Protected _samplerowchangedDISABLE As Boolean = False

    ''' <summary>
    ''' While True, the attribute RowChanged handler returns at once. The handler also sets it to
    ''' guard against its own writes.
    ''' </summary>
    Protected _attributerowchangedDISABLE As Boolean = False

    ''' <summary>
    ''' Initializes a new datatable with given methodrow and sampleEventRow.
    ''' </summary>
    ''' <param name="PMDataInstance">The ProtocolManagerDataInstance</param>
    ''' <param name="MethodRow">The methodrow to fill data for</param>
    ''' <param name="dataInstance">The dataInstance to fill data for</param>
    ''' <remarks>Initailizes data for all samples in the sampleEventRow.</remarks>
    Public Sub New(ByVal PMDataInstance As IPMDataInstance, ByVal MethodRow As PMDataSet.MethodRow, ByRef dataInstance As IDataInstance)

        ' A failure is logged and not rethrown, so a caller can receive an instance whose tables
        ' are Nothing.
        Try


            ' With no sample events, the filter list is empty. _SampleEventRow stays Nothing, so
            ' sample rows added later get Guid.Empty as their event.
            Me._SampleEventRows = New List(Of PELTALINDataSet.SampleEventRow)
            Me._SampleEventRow = Nothing

            DoNew(PMDataInstance, MethodRow, dataInstance)


        Catch ex As Exception
            LogExceptionInFunction(ex, False)
        End Try
    End Sub


    ''' <summary>
    ''' Initializes a new datatable with given methodrow and sampleEventRow.
    ''' </summary>
    ''' <param name="PMDataInstance">The ProtocolManagerDataInstance</param>
    ''' <param name="MethodRow">The methodrow to fill data for</param>
    ''' <param name="SampleEventRow">The sampleEvent to fill data for </param>
    ''' <param name="dataInstance">The dataInstance to fill data for</param>
    ''' <remarks>Only initailizes data for the sample in the sampleEventRow.</remarks>
    Public Sub New(ByVal PMDataInstance As IPMDataInstance, ByVal MethodRow As PMDataSet.MethodRow, _
    ByVal SampleEventRow As PELTALINDataSet.SampleEventRow, ByRef dataInstance As IDataInstance)

        Try
            Me._SampleEventRows = New List(Of PELTALINDataSet.SampleEventRow)
            Me._SampleEventRows.Add(SampleEventRow)
            Me._SampleEventRow = SampleEventRow
            DoNew(PMDataInstance, MethodRow, dataInstance)

        Catch ex As Exception
            LogExceptionInFunction(ex, False)
        End Try
    End Sub


    ''' <summary>
    ''' Initializes a new datatable with given methodrow and sampleEventRow.
    ''' </summary>
    ''' <param name="PMDataInstance">The ProtocolManagerDataInstance</param>
    ''' <param name="MethodRow">The methodrow to fill data for</param>
    ''' <param name="SampleEventRow">The sampleEvent to fill data for </param>
    ''' <param name="dataInstance">The dataInstance to fill data for</param>
    ''' <remarks>Only initailizes data for the sample in the sampleEventRow.</remarks>
    Public Sub New(ByVal PMDataInstance As IPMDataInstance, ByVal MethodRow As PMDataSet.MethodRow, _
    ByVal SampleEventRow As PELTALINDataSet.SampleEventRow, ByRef dataInstance As IDataInstance, ByVal fromImport As Boolean)

        Try
            Me._SampleEventRows = New List(Of PELTALINDataSet.SampleEventRow)
            Me._SampleEventRows.Add(SampleEventRow)
            Me._SampleEventRow = SampleEventRow
            DoNew(PMDataInstance, MethodRow, dataInstance, fromImport)

        Catch ex As Exception
            LogExceptionInFunction(ex, False)
        End Try

    End Sub

    Public Sub New(ByVal PMDataInstance As IPMDataInstance, ByVal MethodRow As PMDataSet.MethodRow, _
    ByVal SampleEventRows As List(Of PELTALINDataSet.SampleEventRow), ByRef dataInstance As IDataInstance)

        Try
            ' The caller's list is kept, not copied, so later changes to it change what
            ' GetSampleEventGUIDS returns. _SampleEventRow stays Nothing here as well.
            Me._SampleEventRows = SampleEventRows
            DoNew(PMDataInstance, MethodRow, dataInstance)
        Catch ex As Exception
            LogExceptionInFunction(ex, False)
        End Try
    End Sub

    ''' <summary>
    ''' Order matters here. The tables are created and the sample table filled before they join the
    ''' DataSet and relation. Registration comes last because it attaches handlers to those tables.
    ''' </summary>
    Private Sub DoNew(ByVal PMDataInstance As IPMDataInstance, ByVal MethodRow As PMDataSet.MethodRow, ByRef dataInstance As IDataInstance)
        Try

            Me._MethodRow = MethodRow
            Me._DataInstance = dataInstance
            Me._PMDataInstance = PMDataInstance

            Me._RelatedTableAdapters = New Dictionary(Of Guid, PELTALINDataAccess.DataTableTableAdapter)

            Me._MethodAttributeDataTable = Me.CreateMethodAttributeDataTable(PMDataInstance.DataSet, Me._MethodRow.Method_GUID, Me._PMDataInstance.GetDataBaseAttributeTableName(Me._MethodRow))
            Me._SampleAttributeDataTable = Me.CreateSampleAttributeDataTable(PMDataInstance.DataSet, Me._MethodRow.Method_GUID, Me._PMDataInstance.GetDataBaseSampleTableName(Me._MethodRow))

            ' Only the sample table is filled here, filtered by the live sample event GUIDs.
            Me.FillSampleTable(Me._SampleAttributeDataTable, Me.GetSampleEventGUIDS)

            Me._DataSet = New DataSet
            Me._DataSet.Tables.Add(Me._SampleAttributeDataTable)
            Me._DataSet.Tables.Add(Me._MethodAttributeDataTable)
            ' The relation creates a unique constraint on the sample key and a foreign key on the
            ' attribute table. While the DataSet still enforces constraints, duplicate keys
            ' already filled into the sample table make this call throw.
            Me._DataSet.Relations.Add("Join", Me._SampleAttributeDataTable.Columns(Me._DataInstance.SampleDataPrimaryKeyName), Me._MethodAttributeDataTable.Columns(Me._DataInstance.AttributeSampleForeignKeyName), True)
            Me._DataSet.EnforceConstraints = False
            'if refering to the maintable, add the table to the list of relatebles
            'please not that additional tableAdapters referring to the main datatable
            'MUST be added AFTER the Main table with this code!
            Me.AddRelatedDataTableTableAdapter(Me._MethodRow.Method_GUID, Me)

            ' Only multi-record methods get the Index view. For single-record methods it stays
            ' Nothing, and new attribute rows get no Index.
            If Me._MethodRow.IsMethod_SingleRecordNull OrElse Me._MethodRow.Method_SingleRecord = False Then
                Dim indexfilter As String = ""
                Me._MethodAttributeDataView = New DataView(Me._MethodAttributeDataTable, indexfilter, "Index ASC", DataViewRowState.CurrentRows)


            End If

        Catch ex As Exception
            LogExceptionInFunction(ex, False)
        End Try

    End Sub

    ''' <summary>
    ''' This matches the other DoNew, except that fromImport True skips self-registration.
    ''' </summary>
    Private Sub DoNew(ByVal PMDataInstance As IPMDataInstance, ByVal MethodRow As PMDataSet.MethodRow, ByRef dataInstance As IDataInstance, ByVal fromImport As Boolean)
        Try

            Me._MethodRow = MethodRow
            Me._DataInstance = dataInstance
            Me._PMDataInstance = PMDataInstance


            Me._RelatedTableAdapters = New Dictionary(Of Guid, PELTALINDataAccess.DataTableTableAdapter)

            Me._MethodAttributeDataTable = Me.CreateMethodAttributeDataTable(PMDataInstance.DataSet, Me._MethodRow.Method_GUID, Me._PMDataInstance.GetDataBaseAttributeTableName(Me._MethodRow))
            Me._SampleAttributeDataTable = Me.CreateSampleAttributeDataTable(PMDataInstance.DataSet, Me._MethodRow.Method_GUID, Me._PMDataInstance.GetDataBaseSampleTableName(Me._MethodRow))

            Me.FillSampleTable(Me._SampleAttributeDataTable, Me.GetSampleEventGUIDS)

            Me._DataSet = New DataSet
            Me._DataSet.Tables.Add(Me._SampleAttributeDataTable)
            Me._DataSet.Tables.Add(Me._MethodAttributeDataTable)
            Me._DataSet.Relations.Add("Join", Me._SampleAttributeDataTable.Columns(Me._DataInstance.SampleDataPrimaryKeyName), Me._MethodAttributeDataTable.Columns(Me._DataInstance.AttributeSampleForeignKeyName), True)
            Me._DataSet.EnforceConstraints = False
            'if refering to the maintable, add the table to the list of relatebles
            'please not that additional tableAdapters referring to the main datatable
            'MUST be added AFTER the Main table with this code!
            If fromImport = False Then
                ' In import mode this adapter does not register itself, so its own tables get no
                ' recalculation handlers here.
                Me.AddRelatedDataTableTableAdapter(Me._MethodRow.Method_GUID, Me)
            End If

            If Me._MethodRow.IsMethod_SingleRecordNull OrElse Me._MethodRow.Method_SingleRecord = False Then
                Dim indexfilter As String = ""

                Me._MethodAttributeDataView = New DataView(Me._MethodAttributeDataTable, indexfilter, "Index ASC", DataViewRowState.CurrentRows)


            End If

        Catch ex As Exception
            LogExceptionInFunction(ex, False)
        End Try
    End Sub


    Protected MustOverride Function CreateMethodAttributeDataTable(ByVal myDataSet As PMDataSet, ByVal myMethod_Guid As Guid, ByVal MyTableName As String) As AttributeDataTable

    Protected MustOverride Function CreateSampleAttributeDataTable(ByVal myDataSet As PMDataSet, ByVal myMethod_Guid As Guid, ByVal MyTableName As String) As AttributeDataTable

    Protected MustOverride Sub FillAttributeTable(Of T)(ByVal myDataTable As DataTable, ByVal FilterGUIDS As List(Of T))

    Protected MustOverride Sub FillSampleTable(ByVal myDataTable As DataTable, ByVal FilterGUIDS As List(Of Guid))

    Public MustOverride Function updateDataTables(Optional ByVal import As Boolean = False, Optional ByVal auditingEnabled As Boolean = False, Optional ByVal auditDate As Nullable(Of DateTime) = Nothing) As Boolean

    Public MustOverride ReadOnly Property SampleAttributeDataAdapter As IDataAdapter

    Public MustOverride ReadOnly Property MethodAttributeDataAdapter As IDataAdapter
    ''' <summary>
    ''' Gets a list of Guids for sample filtering
    ''' </summary>
    ''' <returns>The list of sampleEventGuid given a specific _SampleEventRow.</returns>
    ''' <remarks></remarks>
    Protected Function GetSampleEventGUIDS() As List(Of Guid)
        Try

            ' Deleted event rows are skipped, since reading a field of a deleted row throws.
            Return (From s In Me._SampleEventRows Where s.RowState <> DataRowState.Deleted Select s.SampleEvent_GUID).ToList

        Catch ex As Exception
            LogExceptionInFunction(ex, False)

        End Try
    End Function

    Protected Function GetSampleDataGUIDS(Of T)() As List(Of T)


        Try
            Dim results As New List(Of T)
            For Each r As DataRow In Me._SampleAttributeDataTable.Rows
                ' Rows that are deleted or have a null key are skipped. A key that cannot convert
                ' to T throws, which is logged and makes the function return Nothing.
                If r.RowState <> DataRowState.Deleted AndAlso IsDBNull(r(Me._DataInstance.SampleDataPrimaryKeyName)) = False Then
                    results.Add(CType(r(Me._DataInstance.SampleDataPrimaryKeyName), T))
                End If
            Next
            Return results
        Catch ex As Exception
            LogExceptionInFunction(ex, False)
        End Try
    End Function

    ''' <summary>
    ''' Sets the sampleEvent guid for adding sample rows.
    ''' </summary>
    ''' <param name="sender">Object that generated the event.</param>
    ''' <param name="e">The EventArg.</param>
    ''' <remarks>We only create datarows with the SampleEvent that initialized the object.</remarks>
    Protected Sub SampleDataTable_AddingNew(ByVal sender As Object, ByVal e As System.Data.DataTableNewRowEventArgs)

        ' The argument type belongs to DataTable.TableNewRow, which fires inside NewRow before the
        ' row is added. These defaults are therefore in place before the row joins the table.
        Try
            If Me._SampleEventRow Is Nothing Then
                ' Without a single starting event there is no event to tag, so Guid.Empty is
                ' stored.
                e.Row("SampleData_SampleEvent_GUID") = System.Guid.Empty
            Else
                e.Row("SampleData_SampleEvent_GUID") = Me._SampleEventRow.SampleEvent_GUID
            End If


            '6/3/13 don't forget to set visited to true, cause we added a row...
            e.Row("Visited") = True

            'Raise Event
            RaiseEvent BeginCollection(Me, e.Row.Table)
        Catch ex As Exception
            LogExceptionInHandler(ex, False)
        End Try

    End Sub
    ''' <summary>
    ''' Triggers the on filled data table event in this
    ''' table adapter.
    ''' </summary>
    ''' <param name="sender">the object that raised the trigger.</param>
    ''' <param name="Table">The datatable that was filled.</param>
    ''' <remarks>This is such a hack.</remarks>
    Protected Sub On_FilledAttributeTable(ByVal sender As Object, ByVal Table As DataTable)

        'This is to trigger a bug in the design of PELTALIN, where all tables are filled by the main table instead of the parent specific table!
        'Rather than reengineer and refactor all of AttributeDatatabletableAdapters, just trigger the beginCollectionEvent from the datatable filled. 
        'So when you call MethodAttributedataTable.Fill...it in turn fills the main SampleAttributedataTable. This triggers this routine,
        'which in turn notifies the main table that a collection has begun. The Main table "knows" how to add a row after this is fired. 
        'I know it's not ideal, but fixing the real problem would be too much work right now.
        RaiseEvent BeginCollection(sender, Table)

    End Sub

    ''' <summary>
    ''' Set the index for new rows.
    ''' </summary>
    ''' <param name="sender">Object that generated the event.</param>
    ''' <param name="e">The EventArg.</param>
    ''' <remarks>We only want the last index, so that all new rows in a multirecord method are always at the end of the table.</remarks>
    Protected Sub AttributeDataTable_AddingNew(ByVal sender As Object, ByVal e As System.Data.DataTableNewRowEventArgs)


        Try
            'First check if the SampleAttributeDataRow exits, if not add it!
            If Me._SampleAttributeDataTable.Rows.Count = 0 Then
                ' An attribute row needs a parent to link to, so an empty sample table first gets
                ' a row of its own.
                Me._SampleAttributeDataTable.Rows.Add(Me._SampleAttributeDataTable.NewRow)
            End If

            If Me._SampleAttributeDataTable.Rows.Count = 0 Then
                Throw New Exception("Collection has begun, and there is not sampledata row...this should never happen.")
            End If

            ' Every new attribute row is linked to the first sample row, however many samples are
            ' loaded. If that row is deleted, reading its key throws, and the handler logs it with
            ' the link left unset.
            e.Row(Me._DataInstance.AttributeSampleForeignKeyName) = Me._SampleAttributeDataTable.Rows(0).Item(Me._DataInstance.SampleDataPrimaryKeyName)

            'to ensure that rows added by the userinterface calls repect the order in which they appear
            If Me._MethodAttributeDataView Is Nothing = False Then
                '4/9/2013 And then to our added fun, the index...
                If Me._MethodAttributeDataView.Count > 0 AndAlso IsDBNull(Me._MethodAttributeDataView(Me._MethodAttributeDataView.Count - 1).Row("Index")) = False Then
                    e.Row("Index") = CInt(Me._MethodAttributeDataView(Me._MethodAttributeDataView.Count - 1).Row("Index")) + 1
                Else
                    ' With no Index to follow (the view is empty or its last Index is null), the
                    ' new row starts at Integer.MinValue, and the next one gets MinValue + 1. With
                    ' existing indexes 0, 1 and 4, the last view row holds 4 and the new row gets
                    ' 5.
                    e.Row("Index") = Integer.MinValue
                End If
            End If

        Catch ex As Exception
            LogExceptionInHandler(ex, False)
        End Try
    End Sub


    ''' <summary>
    ''' Clears and revalidates every row of both tables, then returns True if either table has
    ''' errors. Any exception also returns True, so a failure reads as invalid data.
    ''' </summary>
    Public Function ShowErrors() As Boolean
        Try
            For Each row As DataRow In Me.SampleAttributeDataTable.Rows
                ' Errors are cleared before the state check, so deleted and detached rows also
                ' lose their old errors.
                row.ClearErrors()
                If row.RowState <> DataRowState.Deleted AndAlso row.RowState <> DataRowState.Detached Then
                    For Each column As DataColumn In Me.SampleAttributeDataTable.Columns
                        If TypeOf column Is AttributeDataColumn Then
                            ' If a sample column's AttributeRow is not a SampleAttributeRow, the
                            ' cast throws and the check ends with True.
                            AttributeDataValidation.ValidateAttributeValue(CType(CType(column, AttributeDataColumn).AttributeRow, PMDataSet.SampleAttributeRow), New DataColumnChangeEventArgs(row, column, row.Item(column)))
                        End If
                    Next
                End If
            Next

            ' The rows are walked by index from the end. This keeps the loop valid if rows are
            ' removed during validation, where For Each would throw.
            Dim x As Integer = MethodAttributeDataTable.Rows.Count
            While x > 0
                x -= 1
                Dim row As DataRow = MethodAttributeDataTable.Rows(x)
                If row Is Nothing = False Then
                    row.ClearErrors()
                    If row.RowState <> DataRowState.Deleted AndAlso row.RowState <> DataRowState.Detached Then
                        For Each column As DataColumn In Me.MethodAttributeDataTable.Columns
                            If TypeOf column Is AttributeDataColumn Then
                                AttributeDataValidation.ValidateAttributeValue(CType(CType(column, AttributeDataColumn).AttributeRow, PMDataSet.MethodAttributeRow), New DataColumnChangeEventArgs(row, column, row.Item(column)))
                            End If
                        Next
                    End If
                End If
            End While

            ' HasErrors is read after validation, so the result reflects whatever the validation
            ' calls recorded on the rows.
            If MethodAttributeDataTable.HasErrors Or SampleAttributeDataTable.HasErrors Then
                Return True
            Else
                Return False
            End If
        Catch ex As Exception
            LogExceptionInFunction(ex, False)
            Return True
        End Try
    End Function
    ''' <summary>
    ''' Wires the calculation of MethodAttributeRow
    ''' </summary>
    ''' <param name="sender">Object that generated the event.</param>
    ''' <param name="e">The EventArg.</param>
    ''' <remarks>This routine handles all calculations</remarks>
    Private Sub HandleMethodAttributeRowChangedEvents(ByVal sender As Object, ByVal e As System.Data.DataRowChangeEventArgs)
        ' Writes made below raise RowChanged again on the same tables. This flag makes those
        ' nested calls return at once, so one calculation pass cannot recurse into itself. The
        ' Finally block clears it even when a calculation throws.
        If _attributerowchangedDISABLE = True Then Exit Sub
        Try
            Me._attributerowchangedDISABLE = True


            ' Every method attribute that has a calculation is recomputed on each change, not only
            ' those that read the changed column.
            For Each r As PMDataSet.MethodAttributeRow In Me._MethodRow.GetMethodAttributeRows()


                If r.IsMethodAtt_CalculationNull = False Then

                    ' This handler is attached to the tables of every registered adapter, so the
                    ' sender may belong to another method. A change in this adapter's own
                    ' attribute table recalculates only the changed row. A change anywhere else
                    ' recalculates every live attribute row here.
                    If e.Row.Table.Equals(Me._MethodAttributeDataTable) Then

                        If e.Row.RowState <> DataRowState.Deleted AndAlso e.Row.RowState <> DataRowState.Detached Then
                            Dim CalculationResult As String = CalculationTools.Calculations(Me.MethodAttributeDataTable, r.MethodAtt_Calculation, Me._MethodRow, e.Row, Me)
                            If CalculationResult.Length > 0 Then
                                ' The result is truncated, not rounded. With "3.14159" and 2
                                ' decimal places the dot is at index 1 and 7 - 1 = 6 > 2, so
                                ' Substring(0, 1 + 2 + 1) keeps "3.14". A result that starts with
                                ' the dot, such as ".5", has its dot at 0 and is never truncated.
                                If Not r.IsNull("MethodAtt_DecimalPlaces") AndAlso CalculationResult.IndexOf("."c) > 0 AndAlso _
                                CalculationResult.Length - CalculationResult.IndexOf("."c) > CInt(r("MethodAtt_DecimalPlaces")) Then


                                    If IsDBNull(e.Row(r.MethodAtt_FieldName)) OrElse CStr(e.Row(r.MethodAtt_FieldName)) <> CalculationResult.Substring(0, CalculationResult.IndexOf("."c) + CInt(r("MethodAtt_DecimalPlaces")) + 1) Then
                                        If IsDBNull(e.Row(r.MethodAtt_FieldName)) Then
                                            If CalculationResult.IndexOf("."c) > -1 Then
                                                e.Row(r.MethodAtt_FieldName) = CalculationResult.Substring(0, CalculationResult.IndexOf("."c) + CInt(r("MethodAtt_DecimalPlaces")) + 1)
                                            Else
                                                e.Row(r.MethodAtt_FieldName) = CalculationResult
                                            End If
                                        Else
                                            ' Text that differs but parses to the same number is
                                            ' kept as stored, so a stored "2.50" is not rewritten
                                            ' by a computed "2.5". If either side fails to parse,
                                            ' nothing is written. Both TryParse calls always run
                                            ' because of And.
                                            Dim existing As Double
                                            Dim calculated As Double
                                            If Double.TryParse(e.Row(r.MethodAtt_FieldName).ToString, existing) And Double.TryParse(CalculationResult.Substring(0, CalculationResult.IndexOf("."c) + CInt(r("MethodAtt_DecimalPlaces")) + 1), calculated) Then
                                                If existing <> calculated Then
                                                    e.Row(r.MethodAtt_FieldName) = CalculationResult.Substring(0, CalculationResult.IndexOf("."c) + CInt(r("MethodAtt_DecimalPlaces")) + 1)
                                                End If
                                            End If
                                        End If
                                    End If
                                Else

                                    If IsDBNull(e.Row(r.MethodAtt_FieldName)) OrElse CStr(e.Row(r.MethodAtt_FieldName)) <> CalculationResult Then
                                        If IsDBNull(e.Row(r.MethodAtt_FieldName)) Then
                                            e.Row(r.MethodAtt_FieldName) = CalculationResult
                                        Else
                                            Dim existing As Double
                                            Dim calculated As Double
                                            If Double.TryParse(e.Row(r.MethodAtt_FieldName).ToString, existing) And Double.TryParse(CalculationResult, calculated) Then
                                                If existing <> calculated Then
                                                    e.Row(r.MethodAtt_FieldName) = CalculationResult
                                                End If
                                            End If
                                        End If
                                    End If
                                End If
                            Else
                                ' A calculation that yields nothing clears the field, if it is not
                                ' already null.
                                If IsDBNull(e.Row(r.MethodAtt_FieldName)) = False Then
                                    e.Row(r.MethodAtt_FieldName) = System.DBNull.Value
                                End If
                            End If
                        End If
                    Else


                        For Each row As DataRow In Me.MethodAttributeDataTable.Rows()
                            If row.RowState <> DataRowState.Deleted AndAlso row.RowState <> DataRowState.Detached Then

                                Dim CalculationResult As String = CalculationTools.Calculations(Me.MethodAttributeDataTable, r.MethodAtt_Calculation, Me._MethodRow, row, Me)
                                If CalculationResult.Length > 0 Then
                                    If Not r.IsNull("MethodAtt_DecimalPlaces") AndAlso CalculationResult.IndexOf("."c) > 0 AndAlso _
                                    CalculationResult.Length - CalculationResult.IndexOf("."c) > CInt(r("MethodAtt_DecimalPlaces")) Then


                                        If IsDBNull(row(r.MethodAtt_FieldName)) OrElse CStr(row(r.MethodAtt_FieldName)) <> CalculationResult.Substring(0, CalculationResult.IndexOf("."c) + CInt(r("MethodAtt_DecimalPlaces")) + 1) Then
                                            If IsDBNull(row(r.MethodAtt_FieldName)) Then
                                                row(r.MethodAtt_FieldName) = CalculationResult.Substring(0, CalculationResult.IndexOf("."c) + CInt(r("MethodAtt_DecimalPlaces")) + 1)
                                            Else
                                                Dim existing As Double
                                                Dim calculated As Double
                                                If Double.TryParse(row(r.MethodAtt_FieldName).ToString, existing) And Double.TryParse(CalculationResult.Substring(0, CalculationResult.IndexOf("."c) + CInt(r("MethodAtt_DecimalPlaces")) + 1), calculated) Then
                                                    If existing <> calculated Then
                                                        row(r.MethodAtt_FieldName) = CalculationResult.Substring(0, CalculationResult.IndexOf("."c) + CInt(r("MethodAtt_DecimalPlaces")) + 1)
                                                    End If
                                                End If
                                            End If
                                        End If
                                    Else

                                        If IsDBNull(row(r.MethodAtt_FieldName)) OrElse CStr(row(r.MethodAtt_FieldName)) <> CalculationResult Then
                                            If DBNull.Value Is row(r.MethodAtt_FieldName) Then
                                                row(r.MethodAtt_FieldName) = CalculationResult
                                            Else
                                                Dim existing As Double
                                                Dim calculated As Double
                                                If Double.TryParse(row(r.MethodAtt_FieldName).ToString, existing) And Double.TryParse(CalculationResult, calculated) Then
                                                    If existing <> calculated Then
                                                        row(r.MethodAtt_FieldName) = CalculationResult
                                                    End If
                                                End If
                                            End If
                                        End If
                                    End If
                                Else
                                    If IsDBNull(row(r.MethodAtt_FieldName)) = False Then
                                        row(r.MethodAtt_FieldName) = DBNull.Value
                                    End If
                                End If
                            End If
                        Next
                    End If

                End If
                If e.Row.Table.Equals(Me._MethodAttributeDataTable) Then

                    If e.Row.RowState <> DataRowState.Deleted AndAlso e.Row.RowState <> DataRowState.Detached Then

                        ' Guid.ToString gives lowercase hyphenated text, so these literals must
                        ' keep that form to match. For these two data types an empty string
                        ' becomes DBNull, and DBNull cells fail the type-name test. This runs for
                        ' every method attribute, calculated or not, but only for rows of this
                        ' adapter's own attribute table.
                        If (r.MethodAtt_DataType_GUID.ToString = "be1d33d1-3df7-42e3-9bba-54d0e7d92ca8" Or r.MethodAtt_DataType_GUID.ToString = "8afa371f-6e79-44e2-aa53-a07d8c4e4bc9") And (e.Row(r.MethodAtt_FieldName).GetType.Name = "String") Then
                            If e.Row(r.MethodAtt_FieldName).ToString = "" Then
                                e.Row(r.MethodAtt_FieldName) = DBNull.Value
                            End If
                        End If


                    End If
                End If

            Next

        Catch ex As Exception
            LogExceptionInHandler(ex, False)
        Finally
            Me._attributerowchangedDISABLE = False
        End Try
    End Sub

    ''' <summary>
    '''Wires the calculation of SampleAttributeRow
    ''' </summary>
    ''' <param name="sender">Object that generated the event.</param>
    ''' <param name="e">The EventArg.</param>
    ''' <remarks>This routine handles all calculations</remarks>
    Private Sub HandleSampleAttributeRowChangedEvents(ByVal sender As Object, ByVal e As System.Data.DataRowChangeEventArgs)
        ' This flag is separate from the attribute flag. Attribute rows written below still raise
        ' the attribute handler wherever it is attached, and that handler runs under its own
        ' guard.
        If _samplerowchangedDISABLE = True Then Exit Sub
        Try
            Me._samplerowchangedDISABLE = True

            For Each r As PMDataSet.SampleAttributeRow In Me._MethodRow.GetSampleAttributeRows()

                If Not r.IsSampleAtt_CalculationNull Then

                    For Each row As DataRow In Me.SampleAttributeDataTable.Rows
                        Dim CalculationResult As String = CalculationTools.Calculations(Me.SampleAttributeDataTable, r.SampleAtt_Calculation, Me._MethodRow, row, Me)
                        ' An empty result clears the field to DBNull rather than storing an empty
                        ' string.
                        If CalculationResult.Length > 0 Then
                            row(r.SampleAtt_FieldName) = CalculationResult
                        Else
                            row(r.SampleAtt_FieldName) = System.DBNull.Value
                        End If
                    Next

                End If
            Next

            ' Every live attribute row is recalculated after any sample-row change.
            For Each r As PMDataSet.MethodAttributeRow In Me._MethodRow.GetMethodAttributeRows()


                If r.IsMethodAtt_CalculationNull = False Then

                    For Each row As DataRow In Me.MethodAttributeDataTable.Rows()
                        If row.RowState <> DataRowState.Deleted AndAlso row.RowState <> DataRowState.Detached Then

                            Dim CalculationResult As String = CalculationTools.Calculations(Me.MethodAttributeDataTable, r.MethodAtt_Calculation, Me._MethodRow, row, Me)
                            If CalculationResult.Length > 0 Then
                                If Not r.IsNull("MethodAtt_DecimalPlaces") AndAlso CalculationResult.IndexOf("."c) > 0 AndAlso _
                                CalculationResult.Length - CalculationResult.IndexOf("."c) > CInt(r("MethodAtt_DecimalPlaces")) Then

                                    ' Unlike the attribute handler, the result is written without
                                    ' comparing it to the stored value, so every write raises
                                    ' RowChanged again.
                                    row(r.MethodAtt_FieldName) = CalculationResult.Substring(0, CalculationResult.IndexOf("."c) + CInt(r("MethodAtt_DecimalPlaces")) + 1)
                                Else
                                    row(r.MethodAtt_FieldName) = CalculationResult
                                End If
                            Else
                                row(r.MethodAtt_FieldName) = System.DBNull.Value
                            End If
                        End If
                    Next
                End If
            Next

        Catch ex As Exception
            LogExceptionInHandler(ex, False)
        Finally
            Me._samplerowchangedDISABLE = False
        End Try

    End Sub
    ''' <summary>
    ''' Gets a list of sampledata rows given a sampleEventRow
    ''' </summary>
    ''' <param name="sampleEventRow">The sampleEventRow for which sampledatarows will be returned.</param>
    ''' <returns>datarows from the sampleAttributeDatatable given a sampleEventRow</returns>
    ''' <remarks>This is used twice!</remarks>
    Public Function GetSampleDataGivenSampleEvent(ByVal SampleEventRow As PELTALINDataSet.SampleEventRow) As List(Of DataRow)
        Try

            Dim results As New List(Of DataRow)
            ' A new DataView shows current rows only, so deleted sample rows are left out. Rows
            ' tagged Guid.Empty match no real event.
            Dim dv As DataView = New DataView(Me._SampleAttributeDataTable)
            dv.RowFilter = GetFilterStringByGuid("SampleData_SampleEvent_GUID", SampleEventRow.SampleEvent_GUID)
            For Each r As DataRowView In dv
                results.Add(r.Row)
            Next
            Return results
        Catch ex As Exception
            LogExceptionInFunction(ex, False)
        End Try
    End Function

    ''' <summary>
    ''' Gets the sample row associated with an attribute Datarow.
    ''' </summary>
    ''' <param name="AttributeDataRow">The given attributeDataRow to look for the sample row</param>
    ''' <returns>Returns the SampleData datarow associated with an AttributeData datarow.</returns>
    ''' <remarks></remarks>
    Public Function GetSampleDataGivenAttributeData(ByVal AttributeDataRow As DataRow) As DataRow
        Try
            ' This uses the relation named "Join" at construction. An attribute row with no parent
            ' makes the index throw, which is logged and returns Nothing.
            Return AttributeDataRow.GetParentRows("Join")(0)
        Catch ex As Exception
            LogExceptionInFunction(ex, False)
        End Try
    End Function

    ''' <summary>
    ''' Gets the attribute datarows associated with the sample datarow
    ''' </summary>
    ''' <param name="SampleDataRow">The SampleData row given to retrieve associated attributeData rows.</param>
    ''' <returns>Returns the attributeData datarows associated with the SampleData row.</returns>
    ''' <remarks></remarks>
    Public Function GetAttributeDataGivenSampleData(ByVal SampleDataRow As DataRow) As DataRow()
        Try
            ' This must use the same relation name as at construction.
            Return SampleDataRow.GetChildRows("Join")
        Catch ex As Exception
            LogExceptionInFunction(ex, False)
        End Try
    End Function


    ''' <summary>
    ''' Adds a TableAdapater so that it can be used by other TableAdapters
    ''' </summary>
    ''' <param name="MethodGUID">The ID for the Method the related TableAdapter references</param>
    ''' <param name="TableAdapter">The Table Adapter</param>
    ''' <remarks></remarks>
    Public Sub AddRelatedDataTableTableAdapter(ByVal MethodGUID As Guid, ByVal TableAdapter As DataTableTableAdapter)
        Try
            If Me._RelatedTableAdapters.ContainsKey(MethodGUID) = False Then
                Me._RelatedTableAdapters.Add(MethodGUID, TableAdapter)
                ' These handlers belong to this instance but are attached to the other adapter's
                ' tables, so a change there recalculates here. Only the first adapter registered
                ' for a GUID is kept and wired. A later one with the same GUID is ignored without
                ' notice.
                AddHandler TableAdapter.MethodAttributeDataTable.RowChanged, AddressOf HandleMethodAttributeRowChangedEvents
                AddHandler TableAdapter.SampleAttributeDataTable.RowChanged, AddressOf HandleSampleAttributeRowChangedEvents
            End If
        Catch ex As Exception
            LogExceptionInFunction(ex, False)
        End Try
    End Sub

    ''' <summary>
    ''' Gets the TableAdapter that has a reference to a method given a methodID
    ''' </summary>
    ''' <param name="MethodGUID">The ID of the method the TableAdapter references</param>
    ''' <returns>A DataTableTableAdapter</returns>
    ''' <remarks></remarks>
    Public Function GetRelatedDataTableTableAdapters(ByVal MethodGUID As Guid) As DataTableTableAdapter
        Try
            ' An unknown GUID returns Nothing.
            If Me._RelatedTableAdapters.ContainsKey(MethodGUID) Then
                Return Me._RelatedTableAdapters(MethodGUID)
            End If
        Catch ex As Exception
            LogExceptionInFunction(ex, False)
        End Try
    End Function

#Region "Properties"

    ''' <summary>
    ''' Get DataSet table and relation collection.
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public ReadOnly Property DataSet() As DataSet
        Get
            Try
                Return Me._DataSet
            Catch ex As Exception
                LogExceptionInFunction(ex, False)
            End Try
        End Get
    End Property


    ''' <summary>
    ''' Get the SampleAttributeDataTable
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public ReadOnly Property SampleAttributeDataTable() As DataTable
        Get
            Try
                Return Me._SampleAttributeDataTable
            Catch ex As Exception
                LogExceptionInFunction(ex, False)
            End Try
        End Get
    End Property

    ''' <summary>
    ''' Get the MethodAttributeDataTable
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public ReadOnly Property MethodAttributeDataTable() As DataTable
        Get
            Try
                Return Me._MethodAttributeDataTable
            Catch ex As Exception
                LogExceptionInFunction(ex, False)
            End Try
        End Get
    End Property

    ''' <summary>
    ''' The Method associated with these datatables
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public ReadOnly Property Method() As PMDataSet.MethodRow
        Get
            Try

                Return Me._MethodRow
            Catch ex As Exception
                LogExceptionInFunction(ex, False)
            End Try
        End Get
    End Property


#End Region

End Class
End Namespace
