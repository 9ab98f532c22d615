' Validates rows of the fuel constants table as they are edited. Each column change is routed by
' column name to that column's validation routine. After a row change, the same routing is
' replayed for every column using the row's current values. Exceptions in either handler are
' caught and passed to the error module instead of escaping the event.
Namespace PELTALINDataAccess
Partial Class PELTALINDataSet

    '''<summary>
    '''Represents the strongly named DataTable class.
    '''</summary>
    <Global.System.Serializable(),  _
     Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedTableSchema")>  _
    Partial Public Class FuelConstants_FWDDataTable
        Inherits Global.System.Data.TypedTableBase(Of FuelConstants_FWDRow)

        Private Sub FuelConstants_FWDColumnChanging(ByVal sender As System.Object, ByVal e As System.Data.DataColumnChangeEventArgs) Handles Me.ColumnChanging
            Try
                ' Matching is by column name, and a column with no case here gets no check at all.
                Select Case e.Column.ColumnName

                    Case Me.FWDFuConStColumn.ColumnName
                        FWDFuConStValidation(sender, e)
                    Case Me.QMD1Column.ColumnName
                        QMD1Validation(sender, e)
                    Case Me.QMD10Column.ColumnName
                        QMD10Validation(sender, e)
                    Case Me.QMD100Column.ColumnName
                        QMD100Validation(sender, e)
                    Case Me.NHC1Column.ColumnName
                        NHC1Validation(sender, e)
                    Case Me.NHC10Column.ColumnName
                        NHC10Validation(sender, e)
                    Case Me.NHC100Column.ColumnName
                        NHC100Validation(sender, e)
                    Case Me.SG1Column.ColumnName
                        SG1Validation(sender, e)
                    Case Me.SG10Column.ColumnName
                        SG10Validation(sender, e)
                    Case Me.SG100Column.ColumnName
                        SG100Validation(sender, e)

                End Select
            Catch ex As Exception
                Call ErrorModule.ExceptionHandling.LogExceptionInHandler(ex, False)
            End Try
        End Sub

        Private Sub FuelConstants_FWDDataTableRowChanged(ByVal sender As System.Object, ByVal e As FuelConstants_FWDRowChangeEvent) Handles Me.FuelConstants_FWDRowChanged
            Try
                ' Between BeginInit and EndInit the table reports itself uninitialized, so rows
                ' added during setup are not revalidated.
                If Me.IsInitialized = False Then Exit Sub

                ' Deleted rows are skipped because reading their current values with e.Row(col)
                ' would throw. Rolled-back and detached rows are skipped as well.
                If Not e.Action = DataRowAction.Rollback And Not e.Row.RowState = DataRowState.Deleted And Not e.Row.RowState = DataRowState.Detached Then
                    For Each col As DataColumn In e.Row.Table.Columns
                        ' The proposed value equals the stored value, so each validator judges
                        ' what the row already holds. The handler is called directly rather than
                        ' raising ColumnChanging.
                        FuelConstants_FWDColumnChanging(sender, New DataColumnChangeEventArgs(e.Row, col, e.Row(col)))
                    Next
                End If
            Catch ex As Exception
                Call ErrorModule.ExceptionHandling.LogExceptionInHandler(ex, False)
            End Try
        End Sub

#Region "Column validation subs"


        Private Sub FWDFuConStValidation(ByVal sender As Object, ByVal e As DataColumnChangeEventArgs)
            Try
                ' Validation for this column only clears an earlier error message, so any value
                ' leaves the column error-free.
                If e.Row.GetColumnError(e.Column) <> Nothing Then
                    e.Row.SetColumnError(e.Column, Nothing)
                End If


            Catch ex As System.Exception
                ' Uses the function-level logging call, unlike the two event handlers above.
                Call ErrorModule.ExceptionHandling.LogExceptionInFunction(ex, False)
            End Try
        End Sub


#End Region

    End Class

End Class
End Namespace
