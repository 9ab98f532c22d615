Imports PELTALIN.DataAccessModule.PELTALINDataAccess

Namespace WinControls.CandidatePlotReject
    ''' <summary>
    ''' Rejects a candidate plot of the project unit: OK marks the row rejected with the reason typed
    ''' (CandidatePlot_Reject, CandidatePlot_RejectWhy); Cancel leaves it as it was. The row is saved
    ''' with the project unit.
    ''' </summary>
    Public Class CandidatePlot_Reject
        Inherits System.Windows.Forms.Form

        ''' <summary>
        ''' OK writes into this row in place, and nothing in this form saves it, so the caller keeps
        ''' the row and decides when to save.
        ''' </summary>
        Private _CandidatePlotRow As PELTALINDataSet.CandidatePlotRow
        ''' <summary>
        ''' Declared WithEvents so btnOK_Click can handle its Click; its DialogResult of OK closes a
        ''' modal dialog after the click.
        ''' </summary>
        Private WithEvents btnOK As New Button With {.Name = "btnOK", .Text = "OK", .DialogResult = DialogResult.OK}
        Private txtRejectWhy As New TextBox With {.Name = "txtRejectWhy", .Multiline = True, .Dock = DockStyle.Fill, .ScrollBars = ScrollBars.Vertical}

        Public Sub New(ByVal CandidatePlotRow As PELTALINDataSet.CandidatePlotRow)
            _CandidatePlotRow = CandidatePlotRow
            Dim lblPrompt As New Label With {.Dock = DockStyle.Top, .Height = 36, .Padding = New Padding(3),
                                             .Text = "Why is candidate plot '" & CandidatePlotRow.CandidatePlot_Name & "' rejected?"}
            ' A reason already stored is shown for editing, so opening the dialog again does not
            ' lose it.
            If Not CandidatePlotRow.IsCandidatePlot_RejectWhyNull Then txtRejectWhy.Text = CandidatePlotRow.CandidatePlot_RejectWhy
            Dim btnCancel As New Button With {.Text = "Cancel", .DialogResult = DialogResult.Cancel}
            Dim pnlButtons As New FlowLayoutPanel With {.Dock = DockStyle.Bottom, .FlowDirection = FlowDirection.RightToLeft, .Height = 34}
            ' With right-to-left flow, Cancel goes on the far right and OK sits to its left.
            pnlButtons.Controls.AddRange(New Control() {btnCancel, btnOK})
            ' The Fill text box is added first so it is docked last and takes only the space the
            ' label and button panel leave.
            Me.Controls.Add(txtRejectWhy)
            Me.Controls.Add(lblPrompt)
            Me.Controls.Add(pnlButtons)
            Me.Text = "Reject Candidate Plot"
            Me.AcceptButton = btnOK
            Me.CancelButton = btnCancel
            Me.ClientSize = New Size(380, 180)
            Me.StartPosition = FormStartPosition.CenterParent
            Me.MinimizeBox = False
            Me.MaximizeBox = False
        End Sub

        Private Sub btnOK_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnOK.Click
            ' The row is marked rejected even when no reason is typed.
            _CandidatePlotRow.CandidatePlot_Reject = True
            ' A blank or spaces-only reason is stored as null; "  too steep " is stored as "too
            ' steep".
            If txtRejectWhy.Text.Trim = String.Empty Then
                _CandidatePlotRow.SetCandidatePlot_RejectWhyNull()
            Else
                _CandidatePlotRow.CandidatePlot_RejectWhy = txtRejectWhy.Text.Trim
            End If
        End Sub
    End Class
End Namespace
