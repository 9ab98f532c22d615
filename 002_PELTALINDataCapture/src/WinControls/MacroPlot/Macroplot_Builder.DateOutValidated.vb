' Copies the date-out text box into the MacroPlot_DateOut column of the binding source's current
' row once the box has validated. Blank text stores DBNull, text that parses stores the date, and
' text that fails to parse leaves the column as it was and returns focus to the box.
Imports PELTALIN.DataCapture.DataAccessLayer
Imports PELTALIN.DataCapture.DataAccessLayer.MacroPlot
Imports PELTALIN.DataCapture.DAL
Imports PELTALIN.DataCapture.Utility
Imports PELTALIN.DataCapture.WinControls.Controls
Imports Eyefinder

Namespace WinControls.MacroPlot
Partial Public Class Macroplot_Builder
    Inherits PELTALIN.ClassLibrary.WinControls.AbstractBuilderControl

    Private Sub txtDateOut_Validated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtDateOut.Validated
        Dim rowView As DataRowView = Me.MacroPlotBindingSource.Current

        If String.IsNullOrEmpty(txtDateOut.Text) = True Then
            rowView.Row("MacroPlot_DateOut") = DBNull.Value
        Else
            Try
                ' Date.Parse reads the text using the current culture, so "03/04/2020" may give
                ' March or April depending on regional settings.
                Dim thisDate As Date = Date.Parse(txtDateOut.Text)
                rowView.Row("MacroPlot_DateOut") = thisDate
            Catch ex As Exception
                txtDateOut.Focus()
            End Try
        End If

    End Sub

End Class
End Namespace
