' Shows one radio button per sample event row, labeled with its date and monitoring status for the
' given project unit, and exposes the last checked row through SelectedSampleEventRow. The
' constructor stores both arguments before building the buttons, because CreateRadioButtons reads
' them.
Imports PELTALIN.DataAccessModule

Public Class PreviousSampleEvents

    Private _rows As PELTALINDataAccess.PELTALINDataSet.SampleEventRow()
    Private _selectedRow As PELTALINDataAccess.PELTALINDataSet.SampleEventRow
    Private _ProjectUnit_GUID As Guid

    Public ReadOnly Property SelectedSampleEventRow() As PELTALINDataAccess.PELTALINDataSet.SampleEventRow
        Get
            Return _selectedRow
        End Get
    End Property

    Public Sub New(ByRef SampleEventRows As PELTALINDataAccess.PELTALINDataSet.SampleEventRow(), ByVal ProjectUnit_GUID As Guid)
        _rows = SampleEventRows
        _ProjectUnit_GUID = ProjectUnit_GUID
        InitializeComponent()
        CreateRadioButtons()
    End Sub

    Private Sub RadioClicked(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim rb As RadioButton
        rb = CType(sender, RadioButton)

        If rb.Checked Then
            ' Tag holds the row set in CreateRadioButtons, so the selection is that row itself.
            _selectedRow = rb.Tag
        End If
    End Sub

    Private Sub CreateRadioButtons()
        For Each row As PELTALINDataAccess.PELTALINDataSet.SampleEventRow In _rows
            Dim rb As New RadioButton
            rb.Text = row.SampleEvent_Date.ToString("yyyy/MM/dd") & row.GetMonitoringStatus(_ProjectUnit_GUID)
            rb.Tag = row
            rb.Padding = New Padding(5, 3, 5, 3)
            AddHandler rb.Click, AddressOf RadioClicked
            pnlSampleEvents.Controls.Add(rb)
            ' Bringing each new button to the front before docking it to the top makes the buttons
            ' appear top to bottom in the order of _rows.
            rb.BringToFront()
            rb.Dock = DockStyle.Top
        Next
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.Close()
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        ' After Cancel, SelectedSampleEventRow returns Nothing even if a button was checked.
        _selectedRow = Nothing
        Me.Close()
    End Sub
End Class
