Imports PELTALIN.ErrorModule

Namespace WinControls.Species
    ''' <summary>
    ''' Toolbox tool "Admin. Unit Species Replacement": replaces one local species by another in the
    ''' data of every method in the administrative unit (the data instance's GlobalSpeciesReplacement).
    ''' </summary>
    Public Class GlobalSpeciesUtil
        Inherits UserControl

        ''' <summary>
        ''' These are drop-down lists, so only species from FillSpeciesList can be picked.
        ''' SelectedItem is then always a SpeciesReplacement.ListItem carrying the species GUID.
        ''' </summary>
        Private cboOldSpecies As New ComboBox With {.DropDownStyle = ComboBoxStyle.DropDownList, .Width = 300}
        Private cboNewSpecies As New ComboBox With {.DropDownStyle = ComboBoxStyle.DropDownList, .Width = 300}
        Private WithEvents btnReplace As New Button With {.Text = "Replace in all method data", .AutoSize = True}

        Public Sub New()
            Dim layout As New TableLayoutPanel With {.Dock = DockStyle.Top, .AutoSize = True, .ColumnCount = 2, .Padding = New Padding(8)}
            layout.Controls.Add(New Label With {.Text = "Species to replace:", .AutoSize = True}, 0, 0)
            layout.Controls.Add(cboOldSpecies, 1, 0)
            layout.Controls.Add(New Label With {.Text = "Replace with:", .AutoSize = True}, 0, 1)
            layout.Controls.Add(cboNewSpecies, 1, 1)
            layout.Controls.Add(btnReplace, 1, 2)
            layout.RowStyles.Add(New RowStyle(SizeType.AutoSize))
            Me.Controls.Add(layout)
            Try
                ' Both lists are filled once, at construction, from the local species present at
                ' that time. Nothing in this control fills them again.
                SpeciesReplacement.FillSpeciesList(cboOldSpecies)
                SpeciesReplacement.FillSpeciesList(cboNewSpecies)
            Catch ex As Exception
                ' A failure is logged, and the control is still shown, with whatever items were
                ' added before the error.
                ExceptionHandling.LogExceptionInFormNew(ex, False)
            End Try
        End Sub

        Private Sub btnReplace_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnReplace.Click
            Try
                ' The check covers Nothing selected in either list before the casts below, which
                ' would fail on Nothing.
                If cboOldSpecies.SelectedItem Is Nothing OrElse cboNewSpecies.SelectedItem Is Nothing Then
                    MsgBox("Choose both species.", MsgBoxStyle.Exclamation, "Species Replacement")
                    Return
                End If
                Dim oldGuid As Guid = CType(cboOldSpecies.SelectedItem, SpeciesReplacement.ListItem).Value
                Dim newGuid As Guid = CType(cboNewSpecies.SelectedItem, SpeciesReplacement.ListItem).Value
                ' Replacing a species by itself would change nothing, so the call is not made.
                If oldGuid = newGuid Then
                    MsgBox("The two species are the same.", MsgBoxStyle.Exclamation, "Species Replacement")
                    Return
                End If
                ' Any answer other than OK, including closing the box, leaves the data untouched.
                If MsgBox("Replace " & cboOldSpecies.Text & " with " & cboNewSpecies.Text & " in all method data of the administrative unit?", MsgBoxStyle.OkCancel, "Species Replacement") <> MsgBoxResult.Ok Then Return
                Cursor.Current = Cursors.WaitCursor
                ' The replacement covers every method of the current registration unit. The count
                ' returned is shown as is.
                Dim replaced As Integer = My.Application.CurrentPELTALINDataInstance.GlobalSpeciesReplacement(oldGuid, newGuid, My.Application.gbl_RegistrationUnitGUID)
                Cursor.Current = Cursors.Default
                MsgBox(replaced & " record(s) changed.", MsgBoxStyle.Information, "Species Replacement")
            Catch ex As Exception
                ExceptionHandling.LogExceptionInHandler(ex, False)
            End Try
        End Sub
    End Class
End Namespace
