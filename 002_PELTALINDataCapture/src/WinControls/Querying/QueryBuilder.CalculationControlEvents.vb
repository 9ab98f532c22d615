' Keeps the query builder's calculation controls in step with the user's choices. The handlers for
' each calculation (density, cover, frequency, basal area) check whether every input combo box for
' that calculation holds text, and enable or disable its calculation checkbox to match. Two helper
' routines gate the whole calculation header on the grouping options and lock the other group
' boxes once one calculation is checked. QueryData reloads the grid, but only after the control
' has set its loaded flag.
Namespace WinControls.Querying
Partial Public Class QueryBuilder
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' Refreshes the results grid from the current query settings by delegating to ReloadDataGrid.
    ''' </summary>
    Public Sub QueryData()
        Try
            ' Before the control is loaded the other settings may not be ready, so nothing is
            ' reloaded and the call does nothing.
            If _IsLoaded Then
                ReloadDataGrid()
                ' Restores the normal pointer once the reload has finished.
                System.Windows.Forms.Cursor.Current = Cursors.Default
            End If
        Catch ex As Exception
            ' Any exception from the reload is logged here and not rethrown, so QueryData does not
            ' pass errors on to its caller.
            ErrorModule.ExceptionHandling.LogExceptionInHandler(ex, False)
        End Try
    End Sub


    ''' <summary>
    ''' Calculations only make sense for grouped results, so the calculation header is usable only
    ''' when macro-plot grouping is on together with either date or status grouping.
    ''' </summary>
    Private Sub EnableDisableCalcHeaderControl()
        Try
            ' The parentheses make the Or run first, and its result is then combined with the
            ' macro-plot checkbox. With macro-plot checked, date unchecked and status checked,
            ' this is True And True, which enables the header. If macro-plot is unchecked the
            ' header is disabled whatever the radio buttons show.
            If (cbxMacroPlotGroupBy.Checked And (radDateGroupBy.Checked Or radStatusGroupBy.Checked) = True) Then
                hdcCalculations.Enabled = True
            Else
                hdcCalculations.Enabled = False
            End If
        Catch ex As Exception
            ErrorModule.ExceptionHandling.LogExceptionInFunction(ex, False)
        End Try
    End Sub


    ''' <summary>
    ''' Lets only one calculation type be active at a time by disabling the group boxes of the other
    ''' three whenever one calculation checkbox is checked.
    ''' </summary>
    Private Sub EnableDisableCalcGroupBoxes()
        Try
            ' The branches are tested in a fixed order: density, cover, frequency, basal area. If
            ' density and cover are both checked, the density branch wins, and cover's box stays
            ' as it was while the other three are disabled. The checked calculation's own group
            ' box is never changed in these branches.
            If (cbxDensityCalculation.Checked = True) Then
                gbxCover.Enabled = False
                gbxFrequency.Enabled = False
                gbxBasalArea.Enabled = False
            ElseIf (cbxCoverCalculation.Checked = True) Then
                gbxDensity.Enabled = False
                gbxFrequency.Enabled = False
                gbxBasalArea.Enabled = False
            ElseIf (cbxFrequencyCalculation.Checked = True) Then
                gbxDensity.Enabled = False
                gbxCover.Enabled = False
                gbxBasalArea.Enabled = False
            ElseIf (cbxBasalAreaCalculation.Checked = True) Then
                gbxDensity.Enabled = False
                gbxCover.Enabled = False
                gbxFrequency.Enabled = False
            Else
                gbxDensity.Enabled = True
                gbxCover.Enabled = True
                gbxFrequency.Enabled = True
                gbxBasalArea.Enabled = True
            End If
        Catch ex As Exception
            ErrorModule.ExceptionHandling.LogExceptionInFunction(ex, False)
        End Try
    End Sub

#Region "DENSITY"

    ''' <summary>
    ''' Handles selection changes in cboDensityArea. Density needs three inputs: area, count and
    ''' conversion.
    ''' </summary>
    Private Sub cboDensitySA1Field_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboDensityArea.SelectedIndexChanged
        Try
            ' The test reads Text rather than SelectedIndex, so a value typed by hand counts the
            ' same as one picked from the list. Only Enabled is changed, so a checkbox that is
            ' already ticked stays ticked even after it is disabled.
            If (cboDensityArea.Text <> "") And _
              (cboDensityCount.Text <> "") And _
              (cboDensityConversion.Text <> "") Then
                cbxDensityCalculation.Enabled = True
            Else
                cbxDensityCalculation.Enabled = False
            End If
        Catch ex As Exception
            ErrorModule.ExceptionHandling.LogExceptionInHandler(ex, False)
        End Try

    End Sub

    ''' <summary>
    ''' Runs the same three-input density test when the count selection changes, so the inputs can
    ''' be filled in any order.
    ''' </summary>
    Private Sub cboDensityCount_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboDensityCount.SelectedIndexChanged
        Try
            If (cboDensityArea.Text <> "") And _
              (cboDensityCount.Text <> "") And _
              (cboDensityConversion.Text <> "") Then
                cbxDensityCalculation.Enabled = True
            Else
                cbxDensityCalculation.Enabled = False
            End If
        Catch ex As Exception
            ErrorModule.ExceptionHandling.LogExceptionInHandler(ex, False)
        End Try
    End Sub

    ''' <summary>
    ''' Runs the same density test when the conversion selection changes. Clearing any one of the
    ''' three disables the density checkbox.
    ''' </summary>
    Private Sub cboDensityConversion_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboDensityConversion.SelectedIndexChanged
        Try
            If (cboDensityArea.Text <> "") And _
              (cboDensityCount.Text <> "") And _
              (cboDensityConversion.Text <> "") Then
                cbxDensityCalculation.Enabled = True
            Else
                cbxDensityCalculation.Enabled = False
            End If
        Catch ex As Exception
            ErrorModule.ExceptionHandling.LogExceptionInHandler(ex, False)
        End Try
    End Sub

    'this is only needed to change the DensityCalculation if the user update the density sa1 by typing the value
    Private Sub cboDensitySA1_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboDensityArea.TextChanged
        ' Typing into the combo box raises TextChanged rather than SelectedIndexChanged, so the
        ' same test is repeated here.
        Try
            If (cboDensityArea.Text <> "") And _
                (cboDensityCount.Text <> "") And _
                (cboDensityConversion.Text <> "") Then
                cbxDensityCalculation.Enabled = True
            Else
                cbxDensityCalculation.Enabled = False
            End If
        Catch ex As Exception
            ErrorModule.ExceptionHandling.LogExceptionInHandler(ex, False)
        End Try
    End Sub

    'this is only needed to change the DensityCalculation if the user update the density count by typing the value
    Private Sub cboDensityCount_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboDensityCount.TextChanged
        ' Same density test, run when the count text is typed or cleared.
        If (cboDensityArea.Text <> "") And _
                (cboDensityCount.Text <> "") And _
                (cboDensityConversion.Text <> "") Then
            cbxDensityCalculation.Enabled = True
        Else
            cbxDensityCalculation.Enabled = False
        End If
    End Sub

    'this is only needed to change the DensityCalculation if the user update the density conversion by typing the value
    Private Sub cboDensityConversion_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboDensityConversion.TextChanged
        ' Same density test, run when the conversion text is typed or cleared.
        Try
            If (cboDensityArea.Text <> "") And _
                (cboDensityCount.Text <> "") And _
                (cboDensityConversion.Text <> "") Then
                cbxDensityCalculation.Enabled = True
            Else
                cbxDensityCalculation.Enabled = False
            End If
        Catch ex As Exception
            ErrorModule.ExceptionHandling.LogExceptionInHandler(ex, False)
        End Try
    End Sub

#End Region 'DENSITY

#Region "COVER"

    ''' <summary>
    ''' Handles selection changes in cboCoverSubSamp. Cover needs only two inputs, the sub-sample
    ''' and the field, with no conversion.
    ''' </summary>
    Private Sub cboCoverSA1Field_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboCoverSubSamp.SelectedIndexChanged
        Try
            ' Enables the cover checkbox only when both combo boxes hold text. If either is empty,
            ' the checkbox is disabled but its checked state is left unchanged.
            If (cboCoverSubSamp.Text <> "") And _
             (cboCoverField.Text <> "") Then
                cbxCoverCalculation.Enabled = True
            Else
                cbxCoverCalculation.Enabled = False
            End If
        Catch ex As Exception
            ErrorModule.ExceptionHandling.LogExceptionInHandler(ex, False)
        End Try
    End Sub

    ''' <summary>
    ''' Runs the same two-input cover test when the field selection changes.
    ''' </summary>
    Private Sub cboCoverField_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboCoverField.SelectedIndexChanged
        Try
            If (cboCoverSubSamp.Text <> "") And _
              (cboCoverField.Text <> "") Then
                cbxCoverCalculation.Enabled = True
            Else
                cbxCoverCalculation.Enabled = False
            End If
        Catch ex As Exception
            ErrorModule.ExceptionHandling.LogExceptionInHandler(ex, False)
        End Try
    End Sub

    'this is only needed to change the CoverCalculation if the user update the cover sa1 by typing the value
    Private Sub cboCoverSA1_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboCoverSubSamp.TextChanged
        ' Repeats the cover test when the sub-sample is typed rather than picked.
        Try
            If (cboCoverSubSamp.Text <> "") And _
              (cboCoverField.Text <> "") Then
                cbxCoverCalculation.Enabled = True
            Else
                cbxCoverCalculation.Enabled = False
            End If
        Catch ex As Exception
            ErrorModule.ExceptionHandling.LogExceptionInHandler(ex, False)
        End Try
    End Sub

    'this is only needed to change the CoverCalculation if the user update the cover field by typing the value
    Private Sub cboCoverField_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboCoverField.TextChanged
        ' Repeats the cover test when the field is typed rather than picked.
        Try
            If (cboCoverSubSamp.Text <> "") And _
              (cboCoverField.Text <> "") Then
                cbxCoverCalculation.Enabled = True
            Else
                cbxCoverCalculation.Enabled = False
            End If
        Catch ex As Exception
            ErrorModule.ExceptionHandling.LogExceptionInHandler(ex, False)
        End Try
    End Sub
