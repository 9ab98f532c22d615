Option Strict Off
Option Explicit On

Namespace PELTALINDataAccess
Partial Public Class PELTALINDataSet
    Inherits Global.System.Data.DataSet
    
    Partial Public Class MacroPlotDataTable
        Inherits Global.System.Data.TypedTableBase(Of MacroPlotRow)
        
        Private Sub MacroPlotDataTable_ColumnChanging(ByVal sender As System.Object, ByVal e As Global.System.Data.DataColumnChangeEventArgs) Handles Me.ColumnChanging
            Try
                Dim columnName As String = e.Column.ColumnName
                If (columnName = Me.MacroPlot_GUIDColumn.ColumnName) Then
                    Me.MacroPlot_GUIDValidation(sender, e)
                ElseIf (columnName = Me.MacroPlot_RegistrationUnit_GUIDColumn.ColumnName) Then
                    Me.MacroPlot_RegistrationUnit_GUIDValidation(sender, e)
                ElseIf (columnName = Me.MacroPlot_NameColumn.ColumnName) Then
                    Me.MacroPlot_NameValidation(sender, e)
                ElseIf (columnName = Me.MacroPlot_PurposeColumn.ColumnName) Then
                    Me.MacroPlot_PurposeValidation(sender, e)
                ElseIf (columnName = Me.MacroPlot_LocatedByColumn.ColumnName) Then
                    Me.MacroPlot_LocatedByValidation(sender, e)
                ElseIf (columnName = Me.MacroPlot_TypeColumn.ColumnName) Then
                    Me.MacroPlot_TypeValidation(sender, e)
                ElseIf (columnName = Me.MacroPlot_DD_LatColumn.ColumnName) Then
                    Me.MacroPlot_DD_LatValidation(sender, e)
                ElseIf (columnName = Me.MacroPlot_DD_LongColumn.ColumnName) Then
                    Me.MacroPlot_DD_LongValidation(sender, e)
                ElseIf (columnName = Me.MacroPlot_UTM_XColumn.ColumnName) Then
                    Me.MacroPlot_UTM_XValidation(sender, e)
                ElseIf (columnName = Me.MacroPlot_UTM_YColumn.ColumnName) Then
                    Me.MacroPlot_UTM_YValidation(sender, e)
                ElseIf (columnName = Me.MacroPlot_UTMzoneColumn.ColumnName) Then
                    Me.MacroPlot_UTMzoneValidation(sender, e)
                ElseIf (columnName = Me.MacroPlot_DatumColumn.ColumnName) Then
                    Me.MacroPlot_DatumValidation(sender, e)
                ElseIf (columnName = Me.MacroPlot_PDOPColumn.ColumnName) Then
                    Me.MacroPlot_PDOPValidation(sender, e)
                ElseIf (columnName = Me.MacroPlot_PrecisionColumn.ColumnName) Then
                    Me.MacroPlot_PrecisionValidation(sender, e)
                ElseIf (columnName = Me.MacroPlot_DateInColumn.ColumnName) Then
                    Me.MacroPlot_DateInValidation(sender, e)
                ElseIf (columnName = Me.MacroPlot_DateOutColumn.ColumnName) Then
                    Me.MacroPlot_DateOutValidation(sender, e)
                ElseIf (columnName = Me.MacroPlot_FutureVisitColumn.ColumnName) Then
                    Me.MacroPlot_FutureVisitValidation(sender, e)
                ElseIf (columnName = Me.MacroPlot_ElevationColumn.ColumnName) Then
                    Me.MacroPlot_ElevationValidation(sender, e)
                ElseIf (columnName = Me.MacroPlot_ElevationUnitsColumn.ColumnName) Then
                    Me.MacroPlot_ElevationUnitsValidation(sender, e)
                ElseIf (columnName = Me.MacroPlot_AzimuthColumn.ColumnName) Then
                    Me.MacroPlot_AzimuthValidation(sender, e)
                ElseIf (columnName = Me.MacroPlot_AspectColumn.ColumnName) Then
                    Me.MacroPlot_AspectValidation(sender, e)
                ElseIf (columnName = Me.MacroPlot_SlopeHillColumn.ColumnName) Then
                    Me.MacroPlot_SlopeHillValidation(sender, e)
                ElseIf (columnName = Me.MacroPlot_SlopeTransectColumn.ColumnName) Then
                    Me.MacroPlot_SlopeTransectValidation(sender, e)
                ElseIf (columnName = Me.MacroPlot_StartPointColumn.ColumnName) Then
                    Me.MacroPlot_StartPointValidation(sender, e)
                ElseIf (columnName = Me.MacroPlot_DirectionsColumn.ColumnName) Then
                    Me.MacroPlot_DirectionsValidation(sender, e)
                ElseIf (columnName = Me.MacroPlot_CommentColumn.ColumnName) Then
                    Me.MacroPlot_CommentValidation(sender, e)
                ElseIf (columnName = Me.MacroPlot_MetadataColumn.ColumnName) Then
                    Me.MacroPlot_MetaDataValidation(sender, e)
                ElseIf (columnName = Me.MacroPlot_UV1Column.ColumnName) Then
                    Me.MacroPlot_UV1Validation(sender, e)
                ElseIf (columnName = Me.MacroPlot_UV2Column.ColumnName) Then
                    Me.MacroPlot_UV2Validation(sender, e)
                ElseIf (columnName = Me.MacroPlot_UV3Column.ColumnName) Then
                    Me.MacroPlot_UV3Validation(sender, e)
                ElseIf (columnName = Me.MacroPlot_UV4Column.ColumnName) Then
                    Me.MacroPlot_UV4Validation(sender, e)
                ElseIf (columnName = Me.MacroPlot_UV5Column.ColumnName) Then
                    Me.MacroPlot_UV5Validation(sender, e)
                ElseIf (columnName = Me.MacroPlot_UV6Column.ColumnName) Then
                    Me.MacroPlot_UV6Validation(sender, e)
                ElseIf (columnName = Me.MacroPlot_UV7Column.ColumnName) Then
                    Me.MacroPlot_UV7Validation(sender, e)
                ElseIf (columnName = Me.MacroPlot_UV8Column.ColumnName) Then
                    Me.MacroPlot_UV8Validation(sender, e)
                End If
            Catch ex As Exception
                Call ErrorModule.ExceptionHandling.LogExceptionInHandler(ex, False)
            End Try
        End Sub
        
        Private Sub MacroPlotDataTable_MacroPlotRowChanged(ByVal sender As Object, ByVal e As MacroPlotRowChangeEvent) Handles Me.MacroPlotRowChanged
            Try
                If Me.IsInitialized = False Then Exit Sub
                If Not (e.Action = DataRowAction.Rollback) And Not (e.Row.RowState = DataRowState.Deleted) And Not (e.Row.RowState = DataRowState.Detached) Then
                    For Each c As DataColumn In e.Row.Table.Columns
                        MacroPlotDataTable_ColumnChanging(sender, New System.Data.DataColumnChangeEventArgs(e.Row, c, e.Row(c)))
                    Next
                End If
            Catch ex As Exception
                Call ErrorModule.ExceptionHandling.LogExceptionInHandler(ex, False)
            End Try
        End Sub
        
        Private Sub MacroPlot_GUIDValidation(ByVal sender As Object, ByVal e As Global.System.Data.DataColumnChangeEventArgs)
            Try
                If (e.Row.GetColumnError(e.Column) <> Nothing) Then
                    e.Row.SetColumnError(e.Column, Nothing)
                End If
            Catch ex As Exception
                Call ErrorModule.ExceptionHandling.LogExceptionInFunction(ex, False)
            End Try
        End Sub
        
        Private Sub MacroPlot_RegistrationUnit_GUIDValidation(ByVal sender As Object, ByVal e As Global.System.Data.DataColumnChangeEventArgs)
            Try
                If (e.Row.GetColumnError(e.Column) <> Nothing) Then
                    e.Row.SetColumnError(e.Column, Nothing)
                End If
            Catch ex As Exception
                Call ErrorModule.ExceptionHandling.LogExceptionInFunction(ex, False)
            End Try
        End Sub
        
        Private Sub MacroPlot_NameValidation(ByVal sender As Object, ByVal e As Global.System.Data.DataColumnChangeEventArgs)
            Try
                If (e.Row.GetColumnError(e.Column) <> Nothing) Then
                    e.Row.SetColumnError(e.Column, Nothing)
                End If
                If (ValidationClasses.GenericValidation.isNullOrNothing(e) = True) Then
                    e.Row.SetColumnError(e.Column, "Macroplot must have a name.")
                    Exit Sub
                End If
                If e.ProposedValue.ToString.Length < 1 Then
                    e.Row.SetColumnError(e.Column, "Macroplot must have a name.")
                    Exit Sub
                End If
            Catch ex As Exception
                Call ErrorModule.ExceptionHandling.LogExceptionInFunction(ex, False)
            End Try
        End Sub
        
        Private Sub MacroPlot_PurposeValidation(ByVal sender As Object, ByVal e As Global.System.Data.DataColumnChangeEventArgs)
            Try
                If (e.Row.GetColumnError(e.Column) <> Nothing) Then
                    e.Row.SetColumnError(e.Column, Nothing)
                End If
            Catch ex As Exception
                Call ErrorModule.ExceptionHandling.LogExceptionInFunction(ex, False)
            End Try
        End Sub
        
        Private Sub MacroPlot_LocatedByValidation(ByVal sender As Object, ByVal e As Global.System.Data.DataColumnChangeEventArgs)
            Try
                If (e.Row.GetColumnError(e.Column) <> Nothing) Then
                    e.Row.SetColumnError(e.Column, Nothing)
                End If
            Catch ex As Exception
                Call ErrorModule.ExceptionHandling.LogExceptionInFunction(ex, False)
            End Try
        End Sub
        
        Private Sub MacroPlot_TypeValidation(ByVal sender As Object, ByVal e As Global.System.Data.DataColumnChangeEventArgs)
            Try
                If (e.Row.GetColumnError(e.Column) <> Nothing) Then
                    e.Row.SetColumnError(e.Column, Nothing)
                End If
            Catch ex As Exception
                Call ErrorModule.ExceptionHandling.LogExceptionInFunction(ex, False)
            End Try
        End Sub
        
        Private Sub MacroPlot_DD_LatValidation(ByVal sender As Object, ByVal e As Global.System.Data.DataColumnChangeEventArgs)
            Try
                If (e.Row.GetColumnError(e.Column) <> Nothing) Then
                    e.Row.SetColumnError(e.Column, Nothing)
                End If
            Catch ex As Exception
                Call ErrorModule.ExceptionHandling.LogExceptionInFunction(ex, False)
            End Try
        End Sub
        
        Private Sub MacroPlot_DD_LongValidation(ByVal sender As Object, ByVal e As Global.System.Data.DataColumnChangeEventArgs)
            Try
                If (e.Row.GetColumnError(e.Column) <> Nothing) Then
                    e.Row.SetColumnError(e.Column, Nothing)
                End If
            Catch ex As Exception
                Call ErrorModule.ExceptionHandling.LogExceptionInFunction(ex, False)
            End Try
        End Sub
        
        Private Sub MacroPlot_UTM_XValidation(ByVal sender As Object, ByVal e As Global.System.Data.DataColumnChangeEventArgs)
            Try
                If (e.Row.GetColumnError(e.Column) <> Nothing) Then
                    e.Row.SetColumnError(e.Column, Nothing)
                End If
            Catch ex As Exception
                Call ErrorModule.ExceptionHandling.LogExceptionInFunction(ex, False)
            End Try
        End Sub
        
        Private Sub MacroPlot_UTM_YValidation(ByVal sender As Object, ByVal e As Global.System.Data.DataColumnChangeEventArgs)
            Try
                If (e.Row.GetColumnError(e.Column) <> Nothing) Then
                    e.Row.SetColumnError(e.Column, Nothing)
                End If
            Catch ex As Exception
                Call ErrorModule.ExceptionHandling.LogExceptionInFunction(ex, False)
            End Try
        End Sub
        
        Private Sub MacroPlot_UTMzoneValidation(ByVal sender As Object, ByVal e As Global.System.Data.DataColumnChangeEventArgs)
            Try
                If (e.Row.GetColumnError(e.Column) <> Nothing) Then
                    e.Row.SetColumnError(e.Column, Nothing)
                End If
                If (e.ProposedValue.ToString.Length() = 0) Then
                    e.ProposedValue = DBNull.Value
                    Exit Sub
                End If
                If CStr(e.ProposedValue).Length > 4 Then
                    e.Row.SetColumnError(e.Column, "UTM Zone must be 4 characters or less.")
                End If
            Catch ex As Exception
                Call ErrorModule.ExceptionHandling.LogExceptionInFunction(ex, False)
            End Try
        End Sub
        
        Private Sub MacroPlot_DatumValidation(ByVal sender As Object, ByVal e As Global.System.Data.DataColumnChangeEventArgs)
            Try
                If (e.Row.GetColumnError(e.Column) <> Nothing) Then
                    e.Row.SetColumnError(e.Column, Nothing)
                End If
            Catch ex As Exception
                Call ErrorModule.ExceptionHandling.LogExceptionInFunction(ex, False)
            End Try
        End Sub
        
        Private Sub MacroPlot_PDOPValidation(ByVal sender As Object, ByVal e As Global.System.Data.DataColumnChangeEventArgs)
            Try
                If (e.Row.GetColumnError(e.Column) <> Nothing) Then
                    e.Row.SetColumnError(e.Column, Nothing)
                End If
            Catch ex As Exception
                Call ErrorModule.ExceptionHandling.LogExceptionInFunction(ex, False)
            End Try
        End Sub
        
        Private Sub MacroPlot_PrecisionValidation(ByVal sender As Object, ByVal e As Global.System.Data.DataColumnChangeEventArgs)
            Try
                If (e.Row.GetColumnError(e.Column) <> Nothing) Then
                    e.Row.SetColumnError(e.Column, Nothing)
                End If
            Catch ex As Exception
                Call ErrorModule.ExceptionHandling.LogExceptionInFunction(ex, False)
            End Try
        End Sub
        
        Private Sub MacroPlot_DateInValidation(ByVal sender As Object, ByVal e As Global.System.Data.DataColumnChangeEventArgs)
            Try
                If (e.Row.GetColumnError(e.Column) <> Nothing) Then
                    e.Row.SetColumnError(e.Column, Nothing)
                End If
            Catch ex As Exception
                Call ErrorModule.ExceptionHandling.LogExceptionInFunction(ex, False)
            End Try
        End Sub
        
        Private Sub MacroPlot_DateOutValidation(ByVal sender As Object, ByVal e As Global.System.Data.DataColumnChangeEventArgs)
            Try
                If (e.Row.GetColumnError(e.Column) <> Nothing) Then
                    e.Row.SetColumnError(e.Column, Nothing)
                End If
            Catch ex As Exception
                Call ErrorModule.ExceptionHandling.LogExceptionInFunction(ex, False)
            End Try
        End Sub
        
        Private Sub MacroPlot_FutureVisitValidation(ByVal sender As Object, ByVal e As Global.System.Data.DataColumnChangeEventArgs)
            Try
                If (e.Row.GetColumnError(e.Column) <> Nothing) Then
                    e.Row.SetColumnError(e.Column, Nothing)
                End If
            Catch ex As Exception
                Call ErrorModule.ExceptionHandling.LogExceptionInFunction(ex, False)
            End Try
        End Sub
        
        Private Sub MacroPlot_ElevationValidation(ByVal sender As Object, ByVal e As Global.System.Data.DataColumnChangeEventArgs)
            Try
                If (e.Row.GetColumnError(e.Column) <> Nothing) Then
                    e.Row.SetColumnError(e.Column, Nothing)
                End If
            Catch ex As Exception
                Call ErrorModule.ExceptionHandling.LogExceptionInFunction(ex, False)
            End Try
        End Sub
        
        Private Sub MacroPlot_ElevationUnitsValidation(ByVal sender As Object, ByVal e As Global.System.Data.DataColumnChangeEventArgs)
            Try
                If (e.Row.GetColumnError(e.Column) <> Nothing) Then
                    e.Row.SetColumnError(e.Column, Nothing)
                End If
            Catch ex As Exception
                Call ErrorModule.ExceptionHandling.LogExceptionInFunction(ex, False)
            End Try
        End Sub
        
        Private Sub MacroPlot_AzimuthValidation(ByVal sender As Object, ByVal e As Global.System.Data.DataColumnChangeEventArgs)
            Try
                If (e.Row.GetColumnError(e.Column) <> Nothing) Then
                    e.Row.SetColumnError(e.Column, Nothing)
                End If
            Catch ex As Exception
                Call ErrorModule.ExceptionHandling.LogExceptionInFunction(ex, False)
            End Try
        End Sub
        
        Private Sub MacroPlot_AspectValidation(ByVal sender As Object, ByVal e As Global.System.Data.DataColumnChangeEventArgs)
            Try
                If (e.Row.GetColumnError(e.Column) <> Nothing) Then
                    e.Row.SetColumnError(e.Column, Nothing)
                End If
            Catch ex As Exception
                Call ErrorModule.ExceptionHandling.LogExceptionInFunction(ex, False)
            End Try
        End Sub
        
        Private Sub MacroPlot_SlopeHillValidation(ByVal sender As Object, ByVal e As Global.System.Data.DataColumnChangeEventArgs)
            Try
                If (e.Row.GetColumnError(e.Column) <> Nothing) Then
                    e.Row.SetColumnError(e.Column, Nothing)
                End If
            Catch ex As Exception
                Call ErrorModule.ExceptionHandling.LogExceptionInFunction(ex, False)
            End Try
        End Sub
        
        Private Sub MacroPlot_SlopeTransectValidation(ByVal sender As Object, ByVal e As Global.System.Data.DataColumnChangeEventArgs)
            Try
                If (e.Row.GetColumnError(e.Column) <> Nothing) Then
                    e.Row.SetColumnError(e.Column, Nothing)
                End If
            Catch ex As Exception
                Call ErrorModule.ExceptionHandling.LogExceptionInFunction(ex, False)
            End Try
        End Sub
        
        Private Sub MacroPlot_StartPointValidation(ByVal sender As Object, ByVal e As Global.System.Data.DataColumnChangeEventArgs)
            Try
                If (e.Row.GetColumnError(e.Column) <> Nothing) Then
                    e.Row.SetColumnError(e.Column, Nothing)
                End If
            Catch ex As Exception
                Call ErrorModule.ExceptionHandling.LogExceptionInFunction(ex, False)
            End Try
        End Sub
        
        Private Sub MacroPlot_DirectionsValidation(ByVal sender As Object, ByVal e As Global.System.Data.DataColumnChangeEventArgs)
            Try
                If (e.Row.GetColumnError(e.Column) <> Nothing) Then
                    e.Row.SetColumnError(e.Column, Nothing)
                End If
            Catch ex As Exception
                Call ErrorModule.ExceptionHandling.LogExceptionInFunction(ex, False)
            End Try
        End Sub
        
    End Class
    
End Class
End Namespace
