Imports PELTALIN.ErrorModule

Namespace WinControls.BaseControls
    ''' <summary>
    ''' Toolbox tool "Calculate CBI Summary Statistics": recalculates the composite burn index sums
    ''' and means of every sample event (the data instance's CalculateCbiSumFields).
    ''' </summary>
    Public Class CalculateCBISummaryStats
        Inherits UserControl

        Private WithEvents btnCalculate As New Button With {.Text = "Calculate CBI Summary Statistics", .AutoSize = True, .Location = New Point(8, 8)}

        Public Sub New()
            Me.Controls.Add(btnCalculate)
        End Sub

        Private Sub btnCalculate_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnCalculate.Click
            Try
                Cursor.Current = Cursors.WaitCursor
                My.Application.CurrentPELTALINDataInstance.CalculateCbiSumFields(My.Application.gbl_AuditingEnabled)
                Cursor.Current = Cursors.Default
                MsgBox("The CBI summary statistics have been calculated.", MsgBoxStyle.Information, "Calculate CBI Summary Statistics")
            Catch ex As Exception
                ExceptionHandling.LogExceptionInHandler(ex, False)
            End Try
        End Sub
    End Class
End Namespace
