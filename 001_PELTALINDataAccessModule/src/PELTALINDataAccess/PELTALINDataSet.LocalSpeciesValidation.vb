' Runs per-column validation on the LocalSpecies table of the typed dataset, keeping each column's
' error text on the row in step with edits. The ColumnChanging handler picks a validation routine
' by column name, and every routine shown here only clears any error already recorded on that
' column of that row, so no value is refused or changed. After a row change, the row-changed
' handler replays that dispatch for every column of the row, so errors are refreshed across the
' whole row and not only on the edited field. Exceptions are logged and swallowed at both levels,
' so a failing check never aborts the edit that triggered it.
Option Explicit On
Option Strict On
Imports PELTALIN.ErrorModule

Namespace PELTALINDataAccess
Partial Public Class PELTALINDataSet
    Partial Class LocalSpeciesDataTable

        ''' <summary>
        ''' Raised before a proposed value is stored, and also called directly by the row-changed
        ''' handler below. Routing compares column names, so a column with no matching case, such as
        ''' one added to the table later, passes through with no check.
        ''' </summary>
        Private Sub LocalSpeciesDataTable_ColumnChanging(ByVal sender As System.Object, ByVal e As System.Data.DataColumnChangeEventArgs) Handles Me.ColumnChanging
            Try
                ' Column names are unique within a DataTable, so at most one case matches and the
                ' order of the cases has no effect.
                Select Case e.Column.ColumnName
                    Case Me.LocalSpecies_GUIDColumn.ColumnName
                        LocalSpecies_GUIDValidation(sender, e)
                    Case Me.LocalSpecies_RegistrationUnitGUIDColumn.ColumnName
                        LocalSpecies_RegistrationUnitGUIDValidation(sender, e)
                    Case Me.LocalSpecies_MasterSpeciesGUIDColumn.ColumnName
                        LocalSpecies_MasterSpeciesGUIDValidation(sender, e)
                    Case Me.LocalSpecies_AuxSpeciesGUIDColumn.ColumnName
                        LocalSpecies_AuxSpeciesGUIDValidation(sender, e)
                    Case Me.LocalSpecies_SymbolColumn.ColumnName
                        LocalSpecies_SymbolValidation(sender, e)
                    Case Me.LocalSpecies_DescriptionColumn.ColumnName
                        LocalSpecies_DescriptionValidation(sender, e)
                    Case Me.LocalSpecies_PreferedLifeForm_GUIDColumn.ColumnName
                        LocalSpecies_PreferedLifeForm_GUIDValidation(sender, e)
                    Case Me.LocalSpecies_CommonNameColumn.ColumnName
                        LocalSpecies_CommonNameValidation(sender, e)
                    Case Me.LocalSpecies_LifeCycleColumn.ColumnName
                        LocalSpecies_LifeCycleValidation(sender, e)
                    Case Me.LocalSpecies_UserAddedColumn.ColumnName
                        LocalSpecies_UserAddedValidation(sender, e)
                    Case Me.LocalSpecies_NativityColumn.ColumnName
                        LocalSpecies_NativityValidation(sender, e)
                    Case Me.LocalSpecies_InvasiveColumn.ColumnName
                        LocalSpecies_InvasiveValidation(sender, e)
                    Case Me.LocalSpecies_CulturalColumn.ColumnName
                        LocalSpecies_CulturalValidation(sender, e)
                    Case Me.LocalSpecies_ConcernColumn.ColumnName
                        LocalSpecies_ConcernValidation(sender, e)
                    Case Me.LocalSpecies_RetiredColumn.ColumnName
                        LocalSpecies_RetiredValidation(sender, e)
                    Case Me.LocalSpecies_CommentColumn.ColumnName
                        LocalSpecies_CommentValidation(sender, e)
                    Case Me.LocalSpecies_UV1Column.ColumnName
                        LocalSpecies_UV1Validation(sender, e)
                    Case Me.LocalSpecies_UV2Column.ColumnName
                        LocalSpecies_UV2Validation(sender, e)
                    Case Me.LocalSpecies_UV3Column.ColumnName
                        LocalSpecies_UV3Validation(sender, e)
                End Select
            Catch ex As Exception
                ' The exception is logged and not rethrown, so the column change goes ahead even
                ' when a validation routine fails.
                ExceptionHandling.LogExceptionInHandler(ex, False)
            End Try
        End Sub

        ''' <summary>
        ''' Replays column validation over the whole row once a row has changed. An edit to one
        ''' field, such as Symbol, therefore also refreshes the error state of Comment, UV1 and
        ''' every other column in the row.
        ''' </summary>
        Private Sub LocalSpeciesDataTable_LocalSpeciesRowChanged(ByVal sender As System.Object, ByVal e As LocalSpeciesRowChangeEvent) Handles Me.LocalSpeciesRowChanged
            Try
                ' DataTable.IsInitialized is False between BeginInit and EndInit, so rows loaded
                ' during initialization are not revalidated one by one.
                If IsInitialized = False Then Exit Sub
                ' Reading a field of a Deleted row throws, and a Detached row no longer belongs to
                ' this table, so both states are skipped along with rollbacks. All three tests are
                ' evaluated because And does not short-circuit, which is harmless here since none
                ' of them can throw.
                If e.Action <> DataRowAction.Rollback And _
                   e.Row.RowState <> DataRowState.Deleted And _
                   e.Row.RowState <> DataRowState.Detached Then
                    ' The loop walks e.Row.Table.Columns, which is this table's column set. Each
                    ' argument carries the row's current value as the proposed value, so the
                    ' validators see what is already stored.
                    For Each c As DataColumn In e.Row.Table.Columns
                        ' Calling the handler directly instead of assigning a value raises no new
                        ' ColumnChanging or RowChanged event and leaves the data untouched, which
                        ' prevents the replay from recursing into itself.
                        LocalSpeciesDataTable_ColumnChanging(sender, New DataColumnChangeEventArgs(e.Row, c, e.Row(c)))
                    Next
                End If
            Catch ex As Exception
                ExceptionHandling.LogExceptionInHandler(ex, False)
            End Try
        End Sub

        ''' <summary>
        ''' Clears any error on the key column. In Visual Basic, comparing a String with Nothing
        ''' treats Nothing as an empty string, so a column with no error, where GetColumnError
        ''' returns an empty string, skips the SetColumnError call.
        ''' </summary>
        Private Sub LocalSpecies_GUIDValidation(ByVal sender As System.Object, ByVal e As System.Data.DataColumnChangeEventArgs)
            Try
                If e.Row.GetColumnError(e.Column) <> Nothing Then
                    e.Row.SetColumnError(e.Column, Nothing)
                End If
            Catch ex As Exception
                ' Failures are logged and swallowed here, and the dispatcher's own catch is a
                ' second safety net around the same call.
                ExceptionHandling.LogExceptionInFunction(ex, False)
            End Try
        End Sub

        ''' <summary>
        ''' Uses the same clear-only pattern. Because the row-changed replay reaches this routine on
        ''' every row edit, an error that other code sets on this column is wiped the next time any
        ''' field of the row changes.
        ''' </summary>
        Private Sub LocalSpecies_RegistrationUnitGUIDValidation(ByVal sender As System.Object, ByVal e As System.Data.DataColumnChangeEventArgs)
            Try
                If e.Row.GetColumnError(e.Column) <> Nothing Then
                    e.Row.SetColumnError(e.Column, Nothing)
                End If
            Catch ex As Exception
                ExceptionHandling.LogExceptionInFunction(ex, False)
            End Try
        End Sub

        ''' <summary>
        ''' Nothing here checks whether the referenced GUID exists in another table. Only a
        ''' previously recorded column error is removed.
        ''' </summary>
        Private Sub LocalSpecies_MasterSpeciesGUIDValidation(ByVal sender As System.Object, ByVal e As System.Data.DataColumnChangeEventArgs)
            Try
                If e.Row.GetColumnError(e.Column) <> Nothing Then
                    e.Row.SetColumnError(e.Column, Nothing)
                End If
            Catch ex As Exception
                ExceptionHandling.LogExceptionInFunction(ex, False)
            End Try
        End Sub

        ''' <summary>
        ''' The sender argument is not read by this routine or by any of the other validators, so it
        ''' makes no difference whether they are reached through the event or through the replay.
        ''' </summary>
        Private Sub LocalSpecies_AuxSpeciesGUIDValidation(ByVal sender As System.Object, ByVal e As System.Data.DataColumnChangeEventArgs)
            Try
                If e.Row.GetColumnError(e.Column) <> Nothing Then
                    e.Row.SetColumnError(e.Column, Nothing)
                End If
            Catch ex As Exception
                ExceptionHandling.LogExceptionInFunction(ex, False)
            End Try
        End Sub

        ''' <summary>
        ''' Clears a prior error on Symbol. When the call comes from ColumnChanging, e.ProposedValue
        ''' holds the incoming value, but it is not inspected.
        ''' </summary>
        Private Sub LocalSpecies_SymbolValidation(ByVal sender As System.Object, ByVal e As System.Data.DataColumnChangeEventArgs)
            Try
                If e.Row.GetColumnError(e.Column) <> Nothing Then
                    e.Row.SetColumnError(e.Column, Nothing)
                End If
            Catch ex As Exception
                ExceptionHandling.LogExceptionInFunction(ex, False)
            End Try
        End Sub

        ''' <summary>
        ''' Follows the same pattern as the other validators. An empty or DBNull description leaves
        ''' the row without an error on this column.
        ''' </summary>
        Private Sub LocalSpecies_DescriptionValidation(ByVal sender As System.Object, ByVal e As System.Data.DataColumnChangeEventArgs)
            Try
                If e.Row.GetColumnError(e.Column) <> Nothing Then
                    e.Row.SetColumnError(e.Column, Nothing)
                End If
            Catch ex As Exception
                ExceptionHandling.LogExceptionInFunction(ex, False)
            End Try
        End Sub

        ''' <summary>
        ''' Clears any error on the preferred life-form key, with the same effect for a null value
        ''' and for a filled one.
        ''' </summary>
        Private Sub LocalSpecies_PreferedLifeForm_GUIDValidation(ByVal sender As System.Object, ByVal e As System.Data.DataColumnChangeEventArgs)
            Try
                If e.Row.GetColumnError(e.Column) <> Nothing Then
                    e.Row.SetColumnError(e.Column, Nothing)
                End If
            Catch ex As Exception
                ExceptionHandling.LogExceptionInFunction(ex, False)
            End Try
        End Sub

        ''' <summary>
        ''' An error on CommonName is removed the moment the field is edited, and again when any
        ''' other field of the row changes.
        ''' </summary>
        Private Sub LocalSpecies_CommonNameValidation(ByVal sender As System.Object, ByVal e As System.Data.DataColumnChangeEventArgs)
            Try
                If e.Row.GetColumnError(e.Column) <> Nothing Then
                    e.Row.SetColumnError(e.Column, Nothing)
                End If
            Catch ex As Exception
                ExceptionHandling.LogExceptionInFunction(ex, False)
            End Try
        End Sub

        ''' <summary>
        ''' Clears a prior error on LifeCycle without checking its value against any set of allowed
        ''' values.
        ''' </summary>
        Private Sub LocalSpecies_LifeCycleValidation(ByVal sender As System.Object, ByVal e As System.Data.DataColumnChangeEventArgs)
            Try
                If e.Row.GetColumnError(e.Column) <> Nothing Then
                    e.Row.SetColumnError(e.Column, Nothing)
                End If
            Catch ex As Exception
                ExceptionHandling.LogExceptionInFunction(ex, False)
            End Try
        End Sub

        ''' <summary>
        ''' Removes the column error on UserAdded. Whether the flag is true, false or DBNull does
        ''' not change the outcome.
        ''' </summary>
        Private Sub LocalSpecies_UserAddedValidation(ByVal sender As System.Object, ByVal e As System.Data.DataColumnChangeEventArgs)
            Try
                If e.Row.GetColumnError(e.Column) <> Nothing Then
                    e.Row.SetColumnError(e.Column, Nothing)
                End If
            Catch ex As Exception
                ExceptionHandling.LogExceptionInFunction(ex, False)
            End Try
        End Sub

        ''' <summary>
        ''' Clears a prior error on Nativity. The existing-error test avoids a SetColumnError call
        ''' on the usual path where no error is present.
        ''' </summary>
        Private Sub LocalSpecies_NativityValidation(ByVal sender As System.Object, ByVal e As System.Data.DataColumnChangeEventArgs)
            Try
                If e.Row.GetColumnError(e.Column) <> Nothing Then
                    e.Row.SetColumnError(e.Column, Nothing)
                End If
            Catch ex As Exception
                ExceptionHandling.LogExceptionInFunction(ex, False)
            End Try
        End Sub

        ''' <summary>
        ''' Follows the same clear-only pattern for Invasive. A value of any type or content leaves
        ''' this column free of errors.
        ''' </summary>
        Private Sub LocalSpecies_InvasiveValidation(ByVal sender As System.Object, ByVal e As System.Data.DataColumnChangeEventArgs)
            Try
                If e.Row.GetColumnError(e.Column) <> Nothing Then
                    e.Row.SetColumnError(e.Column, Nothing)
                End If
            Catch ex As Exception
                ExceptionHandling.LogExceptionInFunction(ex, False)
            End Try
        End Sub

        ''' <summary>
        ''' Clears any error recorded on Cultural. An exception here is logged and the remaining
        ''' columns in the replay loop are still visited.
        ''' </summary>
        Private Sub LocalSpecies_CulturalValidation(ByVal sender As System.Object, ByVal e As System.Data.DataColumnChangeEventArgs)
            Try
                If e.Row.GetColumnError(e.Column) <> Nothing Then
                    e.Row.SetColumnError(e.Column, Nothing)
                End If
            Catch ex As Exception
                ExceptionHandling.LogExceptionInFunction(ex, False)
            End Try
        End Sub

        ''' <summary>
        ''' Removes the column error on Concern in the same way, with no condition on the value.
        ''' </summary>
        Private Sub LocalSpecies_ConcernValidation(ByVal sender As System.Object, ByVal e As System.Data.DataColumnChangeEventArgs)
            Try
                If e.Row.GetColumnError(e.Column) <> Nothing Then
                    e.Row.SetColumnError(e.Column, Nothing)
                End If
            Catch ex As Exception
                ExceptionHandling.LogExceptionInFunction(ex, False)
            End Try
        End Sub

        ''' <summary>
        ''' Clears a prior error on Retired. Neither this routine nor the replay blocks edits to a
        ''' row flagged as retired.
        ''' </summary>
        Private Sub LocalSpecies_RetiredValidation(ByVal sender As System.Object, ByVal e As System.Data.DataColumnChangeEventArgs)
            Try
                If e.Row.GetColumnError(e.Column) <> Nothing Then
                    e.Row.SetColumnError(e.Column, Nothing)
                End If
            Catch ex As Exception
                ExceptionHandling.LogExceptionInFunction(ex, False)
            End Try
        End Sub

        ''' <summary>
        ''' Removes the column error on Comment. Text of any length passes through unchanged.
        ''' </summary>
        Private Sub LocalSpecies_CommentValidation(ByVal sender As System.Object, ByVal e As System.Data.DataColumnChangeEventArgs)
            Try
                If e.Row.GetColumnError(e.Column) <> Nothing Then
                    e.Row.SetColumnError(e.Column, Nothing)
                End If
            Catch ex As Exception
                ExceptionHandling.LogExceptionInFunction(ex, False)
            End Try
        End Sub

        ''' <summary>
        ''' Clears a prior error on UV1, following the same pattern as UV2 and UV3.
        ''' </summary>
        Private Sub LocalSpecies_UV1Validation(ByVal sender As System.Object, ByVal e As System.Data.DataColumnChangeEventArgs)
            Try
                If e.Row.GetColumnError(e.Column) <> Nothing Then
                    e.Row.SetColumnError(e.Column, Nothing)
                End If
            Catch ex As Exception
                ExceptionHandling.LogExceptionInFunction(ex, False)
            End Try
        End Sub

        ''' <summary>
        ''' Removes any error on UV2. Because each routine catches its own exceptions, a failure
        ''' here is logged without reaching the dispatcher's handler.
        ''' </summary>
        Private Sub LocalSpecies_UV2Validation(ByVal sender As System.Object, ByVal e As System.Data.DataColumnChangeEventArgs)
            Try
                If e.Row.GetColumnError(e.Column) <> Nothing Then
                    e.Row.SetColumnError(e.Column, Nothing)
                End If
            Catch ex As Exception
                ExceptionHandling.LogExceptionInFunction(ex, False)
            End Try
        End Sub

        ''' <summary>
        ''' Clears a prior error on UV3. This is the last case in the dispatch, and after it the
        ''' row's column errors reflect only what has been set since the latest change.
        ''' </summary>
        Private Sub LocalSpecies_UV3Validation(ByVal sender As System.Object, ByVal e As System.Data.DataColumnChangeEventArgs)
            Try
                If e.Row.GetColumnError(e.Column) <> Nothing Then
                    e.Row.SetColumnError(e.Column, Nothing)
                End If
            Catch ex As Exception
                ExceptionHandling.LogExceptionInFunction(ex, False)
            End Try
        End Sub

    End Class
End Class
End Namespace
