' Maps the validation errors on the macro-plot row being edited onto this builder form. ShowErrors
' reads the row's column errors and puts each field-level message on its control through
' MacroPlotErrorProvider. It then calls ShowTabIcons, which gives the directions, comments,
' metadata and user-variable tabs an icon and tooltip from both their data and their errors. A
' Format/Parse handler pair lets a checkable DateTimePicker stand for a DBNull date, and
' ValidatePlotName warns about blank or duplicate plot names before a save. All of these share
' _MacroPlotRow, _OldName and the MacroPlot table of the current application data instance.
Imports PELTALIN.DataCapture.WinControls.Utilities
Imports Eyefinder
Imports PELTALIN.ErrorModule.ExceptionHandling
Imports PELTALIN.Utilities.DataViewTools
Imports PELTALIN.Utilities.GenericReaderWriter

Namespace WinControls.MacroPlot
Partial Public Class Macroplot_Builder
    Inherits ClassLibrary.WinControls.AbstractBuilderControl

#Region " Properties"

    ''' <summary>
    ''' Overrides the base control's member so that it reports _MacroPlotRow as the row being
    ''' edited; it returns Nothing whenever _MacroPlotRow is Nothing, a state that ValidatePlotName
    ''' handles as a new plot.
    ''' </summary>
    Public Overrides ReadOnly Property CurrentEditRow() As DataRow
        Get
            Return Me._MacroPlotRow
        End Get
    End Property

#End Region

    ''' <summary>
    ''' Look for Errors in Columns of the DataRow (Plot)
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub ShowErrors()
        ' Shows only errors already set on the row. Controls whose columns have no error are not
        ' touched here, so an old error icon on such a control stays until something else clears
        ' it.
        Try
            ' The typed table is used only for its column names; each error column is matched to a
            ' control by comparing ColumnName strings.
            With My.Application.CurrentPELTALINDataInstance.DataSet.MacroPlot

                For Each dc As DataColumn In _MacroPlotRow.GetColumnsInError
                    Select Case dc.ColumnName
                        ' Visual Basic cases do not fall through, so this empty case ignores a
                        ' GUID error just as Continue For does in the next case.
                        Case .MacroPlot_GUIDColumn.ColumnName
                        Case .MacroPlot_RegistrationUnit_GUIDColumn.ColumnName
                            Continue For
                        Case .MacroPlot_NameColumn.ColumnName
                            MacroPlotErrorProvider.SetError(txtName, _MacroPlotRow.GetColumnError(dc))
                        Case .MacroPlot_PurposeColumn.ColumnName
                            MacroPlotErrorProvider.SetError(txtPurpose, _MacroPlotRow.GetColumnError(dc))
                        Case .MacroPlot_LocatedByColumn.ColumnName
                            MacroPlotErrorProvider.SetError(txtLocatedBy, _MacroPlotRow.GetColumnError(dc))
                        Case .MacroPlot_TypeColumn.ColumnName
                            MacroPlotErrorProvider.SetError(cboPlotType, _MacroPlotRow.GetColumnError(dc))
                        Case .MacroPlot_DD_LatColumn.ColumnName
                            MacroPlotErrorProvider.SetError(txtDD_Lat, _MacroPlotRow.GetColumnError(dc))
                        Case .MacroPlot_DD_LongColumn.ColumnName
                            MacroPlotErrorProvider.SetError(txtDD_Long, _MacroPlotRow.GetColumnError(dc))
                        Case .MacroPlot_UTM_XColumn.ColumnName
                            MacroPlotErrorProvider.SetError(txtUTMX, _MacroPlotRow.GetColumnError(dc))
                        Case .MacroPlot_UTM_YColumn.ColumnName
                            MacroPlotErrorProvider.SetError(txtUTMY, _MacroPlotRow.GetColumnError(dc))
                        Case .MacroPlot_UTMzoneColumn.ColumnName
                            MacroPlotErrorProvider.SetError(txtUTMZone, _MacroPlotRow.GetColumnError(dc))
                        Case .MacroPlot_DatumColumn.ColumnName
                            MacroPlotErrorProvider.SetError(txtDatum, _MacroPlotRow.GetColumnError(dc))
                        Case .MacroPlot_PDOPColumn.ColumnName
                            MacroPlotErrorProvider.SetError(txtPDOP, _MacroPlotRow.GetColumnError(dc))
                        Case .MacroPlot_PrecisionColumn.ColumnName
                            MacroPlotErrorProvider.SetError(txtPrecision, _MacroPlotRow.GetColumnError(dc))
                        Case .MacroPlot_DateInColumn.ColumnName
                            MacroPlotErrorProvider.SetError(txtDateIn, _MacroPlotRow.GetColumnError(dc))
                        Case .MacroPlot_FutureVisitColumn.ColumnName
                            MacroPlotErrorProvider.SetError(txtFutureVisit, _MacroPlotRow.GetColumnError(dc))
                        Case .MacroPlot_DateOutColumn.ColumnName
                            MacroPlotErrorProvider.SetError(txtDateOut, _MacroPlotRow.GetColumnError(dc))
                        Case .MacroPlot_ElevationColumn.ColumnName
                            MacroPlotErrorProvider.SetError(txtElevation, _MacroPlotRow.GetColumnError(dc))
                        Case .MacroPlot_ElevationUnitsColumn.ColumnName
                            MacroPlotErrorProvider.SetError(cboElevationUnits, _MacroPlotRow.GetColumnError(dc))
                        ' Azimuth and aspect errors both go to txtAspect; if both columns are in
                        ' error, whichever comes later from GetColumnsInError overwrites the
                        ' other's message.
                        Case .MacroPlot_AzimuthColumn.ColumnName
                            MacroPlotErrorProvider.SetError(txtAspect, _MacroPlotRow.GetColumnError(dc))
                        Case .MacroPlot_AspectColumn.ColumnName
                            MacroPlotErrorProvider.SetError(txtAspect, _MacroPlotRow.GetColumnError(dc))
                        Case .MacroPlot_SlopeHillColumn.ColumnName
                            MacroPlotErrorProvider.SetError(txtSlopeHill, _MacroPlotRow.GetColumnError(dc))
                        Case .MacroPlot_SlopeTransectColumn.ColumnName
                            MacroPlotErrorProvider.SetError(txtSlopeTransect, _MacroPlotRow.GetColumnError(dc))
                        ' Start point, directions, comment and metadata have no single control
                        ' here; their errors are shown on tab icons by ShowTabIcons instead.
                        Case .MacroPlot_StartPointColumn.ColumnName
                            Continue For
                        Case .MacroPlot_DirectionsColumn.ColumnName
                            Continue For
                        Case .MacroPlot_CommentColumn.ColumnName
                            Continue For
                        Case .MacroPlot_MetadataColumn.ColumnName
                            Continue For
                        Case .MacroPlot_UV1Column.ColumnName
                            MacroPlotErrorProvider.SetError(txtUV1, _MacroPlotRow.GetColumnError(dc))
                        Case .MacroPlot_UV2Column.ColumnName
                            MacroPlotErrorProvider.SetError(txtUV2, _MacroPlotRow.GetColumnError(dc))
                        Case .MacroPlot_UV3Column.ColumnName
                            MacroPlotErrorProvider.SetError(txtUV3, _MacroPlotRow.GetColumnError(dc))
                        Case .MacroPlot_UV4Column.ColumnName
                            MacroPlotErrorProvider.SetError(txtUV4, _MacroPlotRow.GetColumnError(dc))
                        Case .MacroPlot_UV5Column.ColumnName
                            MacroPlotErrorProvider.SetError(txtUV5, _MacroPlotRow.GetColumnError(dc))
                        Case .MacroPlot_UV6Column.ColumnName
                            MacroPlotErrorProvider.SetError(txtUV6, _MacroPlotRow.GetColumnError(dc))
                        Case .MacroPlot_UV7Column.ColumnName
                            MacroPlotErrorProvider.SetError(txtUV7, _MacroPlotRow.GetColumnError(dc))
                        Case .MacroPlot_UV8Column.ColumnName
                            MacroPlotErrorProvider.SetError(txtUV8, _MacroPlotRow.GetColumnError(dc))
                    End Select
                Next
            End With
            ' Runs inside the Try after the loop, so an exception while mapping column errors also
            ' skips refreshing the tab icons.
            ShowTabIcons()
        Catch ex As Exception
            ' The exception is logged rather than rethrown, so the caller carries on with whatever
            ' error icons were set before the failure.
            LogExceptionInFunction(ex, False)
        End Try
    End Sub

    ''' <summary>
    ''' Chooses an ImageIndex for each tab: 0 by default; 2 when every field of the tab is null and
    ''' at least one has an error; 3 when a field is non-null and one has an error; 1 when there is
    ''' no error and some field holds non-empty text. Any error text goes into the tab's
    ''' ToolTipText.
    ''' </summary>
    Private Sub ShowTabIcons()
        Try
            ' dt supplies the column objects passed to GetColumnError for each tab's fields.
            Dim dt As DataAccessModule.PELTALINDataAccess.PELTALINDataSet.MacroPlotDataTable = My.Application.CurrentPELTALINDataInstance.DataSet.MacroPlot

            'Directions
            Dim hasData As Boolean = False
            ' hasData becomes True as soon as directions or start point is non-null and non-empty;
            ' after that, the guard skips the remaining check.
            If Not hasData AndAlso Not _MacroPlotRow.IsMacroPlot_DirectionsNull Then
                hasData = _MacroPlotRow.MacroPlot_Directions.Length > 0
            End If
            If Not hasData AndAlso Not _MacroPlotRow.IsMacroPlot_StartPointNull Then
                hasData = _MacroPlotRow.MacroPlot_StartPoint.Length > 0
            End If

            ' Resetting first clears an icon or tooltip left by an earlier call; the branches
            ' below only overwrite it.
            tabDirections.ImageIndex = 0
            tabDirections.ToolTipText = Nothing
            If _MacroPlotRow.IsMacroPlot_DirectionsNull AndAlso _MacroPlotRow.IsMacroPlot_StartPointNull Then
                ' GetColumnError returns an empty string for a column with no error, so a summed
                ' length above zero means at least one message. Example: a directions error of
                ' "Required" (8 characters) and no start-point error give 8, so the index is 2 and
                ' the tooltip is "Required", a newline and an empty line.
                If (_MacroPlotRow.GetColumnError(dt.MacroPlot_DirectionsColumn).Length + _MacroPlotRow.GetColumnError(dt.MacroPlot_StartPointColumn).Length) > 0 Then
                    tabDirections.ImageIndex = 2
                    tabDirections.ToolTipText = _MacroPlotRow.GetColumnError(dt.MacroPlot_DirectionsColumn) & Environment.NewLine & _
                        _MacroPlotRow.GetColumnError(dt.MacroPlot_StartPointColumn)
                End If
            Else
                ' Example: directions is an empty string rather than null, start point is null and
                ' neither has an error. The else branch runs, the sum is 0 and hasData is False,
                ' so the tab keeps index 0.
                If (_MacroPlotRow.GetColumnError(dt.MacroPlot_DirectionsColumn).Length + _MacroPlotRow.GetColumnError(dt.MacroPlot_StartPointColumn).Length) > 0 Then
                    tabDirections.ImageIndex = 3
                    tabDirections.ToolTipText = _MacroPlotRow.GetColumnError(dt.MacroPlot_DirectionsColumn) & Environment.NewLine & _
                        _MacroPlotRow.GetColumnError(dt.MacroPlot_StartPointColumn)
                ElseIf hasData Then
                    tabDirections.ImageIndex = 1
                    tabDirections.ToolTipText = Nothing
                End If
            End If

            'Comments.
            tabComments.ImageIndex = 0
            tabComments.ToolTipText = Nothing
            ' As with directions, a null comment picks index 2 for an error and a non-null comment
            ' picks index 3, so the icon shows whether the field has content.
            If _MacroPlotRow.IsMacroPlot_CommentNull Then
                If _MacroPlotRow.GetColumnError(dt.MacroPlot_CommentColumn).Length > 0 Then
                    tabComments.ImageIndex = 2
                    tabComments.ToolTipText = _MacroPlotRow.GetColumnError(dt.MacroPlot_CommentColumn)
                End If
            Else
                ' A non-null but empty comment with no error satisfies neither test and keeps
                ' index 0.
                If _MacroPlotRow.GetColumnError(dt.MacroPlot_CommentColumn).Length > 0 Then
                    tabComments.ImageIndex = 3
                    tabComments.ToolTipText = _MacroPlotRow.GetColumnError(dt.MacroPlot_CommentColumn)
                ElseIf _MacroPlotRow.MacroPlot_Comment.Length > 0 Then
                    tabComments.ImageIndex = 1
                    tabComments.ToolTipText = Nothing
                End If
            End If

            ' Metadata follows the same rule as comments, using its own column's error and text.
            tabMetadata.ImageIndex = 0
            tabMetadata.ToolTipText = Nothing
            If _MacroPlotRow.IsMacroPlot_MetadataNull Then
                If _MacroPlotRow.GetColumnError(dt.MacroPlot_MetadataColumn).Length > 0 Then
                    tabMetadata.ImageIndex = 2
                    tabMetadata.ToolTipText = _MacroPlotRow.GetColumnError(dt.MacroPlot_MetadataColumn)
                End If
            Else
                If _MacroPlotRow.GetColumnError(dt.MacroPlot_MetadataColumn).Length > 0 Then
                    tabMetadata.ImageIndex = 3
                    tabMetadata.ToolTipText = _MacroPlotRow.GetColumnError(dt.MacroPlot_MetadataColumn)
                ElseIf _MacroPlotRow.MacroPlot_Metadata.Length > 0 Then
                    tabMetadata.ImageIndex = 1
                    tabMetadata.ToolTipText = Nothing
                End If
            End If

            'User Variables
            hasData = False
            ' Scans UV1 through UV8 in order and stops testing once one holds non-empty text; null
            ' and empty values both leave hasData False.
            If Not hasData AndAlso Not _MacroPlotRow.IsMacroPlot_UV1Null Then
                hasData = _MacroPlotRow.MacroPlot_UV1.Length > 0
            End If
            If Not hasData AndAlso Not _MacroPlotRow.IsMacroPlot_UV2Null Then
                hasData = _MacroPlotRow.MacroPlot_UV2.Length > 0
            End If
            If Not hasData AndAlso Not _MacroPlotRow.IsMacroPlot_UV3Null Then
                hasData = _MacroPlotRow.MacroPlot_UV3.Length > 0
            End If
            If Not hasData AndAlso Not _MacroPlotRow.IsMacroPlot_UV4Null Then
                hasData = _MacroPlotRow.MacroPlot_UV4.Length > 0
            End If
            If Not hasData AndAlso Not _MacroPlotRow.IsMacroPlot_UV5Null Then
                hasData = _MacroPlotRow.MacroPlot_UV5.Length > 0
            End If
            If Not hasData AndAlso Not _MacroPlotRow.IsMacroPlot_UV6Null Then
                hasData = _MacroPlotRow.MacroPlot_UV6.Length > 0
            End If
            If Not hasData AndAlso Not _MacroPlotRow.IsMacroPlot_UV7Null Then
                hasData = _MacroPlotRow.MacroPlot_UV7.Length > 0
            End If
            If Not hasData AndAlso Not _MacroPlotRow.IsMacroPlot_UV8Null Then
                hasData = _MacroPlotRow.MacroPlot_UV8.Length > 0
            End If

            tabUserVariables.ImageIndex = 0
            tabUserVariables.ToolTipText = Nothing
            ' The null test covers all eight user variables, so a single non-null one, even if
            ' empty, moves the choice to the else branch.
            If _MacroPlotRow.IsMacroPlot_UV1Null AndAlso _
               _MacroPlotRow.IsMacroPlot_UV2Null AndAlso _
               _MacroPlotRow.IsMacroPlot_UV3Null AndAlso _
               _MacroPlotRow.IsMacroPlot_UV4Null AndAlso _
               _MacroPlotRow.IsMacroPlot_UV5Null AndAlso _
               _MacroPlotRow.IsMacroPlot_UV6Null AndAlso _
               _MacroPlotRow.IsMacroPlot_UV7Null AndAlso _
               _MacroPlotRow.IsMacroPlot_UV8Null Then
                If (_MacroPlotRow.GetColumnError(dt.MacroPlot_UV1Column).Length +
                    _MacroPlotRow.GetColumnError(dt.MacroPlot_UV2Column).Length +
                    _MacroPlotRow.GetColumnError(dt.MacroPlot_UV3Column).Length +
                    _MacroPlotRow.GetColumnError(dt.MacroPlot_UV4Column).Length +
                    _MacroPlotRow.GetColumnError(dt.MacroPlot_UV5Column).Length +
                    _MacroPlotRow.GetColumnError(dt.MacroPlot_UV6Column).Length +
                    _MacroPlotRow.GetColumnError(dt.MacroPlot_UV7Column).Length +
                    _MacroPlotRow.GetColumnError(dt.MacroPlot_UV8Column).Length) > 0 Then
                    tabUserVariables.ImageIndex = 2
                    ' Joins all eight messages with seven newlines in column order; columns
                    ' without errors add blank lines, so each message stays on its own variable's
                    ' line.
                    tabUserVariables.ToolTipText = _MacroPlotRow.GetColumnError(dt.MacroPlot_UV1Column) & Environment.NewLine & _
                        _MacroPlotRow.GetColumnError(dt.MacroPlot_UV2Column) & Environment.NewLine & _
                        _MacroPlotRow.GetColumnError(dt.MacroPlot_UV3Column) & Environment.NewLine & _
                        _MacroPlotRow.GetColumnError(dt.MacroPlot_UV4Column) & Environment.NewLine & _
                        _MacroPlotRow.GetColumnError(dt.MacroPlot_UV5Column) & Environment.NewLine & _
                        _MacroPlotRow.GetColumnError(dt.MacroPlot_UV6Column) & Environment.NewLine & _
                        _MacroPlotRow.GetColumnError(dt.MacroPlot_UV7Column) & Environment.NewLine & _
                        _MacroPlotRow.GetColumnError(dt.MacroPlot_UV8Column)
                End If
            Else
                If (_MacroPlotRow.GetColumnError(dt.MacroPlot_UV1Column).Length +
                    _MacroPlotRow.GetColumnError(dt.MacroPlot_UV2Column).Length +
                    _MacroPlotRow.GetColumnError(dt.MacroPlot_UV3Column).Length +
                    _MacroPlotRow.GetColumnError(dt.MacroPlot_UV4Column).Length +
                    _MacroPlotRow.GetColumnError(dt.MacroPlot_UV5Column).Length +
                    _MacroPlotRow.GetColumnError(dt.MacroPlot_UV6Column).Length +
                    _MacroPlotRow.GetColumnError(dt.MacroPlot_UV7Column).Length +
                    _MacroPlotRow.GetColumnError(dt.MacroPlot_UV8Column).Length) > 0 Then
                    ' Reached when at least one user variable is non-null; an error in any of the
                    ' eight still takes priority over hasData.
                    tabUserVariables.ImageIndex = 3
                    tabUserVariables.ToolTipText = _MacroPlotRow.GetColumnError(dt.MacroPlot_UV1Column) & Environment.NewLine & _
                        _MacroPlotRow.GetColumnError(dt.MacroPlot_UV2Column) & Environment.NewLine & _
                        _MacroPlotRow.GetColumnError(dt.MacroPlot_UV3Column) & Environment.NewLine & _
                        _MacroPlotRow.GetColumnError(dt.MacroPlot_UV4Column) & Environment.NewLine & _
                        _MacroPlotRow.GetColumnError(dt.MacroPlot_UV5Column) & Environment.NewLine & _
                        _MacroPlotRow.GetColumnError(dt.MacroPlot_UV6Column) & Environment.NewLine & _
                        _MacroPlotRow.GetColumnError(dt.MacroPlot_UV7Column) & Environment.NewLine & _
                        _MacroPlotRow.GetColumnError(dt.MacroPlot_UV8Column)
                ElseIf hasData Then
                    tabUserVariables.ImageIndex = 1
                    tabUserVariables.ToolTipText = Nothing
                End If
            End If
        Catch ex As Exception
            LogExceptionInFunction(ex, False)
        End Try
    End Sub

    ''' <summary>
    ''' Format handler for a Binding, which converts a source value before it reaches the
    ''' DateTimePicker. The sender must be a Binding whose control is a DateTimePicker; any other
    ''' sender fails the cast, and that exception is caught and logged.
    ''' </summary>
    Private Sub dtDateOutNullable_Format(ByVal sender As Object, ByVal e As System.Windows.Forms.ConvertEventArgs)
        Try
            Dim b As Binding = CType(sender, System.Windows.Forms.Binding)
            If b Is Nothing Then Return
            Dim dtp As DateTimePicker = CType(b.Control, DateTimePicker)
            If dtp Is Nothing Then Return
            ' DateTimePicker.Value cannot hold DBNull, so the picker is unchecked and its own
            ' current date is passed back as the value to display; the unchecked box is what marks
            ' the date as empty.
            If IsDBNull(e.Value) Then
                dtp.Checked = False
                e.Value = dtp.Value
            Else
                dtp.Checked = True
            End If
        Catch ex As Exception
            LogExceptionInHandler(ex, False)
        End Try
    End Sub

    ''' <summary>
    ''' Parse handler for the same binding, converting the picker's value back for the data source;
    ''' it pairs with the Format handler so an unchecked box round-trips as DBNull.
    ''' </summary>
    Private Sub dtDateOutNullable_Parse(ByVal sender As Object, ByVal e As System.Windows.Forms.ConvertEventArgs)
        Try
            Dim b As Binding = CType(sender, System.Windows.Forms.Binding)
            If b Is Nothing Then Return
            Dim dtp As DateTimePicker = CType(b.Control, DateTimePicker)
            If dtp Is Nothing Then Return
            ' When the box is unchecked, DBNull is stored whatever date the picker shows; when it
            ' is checked, e.Value keeps the picker's date unchanged.
            If dtp.Checked = False Then
                dtp.Checked = False
                e.Value = DBNull.Value
            Else
                dtp.Checked = True
            End If
        Catch ex As Exception
            LogExceptionInHandler(ex, False)
        End Try
    End Sub

    ''' <summary>
    ''' Returns True when the name raises no problem or the user chooses to save anyway, and False
    ''' otherwise. Messages are collected first, so a blank name that also matches other blank names
    ''' produces both warnings in one prompt.
    ''' </summary>
    Private Function ValidatePlotName(ByVal PlotName As String) As Boolean

        Dim builder As New System.Text.StringBuilder

        Try
            ' In Visual Basic, string equality treats Nothing as equal to "", so a Nothing name
            ' also counts as blank.
            If PlotName = "" Then
                builder.Append("The Macro Plot name is blank" & vbNewLine)
            End If
            ' With no row loaded, the plot is new, so any existing row with this name is a
            ' duplicate.
            If _MacroPlotRow Is Nothing Then
                ' Single quotes are doubled to escape them in the DataTable filter expression; for
                ' example, Bear's Den becomes the literal 'Bear''s Den'.
                If My.Application.CurrentPELTALINDataInstance.DataSet.MacroPlot.Select(My.Application.CurrentPELTALINDataInstance.DataSet.MacroPlot.MacroPlot_NameColumn.ColumnName & " = '" & Replace(PlotName, "'", "''") & "'").Length > 0 Then
                    builder.Append("This Macro Plot name has already been used" & vbNewLine)
                End If
            Else
                ' An edited plot is checked only when its name differs from _OldName, so saving
                ' without renaming never reports the plot's own name as a duplicate.
                If _OldName <> PlotName Then
                    ' The GUID filter from GetFilterStringByGuid is negated to exclude the row
                    ' being edited, so only other plots with the same name match.
                    If My.Application.CurrentPELTALINDataInstance.DataSet.MacroPlot.Select(My.Application.CurrentPELTALINDataInstance.DataSet.MacroPlot.MacroPlot_NameColumn.ColumnName & " = '" & Replace(PlotName, "'", "''") & "' AND NOT " & GetFilterStringByGuid(My.Application.CurrentPELTALINDataInstance.DataSet.MacroPlot.MacroPlot_GUIDColumn.ColumnName, _MacroPlotRow.MacroPlot_GUID)).Length > 0 Then
                        builder.Append("This Macro Plot name has already been used" & vbNewLine)
                    End If
                End If
            End If

            If builder.Length > 0 Then
                ' The collected messages are shown with a Yes/No prompt; Yes saves despite the
                ' problems and No cancels.
                Select Case MessageBox.Show(builder.ToString & vbNewLine & "Save changes anyway?", "Save Changes?", MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1)
                    Case Windows.Forms.DialogResult.Yes
                        Return True

                    Case Windows.Forms.DialogResult.No
                        Return False
                    ' Any other result leaves the Select and reaches the end of the function,
                    ' which returns the Boolean default of False.
                    Case Else
                End Select
            Else
                Return True
            End If
        Catch ex As Exception
            ' After a logged exception the function also ends without a Return, so it returns
            ' False and the save is treated as declined.
            LogExceptionInFunction(ex, False)
        End Try
    End Function
End Class
End Namespace