#End Region 'COVER

#Region "FREQUENCY"

    ''' <summary>
    ''' Frequency uses the same two-input rule as cover: the sub-sample and the field must both hold
    ''' text.
    ''' </summary>
    Private Sub cboFrequencySA1Field_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        Try
            ' The checkbox is enabled only when both texts are non-empty. For example, a chosen
            ' field with an empty sub-sample leaves it disabled.
            If (cboFrequencySubSamp.Text <> "") And _
             (cboFrequencyField.Text <> "") Then
                cbxFrequencyCalculation.Enabled = True
            Else
                cbxFrequencyCalculation.Enabled = False
            End If
        Catch ex As Exception
            ErrorModule.ExceptionHandling.LogExceptionInHandler(ex, False)
        End Try
    End Sub

    ''' <summary>
    ''' Runs the same frequency test when the field selection changes.
    ''' </summary>
    Private Sub cboFrequencyField_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboFrequencyField.SelectedIndexChanged
        Try
            If (cboFrequencySubSamp.Text <> "") And _
              (cboFrequencyField.Text <> "") Then
                cbxFrequencyCalculation.Enabled = True
            Else
                cbxFrequencyCalculation.Enabled = False
            End If
        Catch ex As Exception
            ErrorModule.ExceptionHandling.LogExceptionInHandler(ex, False)
        End Try
    End Sub

    'this is only needed to change the FrequencyCalculation if the user update the frequency sa1 by typing the value
    Private Sub cboFrequencySA1_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        ' Typed-text version of the frequency test for the sub-sample combo box.
        Try
            If (cboFrequencySubSamp.Text <> "") And _
              (cboFrequencyField.Text <> "") Then
                cbxFrequencyCalculation.Enabled = True
            Else
                cbxFrequencyCalculation.Enabled = False
            End If
        Catch ex As Exception
            ErrorModule.ExceptionHandling.LogExceptionInHandler(ex, False)
        End Try
    End Sub

    'this is only needed to change the FrequencyCalculation if the user update the frequency field by typing the value
    Private Sub cboFrequencyField_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboFrequencyField.TextChanged
        ' Typed-text version of the frequency test for the field combo box.
        Try
            If (cboFrequencySubSamp.Text <> "") And _
              (cboFrequencyField.Text <> "") Then
                cbxFrequencyCalculation.Enabled = True
            Else
                cbxFrequencyCalculation.Enabled = False
            End If
        Catch ex As Exception
            ErrorModule.ExceptionHandling.LogExceptionInHandler(ex, False)
        End Try
    End Sub
#End Region 'FREQUENCY

#Region "BASALAREA"

    ''' <summary>
    ''' Handles selection changes in cboBasalAreaPlotArea. Basal area, like density, needs three
    ''' inputs: the plot area, the field and the conversion.
    ''' </summary>
    Private Sub cboBasalAreaSA1Field_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboBasalAreaPlotArea.SelectedIndexChanged
        Try
            ' All three texts must be non-empty before the basal area checkbox can be enabled.
            ' With plot area and field set but the conversion blank, the checkbox stays disabled.
            If (cboBasalAreaPlotArea.Text <> "") And _
             (cboBasalAreaField.Text <> "") And _
             (cboBasalAreaConversion.Text <> "") Then
                cbxBasalAreaCalculation.Enabled = True
            Else
                cbxBasalAreaCalculation.Enabled = False
            End If
        Catch ex As Exception
            ErrorModule.ExceptionHandling.LogExceptionInHandler(ex, False)
        End Try
    End Sub

    ''' <summary>
    ''' Runs the same three-input basal area test when the field selection changes.
    ''' </summary>
    Private Sub cboBasalAreaField_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboBasalAreaField.SelectedIndexChanged
        Try
            If (cboBasalAreaPlotArea.Text <> "") And _
               (cboBasalAreaField.Text <> "") And _
               (cboBasalAreaConversion.Text <> "") Then
                cbxBasalAreaCalculation.Enabled = True
            Else
                cbxBasalAreaCalculation.Enabled = False
            End If
        Catch ex As Exception
            ErrorModule.ExceptionHandling.LogExceptionInHandler(ex, False)
        End Try
    End Sub

    ''' <summary>
    ''' Runs the same basal area test when the conversion selection changes.
    ''' </summary>
    Private Sub cboBasalAreaConversion_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboBasalAreaConversion.SelectedIndexChanged
        Try
            If (cboBasalAreaPlotArea.Text <> "") And _
               (cboBasalAreaField.Text <> "") And _
               (cboBasalAreaConversion.Text <> "") Then
                cbxBasalAreaCalculation.Enabled = True
            Else
                cbxBasalAreaCalculation.Enabled = False
            End If
        Catch ex As Exception
            ErrorModule.ExceptionHandling.LogExceptionInHandler(ex, False)
        End Try
    End Sub

    'this is only needed to change the BasalAreaCalculation if the user update the basal are sa1 by typing the value
    Private Sub cboBasalAreaSA1_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboBasalAreaPlotArea.TextChanged
        ' Typed-text version of the basal area test for the plot area combo box.
        Try
            If (cboBasalAreaPlotArea.Text <> "") And _
              (cboBasalAreaField.Text <> "") And _
              (cboBasalAreaConversion.Text <> "") Then
                cbxBasalAreaCalculation.Enabled = True
            Else
                cbxBasalAreaCalculation.Enabled = False
            End If
        Catch ex As Exception
            ErrorModule.ExceptionHandling.LogExceptionInHandler(ex, False)
        End Try
    End Sub

    'this is only needed to change the BasalAreaCalculation if the user update the basal area field by typing the value
    Private Sub cboBasalAreaField_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboBasalAreaField.TextChanged
        ' Typed-text version of the basal area test for the field combo box.
        Try
            If (cboBasalAreaPlotArea.Text <> "") And _
               (cboBasalAreaField.Text <> "") And _
               (cboBasalAreaConversion.Text <> "") Then
                cbxBasalAreaCalculation.Enabled = True
            Else
                cbxBasalAreaCalculation.Enabled = False
            End If
        Catch ex As Exception
            ErrorModule.ExceptionHandling.LogExceptionInHandler(ex, False)
        End Try
    End Sub

    'this is only needed to change the BasalAreaCalculation if the user update the basal area conversion by typing the value
    Private Sub cboBasalAreaConversion_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboBasalAreaConversion.TextChanged
        ' Typed-text version of the basal area test for the conversion combo box. Clearing it
        ' disables the checkbox without unchecking it.
        Try
            If (cboBasalAreaPlotArea.Text <> "") And _
               (cboBasalAreaField.Text <> "") And _
               (cboBasalAreaConversion.Text <> "") Then
                cbxBasalAreaCalculation.Enabled = True
            Else
                cbxBasalAreaCalculation.Enabled = False
            End If
        Catch ex As Exception
            ErrorModule.ExceptionHandling.LogExceptionInHandler(ex, False)
        End Try
    End Sub

#End Region 'BASALAREA

End Class
End Namespace
