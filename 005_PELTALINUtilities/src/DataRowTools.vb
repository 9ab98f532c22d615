Imports PELTALIN.ErrorModule


Public Module DataRowTools
    ''' <summary>
    ''' Returns the value or if the value is null or if the DBValue is null (DBNull.Value)
    ''' it will return the DefaultValue.
    ''' </summary>
    ''' <param name="Value">Value that is to be tested.</param>
    ''' <param name="DefaultValue">Value that will be returned if Value is either null or DBNull.Value</param>
    ''' <returns>Either the Value or the DefaultValue.</returns>
    ''' <remarks>Convenience function used mainly for testing values in a DataRow, but can be used elsewhere as well.</remarks>
    Public Function NotNull(Of T)(ByVal Value As T, ByVal DefaultValue As T) As T
        If Value Is Nothing OrElse IsDBNull(Value) = True Then
            Return DefaultValue
        Else
            Return Value
        End If
    End Function

    ''' <summary>
    ''' Returns the value as a string value or if the value is null or if the DBValue is null (DBNull.Value)
    ''' it will return the DefaultValue.
    ''' </summary>
    ''' <param name="Value">Value that is to be tested.</param>
    ''' <param name="DefaultValue">Value that will be returned if Value is either null or DBNull.Value</param>
    ''' <returns>Either the Value or the DefaultValue as a string.</returns>
    ''' <remarks>Convenience function used mainly for testing values in a DataRow, but can be used elsewhere as well.</remarks>
    Public Function NotNullAsString(Of T)(ByVal Value As T, ByVal DefaultValue As T) As String
        ' If Value is missing, DefaultValue must not be Nothing, or ToString throws and nothing
        ' catches it here.
        Return NotNull(Of T)(Value, DefaultValue).ToString
    End Function

    ''' <summary>
    ''' This function will copy the DataRow specified to a new DataRow within the same DataTable.
    ''' </summary>
    ''' <param name="RowToDuplicate">DataRow to be duplicated.</param>
    ''' <returns>Returns the Guid for newly added row.</returns>
    ''' <remarks>This function will assign a new Guid to the key column of the duplicated row</remarks>
    Public Function DuplicateRow(ByVal RowToDuplicate As DataRow, ByVal ParamArray NewValueList() As KeyValuePair(Of String, Object)) As Guid
        Try
            With RowToDuplicate.Table

                ' Setup the row
                Dim NewRow As DataRow = .NewRow

                ' Fill the row with data
                For Each Column As DataColumn In .Columns
                    ' PrimaryKey(0) requires the table to have a primary key; with none, the
                    ' lookup throws and the error is logged and rethrown. The key column must accept a
                    ' Guid.
                    If Column.ColumnName Like .PrimaryKey(0).ColumnName Then
                        ' We don't copy the primary key
                        NewRow(Column.ColumnName) = Guid.NewGuid
                    Else
                        ' All other columns get fill with old values
                        NewRow(Column.ColumnName) = RowToDuplicate(Column.ColumnName)
                        ' Some new values may need to be inserted.
                        For Each kv As KeyValuePair(Of String, Object) In NewValueList
                            ' Every matching pair is applied in order, so when a name appears
                            ' twice the last value wins. Names matching no column are ignored, and
                            ' a pair naming the key column never applies because that column is
                            ' handled above.
                            If kv.Key = Column.ColumnName Then NewRow(Column.ColumnName) = kv.Value
                        Next
                    End If

                Next
                ' Add the row to the master table
                .Rows.Add(NewRow)
                ' The key is read back from the row, so this cast needs the key column to hold a
                ' Guid.
                Return CType(NewRow(.PrimaryKey(0)), Guid)
            End With
        Catch ex As Exception
            ' The error is logged and then rethrown to the caller.
            ExceptionHandling.LogExceptionInFunction(ex, False)
            Throw
        End Try

    End Function


    ''' <summary>
    ''' Holds no per-row data, so one instance can work on any number of rows.
    ''' </summary>
    Public Class RowDuplication(Of itemType As DataRow)
        Implements IDisposable

        Sub New()

        End Sub

        ''' <summary>
        ''' Rolls back the values in the DestinationDataRow to the values in the SourceDataRow
        ''' </summary>
        ''' <remarks>DataTable instances of both DataRows must be the same instance.</remarks>
        Public Sub RollbackDataRow(ByVal SourceDataRow As itemType, ByRef DestinationDataRow As itemType)
            Try
                'Make sure that the DestinationDataRow is not nothing
                If DestinationDataRow Is Nothing Then Exit Sub
                ' If SourceDataRow is nothing then we reject the changes if any that were made
                If SourceDataRow Is Nothing Then
                    ' A detached row has no stored original values to go back to, so it is left
                    ' untouched.
                    If DestinationDataRow.RowState = DataRowState.Detached Then
                        Exit Sub
                    Else
                        ' RejectChanges on a row in the Added state detaches it from its table
                        ' instead of restoring values.
                        DestinationDataRow.RejectChanges()
                    End If
                    Exit Sub
                End If

                ' Make sure that both rows are from the same DataTable
                If Not DestinationDataRow.Table.Equals(SourceDataRow.Table) Then Exit Sub

                ' Check each column for equality 
                DestinationDataRow.BeginEdit()
                For Each column As DataColumn In DestinationDataRow.Table.Columns
                    ' Values are compared with Equals, so two DBNull values match, while boxed
                    ' numbers of different types, such as Integer 1 and Long 1, count as
                    ' different.
                    If DestinationDataRow(column).Equals(SourceDataRow(column)) = False Then
                        DestinationDataRow(column) = SourceDataRow(column)
                    End If
                Next
                DestinationDataRow.EndEdit()

            Catch ex As Exception
                If DestinationDataRow IsNot Nothing Then DestinationDataRow.CancelEdit()
                ExceptionHandling.LogExceptionInFunction(ex, False)
                Throw
            End Try

        End Sub

        ''' <summary>
        ''' Will create a clone of the specified DataRow using the parent
        ''' DataTable of the DataRow that is being cloned.
        ''' </summary>
        ''' <returns>itemType as a DataRow</returns>
        Public Function CloneRow(ByVal RowToClone As itemType) As itemType
            Try
                ' The clone is detached: it is not added to the table. Its key is copied as is, so
                ' adding it to the same table fails when that key must be unique.
                Dim NewClone As itemType = CType(RowToClone.Table.NewRow, itemType)
                For Each column As DataColumn In RowToClone.Table.Columns
                    NewClone(column) = RowToClone(column)
                Next
                Return NewClone
            Catch ex As Exception
                ExceptionHandling.LogExceptionInFunction(ex, False)
            End Try
        End Function

        ''' <summary>
        ''' Clones a DataRow onto another DataTable. The DataTable does not need
        ''' to have the same table structure as the parent DataTable of the DataRow
        ''' that is being cloned. However, the DataTable specified must contain the
        ''' columns needed for the clone.
        ''' </summary>
        ''' <param name="RowToClone">itemType of DataRow to clone</param>
        ''' <param name="TableToAddTheClonedRowTo">DataTable onto which the DataRow will be cloned.</param>
        ''' <returns>itemType of DataRow</returns>
        Public Function CloneRow(ByVal RowToClone As itemType, ByRef TableToAddTheClonedRowTo As DataTable) As itemType
            Try
                Dim NewClone As itemType = CType(TableToAddTheClonedRowTo.NewRow, itemType)
                For Each column As DataColumn In RowToClone.Table.Columns
                    ' Columns are matched by name, so every source column must exist in the target
                    ' table. Otherwise the error is logged and rethrown. The clone is
                    ' not added to the target table.
                    NewClone(column.ColumnName.ToString) = RowToClone(column)
                Next
                Return NewClone
            Catch ex As Exception
                ExceptionHandling.LogExceptionInFunction(ex, False)
                Throw
            End Try
        End Function

        ''' <summary>
        ''' Compares two DataRow objects for differences. If they differ
        ''' it will return false. If they are the same it will return 
        ''' true.
        ''' </summary>
        ''' <param name="RowA">DataRow</param>
        ''' <param name="RowB">DataRow</param>
        ''' <returns>Boolean</returns>
        Public Function CompareRows(ByVal RowA As itemType, ByVal RowB As itemType) As Boolean
            Try
                'Check for nullity'
                If RowA Is Nothing Then
                    If RowB Is Nothing Then
                        ' Both RowA and RowB are Nothing
                        Return True
                    Else
                        ' RowA is nothing
                        Return False
                    End If
                End If
                If RowB Is Nothing Then
                    ' RowB is nothing
                    Return False
                End If
                ' Make sure that the two DataRow objects are from the same table
                If Not RowA.Table.Equals(RowB.Table) Then Return False

                'Compare the rows
                For Each column As DataColumn In RowA.Table.Columns
                    ' Only current values are compared. Two DBNull values count as equal.
                    If RowA(column).Equals(RowB(column)) = False Then Return False
                Next
                Return True
            Catch ex As Exception
                ExceptionHandling.LogExceptionInFunction(ex, False)
                Throw
            End Try
        End Function

#Region "IDisposable Support"
        Private disposedValue As Boolean = False ' To detect redundant calls

        ' IDisposable
        Protected Overridable Sub Dispose(ByVal disposing As Boolean)
            If Not Me.disposedValue Then
                If disposing Then
                End If
            End If
            ' The instance holds no resources, so this flag is all that disposal changes.
            Me.disposedValue = True
        End Sub

        ' This code added by Visual Basic to correctly implement the disposable pattern.
        Public Sub Dispose() Implements IDisposable.Dispose
            ' Do not change this code.  Put cleanup code in Dispose(ByVal disposing As Boolean) above.
            Dispose(True)
            GC.SuppressFinalize(Me)
        End Sub
#End Region

    End Class

End Module
