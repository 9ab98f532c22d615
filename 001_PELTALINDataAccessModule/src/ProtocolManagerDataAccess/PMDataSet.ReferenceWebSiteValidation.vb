' Validates the website reference table of the dataset column by column. The ColumnChanging
' handler picks one validation method by the name of the changing column. The RowChanged handler
' replays that choice for every column of a row after a change, so each column of the row is
' checked again. Each validation method only clears an error already recorded on its column, so a
' row that passes through either handler ends with those column errors removed. Exceptions are
' caught in each handler and method and passed to the error module's logging routines.
Option Strict On
Option Explicit On

Imports PELTALIN.ErrorModule.ExceptionHandling

Namespace ProtocolManagerDataAccess
Partial Class PMDataSet
    Partial Class Reference_WebSiteDataTable

        Private Sub Reference_WebSiteDataTable_ColumnChanging(ByVal sender As System.Object, ByVal e As System.Data.DataColumnChangeEventArgs) Handles Me.ColumnChanging
            Try
                ' Columns are matched by name string, and a column with no case here is left
                ' untouched.
                Select Case e.Column.ColumnName
                    Case WebSite_GUIDColumn.ColumnName
                        WebSite_GUIDValidation(sender, e)
                    Case WebSite_ShortNameColumn.ColumnName
                        WebSite_ShortNameValidation(sender, e)
                    Case WebSite_NameColumn.ColumnName
                        WebSite_NameValidation(sender, e)
                    Case WebSite_OrganizationColumn.ColumnName
                        WebSite_OrganizationValidation(sender, e)
                    Case WebSite_DateViewedColumn.ColumnName
                        WebSite_DateViewedValidation(sender, e)
                    Case WebSite_URLColumn.ColumnName
                        WebSite_URLValidation(sender, e)
                    Case WebSite_AuthorsColumn.ColumnName
                        WebSite_AuthorsValidation(sender, e)
                    Case WebSite_DateColumn.ColumnName
                        WebSite_DateValidation(sender, e)
                    Case WebSite_NotesColumn.ColumnName
                        WebSite_NotesValidation(sender, e)
                End Select
            Catch ex As Exception
                ' The handler catches the exception and logs it, so a failing check does not stop
                ' the column change here.
                LogExceptionInHandler(ex, False)
            End Try
        End Sub

        Private Sub Reference_WebSiteDataTable_Reference_WebSiteRowChanged(ByVal sender As Object, ByVal e As Reference_WebSiteRowChangeEvent) Handles Me.Reference_WebSiteRowChanged
            Dim c As DataColumn
            Try
                ' Rollbacks are skipped, as are deleted and detached rows, whose current values
                ' cannot be read the normal way; reading a deleted row's current value would
                ' throw.
                If (e.Action <> DataRowAction.Rollback) And (e.Row.RowState <> DataRowState.Deleted) And (e.Row.RowState <> DataRowState.Detached) Then
                    ' Every column of the row's table is visited, including any column that the
                    ' dispatch ignores.
                    For Each c In e.Row.Table.Columns
                        ' The handler is called directly rather than by raising the event, with
                        ' the row's current value as the proposed value, so nothing in the row is
                        ' changed.
                        Me.Reference_WebSiteDataTable_ColumnChanging(sender, _
                                                        New DataColumnChangeEventArgs(e.Row, c, e.Row(c)))
                    Next
                End If
            Catch ex As Exception
                ' One failing column aborts the loop, and the columns after it are not checked
                ' again.
                LogExceptionInHandler(ex, False)
            End Try
        End Sub

        ''' <summary>
        ''' Each validation method follows the same rule: if the column carries an error, it is
        ''' cleared.
        ''' </summary>
        Private Sub WebSite_GUIDValidation(ByVal sender As System.Object, ByVal e As DataColumnChangeEventArgs)
            Try
                ' In Visual Basic an empty string equals Nothing, so this holds only when the
                ' error text is non-empty; a column with no error is not written again.
                If e.Row.GetColumnError(e.Column) <> Nothing Then
                    ' Setting Nothing removes the error text for this column only, and other
                    ' columns keep theirs.
                    e.Row.SetColumnError(e.Column, Nothing)
                End If
            Catch ex As Exception
                ' If clearing fails, the exception is logged and the column keeps its earlier
                ' error.
                LogExceptionInFunction(ex, False)
            End Try
        End Sub

        ''' <summary>
        ''' Uses the same clearing rule as the GUID column, and the proposed short name itself is
        ''' not examined.
        ''' </summary>
        Private Sub WebSite_ShortNameValidation(ByVal sender As System.Object, ByVal e As DataColumnChangeEventArgs)
            Try
                If e.Row.GetColumnError(e.Column) <> Nothing Then
                    e.Row.SetColumnError(e.Column, Nothing)
                End If
            Catch ex As Exception
                LogExceptionInFunction(ex, False)
            End Try
        End Sub

        Private Sub WebSite_NameValidation(ByVal sender As System.Object, ByVal e As DataColumnChangeEventArgs)
            Try
                If e.Row.GetColumnError(e.Column) <> Nothing Then
                    e.Row.SetColumnError(e.Column, Nothing)
                End If
            Catch ex As Exception
                LogExceptionInFunction(ex, False)
            End Try
        End Sub

        Private Sub WebSite_OrganizationValidation(ByVal sender As System.Object, ByVal e As DataColumnChangeEventArgs)
            Try
                If e.Row.GetColumnError(e.Column) <> Nothing Then
                    e.Row.SetColumnError(e.Column, Nothing)
                End If
            Catch ex As Exception
                LogExceptionInFunction(ex, False)
            End Try
        End Sub

        ''' <summary>
        ''' The proposed value is not parsed or compared here, so any value clears the column's
        ''' error.
        ''' </summary>
        Private Sub WebSite_DateViewedValidation(ByVal sender As System.Object, ByVal e As DataColumnChangeEventArgs)
            Try
                If e.Row.GetColumnError(e.Column) <> Nothing Then
                    e.Row.SetColumnError(e.Column, Nothing)
                End If
            Catch ex As Exception
                LogExceptionInFunction(ex, False)
            End Try
        End Sub

        ''' <summary>
        ''' The address text is not checked for form, and the column error is simply cleared.
        ''' </summary>
        Private Sub WebSite_URLValidation(ByVal sender As System.Object, ByVal e As DataColumnChangeEventArgs)
            Try
                If e.Row.GetColumnError(e.Column) <> Nothing Then
                    e.Row.SetColumnError(e.Column, Nothing)
                End If
            Catch ex As Exception
                LogExceptionInFunction(ex, False)
            End Try
        End Sub

        Private Sub WebSite_AuthorsValidation(ByVal sender As System.Object, ByVal e As DataColumnChangeEventArgs)
            Try
                If e.Row.GetColumnError(e.Column) <> Nothing Then
                    e.Row.SetColumnError(e.Column, Nothing)
                End If
            Catch ex As Exception
                LogExceptionInFunction(ex, False)
            End Try
        End Sub

        ''' <summary>
        ''' Same rule as the date-viewed column: no date comparison, only the clearing of an
        ''' existing error.
        ''' </summary>
        Private Sub WebSite_DateValidation(ByVal sender As System.Object, ByVal e As DataColumnChangeEventArgs)
            Try
                If e.Row.GetColumnError(e.Column) <> Nothing Then
                    e.Row.SetColumnError(e.Column, Nothing)
                End If
            Catch ex As Exception
                LogExceptionInFunction(ex, False)
            End Try
        End Sub

        ''' <summary>
        ''' The last column in the dispatch, with the same clearing behaviour as the others.
        ''' </summary>
        Private Sub WebSite_NotesValidation(ByVal sender As System.Object, ByVal e As DataColumnChangeEventArgs)
            Try
                If e.Row.GetColumnError(e.Column) <> Nothing Then
                    e.Row.SetColumnError(e.Column, Nothing)
                End If
            Catch ex As Exception
                LogExceptionInFunction(ex, False)
            End Try
        End Sub

    End Class

End Class
End Namespace
