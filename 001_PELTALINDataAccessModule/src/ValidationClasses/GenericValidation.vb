Imports PELTALIN.Utilities.DataViewTools, PELTALIN.ErrorModule.ExceptionHandling

Namespace ValidationClasses
    ''' <summary>
    ''' Contains the validation related to columns
    ''' </summary>
    ''' <remarks></remarks>
    Friend Module GenericValidation
#Region " Null Check "
        ''' <summary>
        ''' Checks if the value is DBNull or Nothing
        ''' </summary>
        ''' <param name="e"></param>
        ''' <returns></returns>
        Friend Function isNullOrNothing(ByVal e As DataColumnChangeEventArgs) As Boolean
            ' After a logged exception the function ends with no return value, so the result is
            ' False.
            Try
                If IsDBNull(e.ProposedValue) OrElse e.ProposedValue Is Nothing Then Return True
                Return False
            Catch ex As Exception
                LogExceptionInFunction(ex, False)
            End Try
        End Function

#End Region

#Region " Unique Check "

        ''' <summary>
        ''' Checks if value has already been used in another row
        ''' </summary>
        ''' <param name="e"></param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Friend Function isUnique(ByVal e As DataColumnChangeEventArgs) As Boolean
            ' Compares the proposed value with the rows already in the table.
            Dim vwDups As New DataView(e.Row.Table)
            Try
                ' Single quotes are doubled so a value containing ' matches literally in the
                ' filter expression.
                vwDups.RowFilter = e.Column.ColumnName + " = '" + e.ProposedValue.ToString.Replace("'", "''") + "'"
                For Each dv As DataRowView In vwDups
                    ' A row with the same first primary key value is the row itself, so it never
                    ' counts as its own duplicate; that key column must hold Guids.
                    If Not CType(dv.Item(e.Row.Table.PrimaryKey(0).ColumnName), Guid).Equals(e.Row.Item(e.Row.Table.PrimaryKey(0).ColumnName)) Then
                        Return False
                    End If
                Next
                ' After a logged exception the result is the default False, so the value is
                ' treated as not unique.
                Return True
            Catch ex As Exception
                LogExceptionInFunction(ex, False)
            End Try
        End Function

#End Region

    End Module
End Namespace
