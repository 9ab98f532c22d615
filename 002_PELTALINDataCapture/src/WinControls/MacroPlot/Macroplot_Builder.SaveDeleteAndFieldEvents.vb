' Backs the macro plot editor's save, delete and field-level editing, working on a MacroPlot data
' row reached through MacroPlotBindingSource and the shared _MacroPlotRow. On save, pending edits
' are committed into the row, then the numeric text, row errors, plot name and three dates are
' checked, and only then is the macro plot table written. Delete refuses plots that still have
' sample events, asks for confirmation, marks the row deleted and writes it. The Validated
' handlers turn typed text into row values (DBNull for blank or unparseable text). The
' CurrentChanged handler does the reverse when the current record changes.
Imports PELTALIN.DataAccessModule
Imports PELTALIN.DataAccessModule.PELTALINDataAccess

Namespace WinControls.MacroPlot
Partial Public Class Macroplot_Builder
    Inherits PELTALIN.ClassLibrary.WinControls.AbstractBuilderControl

#Region "Class Level Variables"

#End Region

#Region "Public Functions"
    ''' <summary>
    ''' Returns True when the row was written or there was nothing to write, and False when the user
    ''' lacks rights, any check fails, the update reports failure, or an exception is logged. Each
    ''' check returns at once, so the user sees only the first problem found and nothing is written
    ''' until every check passes.
    ''' </summary>
    Public Overrides Function Save_Changes() As Boolean
        Try
            ' Any access level numerically at or above Reader is refused, so this relies on the
            ' more privileged roles having lower values in PELTALINUserRole.
            If My.Application.gbl_UserAccessLevel >= PELTALINUserRole.Reader Then
                MessageBox.Show("Users assigned the Reader role cannot save changes to the database.", "User Assigned Reader Role", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Return False
            End If

            '----------------------------------------------------------------------
            ' end the edit of current and list record so form data is saved in
            ' the to be updated row
            '----------------------------------------------------------------------
            EndEdit()

            ShowErrors()

            ' A numeric box whose text does not parse holds DBNull in the row, so the text is
            ' checked here before anything is written.
            If Not NumericTextIsValid(txtElevation) OrElse Not NumericTextIsValid(txtAzimuth) _
            OrElse Not NumericTextIsValid(txtAspect) OrElse Not NumericTextIsValid(txtSlopeHill) _
            OrElse Not NumericTextIsValid(txtSlopeTransect) OrElse Not NumericTextIsValid(txtUTMX) _
            OrElse Not NumericTextIsValid(txtUTMY) OrElse Not NumericTextIsValid(txtPrecision) _
            OrElse Not NumericTextIsValid(txtPDOP) OrElse Not NumericTextIsValid(txtDD_Long) _
            OrElse Not NumericTextIsValid(txtDD_Lat) Then
                ' The message does not name the box. Any one of the eleven boxes tested above
                ' blocks the save. Empty boxes pass, because the Validated handlers store DBNull
                ' for them on purpose.
                MsgBox("A numeric field contains a value that is not a number.", , "MacroPlot")
                Return False
            End If

            ' Row errors are checked only after the numeric text test, so a box whose bad text was
            ' turned into DBNull is reported as a non-number rather than as a generic row error.
            If _MacroPlotRow.HasErrors Then
                MessageBox.Show("The form has errors." + System.Environment.NewLine + _
                                "Save cannot be committed until all the errors on the form have been resolved.", _
                                "Macro Plot has Errors", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Return False
            End If

            '----------------------------------------------------------------------
            ' based on the changes in the row, write out a new row for the 
            ' specific type of plot.
            '----------------------------------------------------------------------
            If Me.HasChanges Then

                ' Name and date checks run only when something changed, so an unchanged record
                ' with an odd name or date still returns True.
                If Not ValidatePlotName(txtName.Text) Then _
                    Return False

                ' Each of the three date boxes may be left blank. A filled box must first pass
                ' IsDate and then CheckDate. The boxes are checked in the order future visit,
                ' install, retire.
                If txtFutureVisit.Text <> "" Then
                    ' IsDate guards CheckDate, whose DateTime.Parse would throw on text that is
                    ' not a date and end in the Catch, which shows the user no message.
                    If IsDate(txtFutureVisit.Text) Then
                        If Not CheckDate(txtFutureVisit.Text) Then
                            MsgBox("Date for future visit is invalid.", , "MacroPlot")
                            Return False
                        End If
                    Else
                        MsgBox("Date format for future visit is invalid.", , "MacroPlot")
                        Return False
                    End If
                End If
                If txtDateIn.Text <> "" Then
                    If IsDate(txtDateIn.Text) Then
                        If Not CheckDate(txtDateIn.Text) Then
                            MsgBox("Date for install date is invalid.", , "MacroPlot")
                            Return False
                        End If
                    Else
                        MsgBox("Date format for install date is invalid.", , "MacroPlot")
                        Return False
                    End If
                End If

                If txtDateOut.Text <> "" Then
                    If IsDate(txtDateOut.Text) Then
                        If Not CheckDate(txtDateOut.Text) Then
                            MsgBox("Date for retire date is invalid.", , "MacroPlot")
                            Return False
                        End If
                    Else
                        MsgBox("Date format for retire date is invalid.", , "MacroPlot")
                        Return False
                    End If
                End If
                ' The write is reached only when every check above passed. On success the
                ' candidate row, when present, is flagged as accepted, a new save point is
                ' recorded, and the parent detail control is given this row as its current edit
                ' row.
                If My.Application.CurrentPELTALINDataInstance.UpdateMacroPlot(False, My.Application.gbl_AuditingEnabled, Nothing) Then
                    'mark this candidate plot as accepted, for the update of the UI
                    If Not _CandidatePlotRow Is Nothing Then _CandidatePlotRow.CandidatePlot_Accept = True

                    SetNewSavePoint()

                    ' This line requires the control's grandparent to be a
                    ' ProjectManagementDetail. Any other parent raises an exception that lands in
                    ' the Catch, and the function then returns False even though the update has
                    ' already run.
                    Dim ctr As BaseControls.ProjectManagementDetail = CType(Me.Parent.Parent, BaseControls.ProjectManagementDetail)
                    ctr.CurrentEditRow = _MacroPlotRow

                    Return True
                Else
                    MessageBox.Show("The form has errors." + System.Environment.NewLine + _
                                    "Save cannot be committed until all the errors on the form have been resolved.", _
                                    "Macro Plot has Errors", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Return False
                End If
            Else
                ' With no pending changes there is nothing to write, and this counts as a
                ' successful save.
                Return True
            End If

        Catch ex As Exception
            ' After the exception is logged, control falls to End Function, so the Boolean result
            ' is its default, False.
            ErrorModule.ExceptionHandling.LogExceptionInFunction(ex, False)
        End Try
    End Function

    ''' <summary>
    ''' Rejects dates earlier than noon on 1 August 1800. The caller must have checked the text with
    ''' IsDate first, because Parse throws on text that is not a date.
    ''' </summary>
    Private Function CheckDate(ByVal dateStr As String) As Boolean
        Dim result As Boolean = True
        Dim d1 As DateTime = DateTime.Parse(dateStr)
        ' Date.Compare returns a positive number when the literal is later than d1. For example,
        ' "7/31/1800" gives False. "8/1/1800" parses to midnight, which is before noon, so it is
        ' also False. "8/2/1800" gives True. The literal is always month/day/year, but Parse reads
        ' dateStr in the current culture.
        If Date.Compare(#8/1/1800 12:00:00 PM#, d1) > 0 Then
            Return False
        End If
        Return result
    End Function

    ''' <summary>
    ''' True when the box is empty or its text parses as a Double, the same rule the Validated
    ''' handlers use.
    ''' </summary>
    Private Function NumericTextIsValid(ByVal box As System.Windows.Forms.TextBox) As Boolean
        Dim value As Double
        ' TryParse and the Double.Parse calls in the Validated handlers both use the current
        ' culture, so text passes here exactly when the matching handler would have stored a
        ' number rather than DBNull.
        Return String.IsNullOrEmpty(box.Text) OrElse Double.TryParse(box.Text, value)
    End Function

    ''' <summary>
    ''' Returns True only after the user confirms and the update succeeds. The early exit for sample
    ''' events, the No answer, a failed update and a logged exception all give False.
    ''' </summary>
    Public Overrides Function Delete_Records() As Boolean
        Try
            If My.Application.gbl_UserAccessLevel >= PELTALINUserRole.Reader Then
                MessageBox.Show("Users assigned the Reader role cannot save changes to the database.", "User Assigned Reader Role", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Return False
            End If

            '----------------------------------------------------------------------
            ' check to make sure that the deleted Macro Plot doesn't have Sample
            ' Events associated with it.
            '----------------------------------------------------------------------
            If _MacroPlotRow.GetSampleEventRows.Length > 0 Then
                ' Exit Function leaves the Boolean result at its default, False, so the caller
                ' sees the delete as not done.
                MsgBox("This Macro Plot has Sample Events." + vbCrLf + _
                        "You must, first, delete all" + vbCrLf + _
                        "Sample Events for this Macro Plot.", vbExclamation, "Can not delete")
                Exit Function
            End If

            '----------------------------------------------------------------------
            ' inform the user of the deletion of the Macro Plot.
            '----------------------------------------------------------------------
            Dim msg As String
            ' The name is quoted in the prompt only when it is not empty. Otherwise a generic
            ' question is asked.
            If _MacroPlotRow.MacroPlot_Name.Length > 0 Then
                msg = "Are you sure you would like to delete the Macro Plot '" & _MacroPlotRow.MacroPlot_Name & "'?"
            Else
                msg = "Are you sure you would like to delete this Macro Plot?"
            End If
            ' Button2 (No) is the default, so pressing Enter does not delete. With YesNo buttons,
            ' only the Yes and No cases can occur.
            Select Case MessageBox.Show(msg, "Delete Macroplot?", MessageBoxButtons.YesNo, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button2)
                Case DialogResult.Yes
                    ' The row is marked deleted in memory before the write. If UpdateMacroPlot
                    ' returns False, the method returns False and skips the save point.
                    Utils.MarkDeleted_Helpers.MacroPlotMarkDeleted(_MacroPlotRow)
                    If My.Application.CurrentPELTALINDataInstance.UpdateMacroPlot(False, My.Application.gbl_AuditingEnabled, Nothing) Then
                        SetNewSavePoint()

                        Return True
                    Else
                        Return False
                    End If
                Case DialogResult.No
                    Return False
            End Select
        Catch ex As Exception
            ErrorModule.ExceptionHandling.LogExceptionInFunction(ex, False)
        End Try
    End Function

#End Region

#Region "Private Functions"
    Protected Overrides Sub EndEdit()
        Try
            ' Pushes the values still held by bound controls into the current row. Save_Changes
            ' depends on this before it reads HasChanges or HasErrors. Exceptions are logged and
            ' not rethrown, so the save goes on with whatever the row holds.
            MacroPlotBindingSource.EndEdit()

        Catch ex As Exception
            ErrorModule.ExceptionHandling.LogExceptionInFunction(ex, False)
        End Try

    End Sub

#End Region

#Region "Event Handlers"

    ''' <summary>
    ''' Pairs with txtName_KeyPress. KeyDown judges each key and stores the verdict in
    ''' _BadTextEntered, and the KeyPress that follows uses it to drop the character. The flag is
    ''' reset on every KeyDown, so one bad key does not block later ones.
    ''' </summary>
    Private Sub txtName_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtName.KeyDown
        Try
            _BadTextEntered = False
            ' A key is allowed when it is a top-row or keypad digit, a letter, space, either minus
            ' key, Back, either period key, or Sleep. Only KeyCode is tested, not modifiers, so
            ' Shift with an allowed key is judged by that key alone.
            If (e.KeyCode < Keys.D0 OrElse e.KeyCode > Keys.D9) _
            AndAlso (e.KeyCode < Keys.NumPad0 OrElse e.KeyCode > Keys.NumPad9) _
            AndAlso (e.KeyCode < Keys.A OrElse e.KeyCode > Keys.Z) _
            AndAlso (e.KeyCode <> Keys.Space) _
            AndAlso (e.KeyCode <> Keys.OemMinus) _
            AndAlso (e.KeyCode <> Keys.Subtract) _
            AndAlso (e.KeyCode <> Keys.Sleep) _
            AndAlso (e.KeyCode <> Keys.Back) _
            AndAlso (e.KeyCode <> Keys.Decimal) _
            AndAlso (e.KeyCode <> Keys.OemPeriod) Then
                _BadTextEntered = True
            End If

        Catch ex As Exception
            ErrorModule.ExceptionHandling.LogExceptionInHandler(ex, False)
        End Try
    End Sub

    ''' <summary>
    ''' Setting Handled drops the character from the text box. Keys that raise no KeyPress, such as
    ''' arrows and Delete, are not affected by the flag.
    ''' </summary>
    Private Sub txtName_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtName.KeyPress
        Try
            If _BadTextEntered Then
                e.Handled = True
            End If
        Catch ex As Exception
            ErrorModule.ExceptionHandling.LogExceptionInHandler(ex, False)
        End Try
    End Sub


    Private Sub lblDateOut_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblDateOut.Click

    End Sub

    Private Sub lblElevation_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblElevation.Click

    End Sub

    Private Sub lblDateIn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblDateIn.Click

    End Sub

    Private Sub lblDD_Lat_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblDD_Lat.Click

    End Sub

    Private Sub lblDD_Long_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblDD_Long.Click

    End Sub

    Private Sub lblPDOP_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblPDOP.Click

    End Sub

    Private Sub lblPrecision_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblPrecision.Click

    End Sub

    Private Sub lblDatum_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblDatum.Click

    End Sub

    Private Sub lblUTMZone_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblUTMZone.Click

    End Sub

    Private Sub lblUTMY_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblUTMY.Click

    End Sub

    Private Sub lblUTMX_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblUTMX.Click

    End Sub

    Private Sub lblSlopeTransect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblSlopeTransect.Click

    End Sub

    Private Sub lblSlopeHill_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblSlopeHill.Click

    End Sub

    Private Sub lblAspect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblAspect.Click

    End Sub

    Private Sub lblAzimuth_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblAzimuth.Click

    End Sub

    Private Sub lblElevationUnits_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblElevationUnits.Click

    End Sub

    Private Sub lblLocatedBy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblLocatedBy.Click

    End Sub

    Private Sub lblFutureVisit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblFutureVisit.Click

    End Sub

    ''' <summary>
    ''' Copies eleven numeric columns and three date columns from the current row into their text
    ''' boxes. Each column has its own Try, so a failure on one column only blanks that box and the
    ''' rest are still filled.
    ''' </summary>
    Private Sub MacroPlotBindingSource_CurrentChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        ' When there is no current item, drv is Nothing and each drv.Row access throws inside its
        ' Try. Every box is then set to an empty string.
        Dim drv As DataRowView = MacroPlotBindingSource.Current

        Try
            If Not IsDBNull(drv.Row("MacroPlot_Elevation")) Then
                ' ToString uses the current culture, the same one Double.Parse and TryParse use in
                ' the Validated handlers and the save check, so the displayed text parses back to
                ' the stored number.
                txtElevation.Text = CType(drv.Row("MacroPlot_Elevation"), Double).ToString
            Else
                txtElevation.Text = ""
            End If
        Catch ex As Exception
            txtElevation.Text = ""
        End Try

        Try
            If Not IsDBNull(drv.Row("MacroPlot_Azimuth")) Then
                txtAzimuth.Text = CType(drv.Row("MacroPlot_Azimuth"), Double).ToString
            Else
                txtAzimuth.Text = ""
            End If
        Catch ex As Exception
            txtAzimuth.Text = ""
        End Try

        Try
            If Not IsDBNull(drv.Row("MacroPlot_Aspect")) Then
                txtAspect.Text = CType(drv.Row("MacroPlot_Aspect"), Double).ToString
            Else
                txtAspect.Text = ""
            End If
        Catch ex As Exception
            txtAspect.Text = ""
        End Try

        Try
            If Not IsDBNull(drv.Row("MacroPlot_SlopeHill")) Then
                txtSlopeHill.Text = CType(drv.Row("MacroPlot_SlopeHill"), Double).ToString
            Else
                txtSlopeHill.Text = ""
            End If
        Catch ex As Exception
            txtSlopeHill.Text = ""
        End Try

        Try
            If Not IsDBNull(drv.Row("MacroPlot_SlopeTransect")) Then
                txtSlopeTransect.Text = CType(drv.Row("MacroPlot_SlopeTransect"), Double).ToString
            Else
                txtSlopeTransect.Text = ""
            End If
        Catch ex As Exception
            txtSlopeTransect.Text = ""
        End Try
        Try
            If Not IsDBNull(drv.Row("MacroPlot_UTM_X")) Then
                txtUTMX.Text = CType(drv.Row("MacroPlot_UTM_X"), Double).ToString
            Else
                txtUTMX.Text = ""
            End If
        Catch ex As Exception
            txtUTMX.Text = ""
        End Try
        Try
            If Not IsDBNull(drv.Row("MacroPlot_UTM_Y")) Then
                txtUTMY.Text = CType(drv.Row("MacroPlot_UTM_Y"), Double).ToString
            Else
                txtUTMY.Text = ""
            End If
        Catch ex As Exception
            txtUTMY.Text = ""
        End Try
        Try
            If Not IsDBNull(drv.Row("MacroPlot_Precision")) Then
                txtPrecision.Text = CType(drv.Row("MacroPlot_Precision"), Double).ToString
            Else
                txtPrecision.Text = ""
            End If
        Catch ex As Exception
            txtPrecision.Text = ""
        End Try
        Try
            If Not IsDBNull(drv.Row("MacroPlot_PDOP")) Then
                txtPDOP.Text = CType(drv.Row("MacroPlot_PDOP"), Double).ToString
            Else
                txtPDOP.Text = ""
            End If
        Catch ex As Exception
            txtPDOP.Text = ""
        End Try
        Try
            If Not IsDBNull(drv.Row("MacroPlot_DD_Long")) Then
                txtDD_Long.Text = CType(drv.Row("MacroPlot_DD_Long"), Double).ToString
            Else
                txtDD_Long.Text = ""
            End If
        Catch ex As Exception
            txtDD_Long.Text = ""
        End Try
        Try
            If Not IsDBNull(drv.Row("MacroPlot_DD_Lat")) Then
                txtDD_Lat.Text = CType(drv.Row("MacroPlot_DD_Lat"), Double).ToString
            Else
                txtDD_Lat.Text = ""
            End If
        Catch ex As Exception
            txtDD_Lat.Text = ""
        End Try
        Try
            If Not IsDBNull(drv.Row("MacroPlot_DateIn")) Then
                ' The date shows in the current culture's general format, which includes the time.
                ' IsDate and Date.Parse read that format back.
                txtDateIn.Text = CType(drv.Row("MacroPlot_DateIn"), Date).ToString
            Else
                txtDateIn.Text = ""
            End If
        Catch ex As Exception
            txtDateIn.Text = ""
        End Try
        Try
            If Not IsDBNull(drv.Row("MacroPlot_DateOut")) Then
                txtDateOut.Text = CType(drv.Row("MacroPlot_DateOut"), Date).ToString
            Else
                txtDateOut.Text = ""
            End If
        Catch ex As Exception
            txtDateOut.Text = ""
        End Try
        Try
            If Not IsDBNull(drv.Row("MacroPlot_FutureVisit")) Then
                txtFutureVisit.Text = CType(drv.Row("MacroPlot_FutureVisit"), Date).ToString
            Else
                txtFutureVisit.Text = ""
            End If
        Catch ex As Exception
            txtFutureVisit.Text = ""
        End Try
    End Sub

    ''' <summary>
    ''' Stores the box's value in the current row when the user leaves the box. Blank text becomes
    ''' DBNull.
    ''' </summary>
    Private Sub txtElevation_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtElevation.Validated
        Dim drv As DataRowView = MacroPlotBindingSource.Current
        If String.IsNullOrEmpty(txtElevation.Text) Then
            drv.Row("MacroPlot_Elevation") = DBNull.Value
        Else
            Try
                Dim elev As Double = Double.Parse(txtElevation.Text)
                drv.Row("MacroPlot_Elevation") = elev
            Catch ex As Exception
                ' Unparseable text, for example "12a", also becomes DBNull while the box keeps
                ' "12a". This is why Save_Changes re-tests the text instead of trusting the row.
                drv.Row("MacroPlot_Elevation") = DBNull.Value
            End Try
        End If
    End Sub

    ''' <summary>
    ''' This follows the same rule as elevation: blank or unparseable text stores DBNull in
    ''' MacroPlot_Azimuth.
    ''' </summary>
    Private Sub txtAzimuth_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtAzimuth.Validated
        Dim drv As DataRowView = MacroPlotBindingSource.Current
        If String.IsNullOrEmpty(txtAzimuth.Text) Then
            drv.Row("MacroPlot_Azimuth") = DBNull.Value
        Else
            Try
                Dim value As Double = Double.Parse(txtAzimuth.Text)
                drv.Row("MacroPlot_Azimuth") = value
            Catch ex As Exception
                drv.Row("MacroPlot_Azimuth") = DBNull.Value
            End Try
        End If
    End Sub

    Private Sub txtAspect_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtAspect.Validated
        Dim drv As DataRowView = MacroPlotBindingSource.Current
        If String.IsNullOrEmpty(txtAspect.Text) Then
            drv.Row("MacroPlot_Aspect") = DBNull.Value
        Else
            Try
                Dim value As Double = Double.Parse(txtAspect.Text)
                drv.Row("MacroPlot_Aspect") = value
            Catch ex As Exception
                drv.Row("MacroPlot_Aspect") = DBNull.Value
            End Try
        End If
    End Sub

    ''' <summary>
    ''' This follows the same rule for MacroPlot_SlopeHill. Like the other numeric handlers, it
    ''' writes straight to drv.Row, so the row changes even though MacroPlotBindingSource.EndEdit
    ''' has not been called.
    ''' </summary>
    Private Sub txtSlopeHill_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSlopeHill.Validated
        Dim drv As DataRowView = MacroPlotBindingSource.Current
        If String.IsNullOrEmpty(txtSlopeHill.Text) Then
            drv.Row("MacroPlot_SlopeHill") = DBNull.Value
        Else
            Try
                Dim value As Double = Double.Parse(txtSlopeHill.Text)
                drv.Row("MacroPlot_SlopeHill") = value
            Catch ex As Exception
                drv.Row("MacroPlot_SlopeHill") = DBNull.Value
            End Try
        End If

    End Sub

    Private Sub txtSlopeTransect_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSlopeTransect.Validated
        Dim drv As DataRowView = MacroPlotBindingSource.Current
        If String.IsNullOrEmpty(txtSlopeTransect.Text) Then
            drv.Row("MacroPlot_SlopeTransect") = DBNull.Value
        Else
            Try
                Dim value As Double = Double.Parse(txtSlopeTransect.Text)
                drv.Row("MacroPlot_SlopeTransect") = value
            Catch ex As Exception
                drv.Row("MacroPlot_SlopeTransect") = DBNull.Value
            End Try
        End If

    End Sub
    ''' <summary>
    ''' The UTM, precision, PDOP and decimal-degree handlers below repeat the same
    ''' blank-or-bad-to-DBNull rule, each on its own column.
    ''' </summary>
    Private Sub txtUTMX_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtUTMX.Validated
        Dim drv As DataRowView = MacroPlotBindingSource.Current
        If String.IsNullOrEmpty(txtUTMX.Text) Then
            drv.Row("MacroPlot_UTM_X") = DBNull.Value
        Else
            Try
                Dim value As Double = Double.Parse(txtUTMX.Text)
                drv.Row("MacroPlot_UTM_X") = value
            Catch ex As Exception
                drv.Row("MacroPlot_UTM_X") = DBNull.Value
            End Try
        End If

    End Sub
    Private Sub txtUTMY_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtUTMY.Validated
        Dim drv As DataRowView = MacroPlotBindingSource.Current
        If String.IsNullOrEmpty(txtUTMY.Text) Then
            drv.Row("MacroPlot_UTM_Y") = DBNull.Value
        Else
            Try
                Dim value As Double = Double.Parse(txtUTMY.Text)
                drv.Row("MacroPlot_UTM_Y") = value
            Catch ex As Exception
                drv.Row("MacroPlot_UTM_Y") = DBNull.Value
            End Try
        End If

    End Sub
    Private Sub txtPrecision_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPrecision.Validated
        Dim drv As DataRowView = MacroPlotBindingSource.Current
        If String.IsNullOrEmpty(txtPrecision.Text) Then
            drv.Row("MacroPlot_Precision") = DBNull.Value
        Else
            Try
                Dim value As Double = Double.Parse(txtPrecision.Text)
                drv.Row("MacroPlot_Precision") = value
            Catch ex As Exception
                drv.Row("MacroPlot_Precision") = DBNull.Value
            End Try
        End If

    End Sub
    Private Sub txtPDOP_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPDOP.Validated
        Dim drv As DataRowView = MacroPlotBindingSource.Current
        If String.IsNullOrEmpty(txtPDOP.Text) Then
            drv.Row("MacroPlot_PDOP") = DBNull.Value
        Else
            Try
                Dim value As Double = Double.Parse(txtPDOP.Text)
                drv.Row("MacroPlot_PDOP") = value
            Catch ex As Exception
                drv.Row("MacroPlot_PDOP") = DBNull.Value
            End Try
        End If

    End Sub
    Private Sub txtDD_Long_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDD_Long.Validated
        Dim drv As DataRowView = MacroPlotBindingSource.Current
        If String.IsNullOrEmpty(txtDD_Long.Text) Then
            drv.Row("MacroPlot_DD_Long") = DBNull.Value
        Else
            Try
                Dim value As Double = Double.Parse(txtDD_Long.Text)
                drv.Row("MacroPlot_DD_Long") = value
            Catch ex As Exception
                drv.Row("MacroPlot_DD_Long") = DBNull.Value
            End Try
        End If

    End Sub
    Private Sub txtDD_Lat_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDD_Lat.Validated
        Dim drv As DataRowView = MacroPlotBindingSource.Current
        If String.IsNullOrEmpty(txtDD_Lat.Text) Then
            drv.Row("MacroPlot_DD_Lat") = DBNull.Value
        Else
            Try
                Dim value As Double = Double.Parse(txtDD_Lat.Text)
                drv.Row("MacroPlot_DD_Lat") = value
            Catch ex As Exception
                drv.Row("MacroPlot_DD_Lat") = DBNull.Value
            End Try
        End If

    End Sub
    ''' <summary>
    ''' Unlike the numeric handlers, bad date text leaves the row's existing value unchanged and
    ''' returns focus to the box. Save_Changes then rejects the text through IsDate.
    ''' </summary>
    Private Sub txtDateIn_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDateIn.Validated
        Dim drv As DataRowView = MacroPlotBindingSource.Current
        If String.IsNullOrEmpty(txtDateIn.Text) Then
            drv.Row("MacroPlot_DateIn") = DBNull.Value
        Else
            Try
                Dim value As Date = Date.Parse(txtDateIn.Text)
                drv.Row("MacroPlot_DateIn") = value
            Catch ex As Exception
                ' Focus returns the user to the box that holds the bad date, and the column keeps
                ' its last good value.
                txtDateIn.Focus()
            End Try
        End If

    End Sub


    ''' <summary>
    ''' This uses the same rule as the install date. Blank text clears MacroPlot_FutureVisit, and
    ''' unparseable text leaves it unchanged and refocuses the box.
    ''' </summary>
    Private Sub txtFutureVisit_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtFutureVisit.Validated
        Dim drv As DataRowView = MacroPlotBindingSource.Current
        If String.IsNullOrEmpty(txtFutureVisit.Text) Then
            drv.Row("MacroPlot_FutureVisit") = DBNull.Value
        Else
            Try
                Dim value As Date = Date.Parse(txtFutureVisit.Text)
                drv.Row("MacroPlot_FutureVisit") = value
            Catch ex As Exception
                ' Save_Changes still reports the bad future visit text, because it tests the box
                ' text and not the row.
                txtFutureVisit.Focus()
            End Try
        End If

    End Sub
#End Region

End Class
End Namespace
