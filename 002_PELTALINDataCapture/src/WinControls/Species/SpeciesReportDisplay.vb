' Shows a local Report Viewer report for one species table, titled either for all local species or
' for a named pick list. Each constructor only stores the embedded report resource, the table, its
' owning data set and the optional pick list name. The Load handler then sets the title, points
' the viewer at the report and binds the table as its only data source.
Imports PELTALIN.ErrorModule
Imports Microsoft.Reporting.WinForms

Namespace WinControls.Species
Public Class SpeciesReportDisplay

    Private _ReportEmbeddedResource As String
    Private _PELTALINSpeciesDataset As FFIspeciesDataSet
    Private _DataTable As DataTable
    Private _PickListName As String

    Public Sub New(ByVal ReportEmbeddedResource As String, ByVal WorkingTable As DataTable, _
                   ByVal PickListName As String)
        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Try
            'Save the parameters for binding to occur
            _ReportEmbeddedResource = ReportEmbeddedResource
            ' The table must belong to an FFIspeciesDataSet; otherwise DirectCast throws, the
            ' error is logged, and the fields set after this line stay unset.
            _PELTALINSpeciesDataset = DirectCast(WorkingTable.DataSet, FFIspeciesDataSet)
            _DataTable = WorkingTable
            _PickListName = PickListName
        Catch ex As Exception
            ExceptionHandling.LogExceptionFromFormLaunch(ex, False)
        End Try
    End Sub

    Public Sub New(ByVal ReportEmbeddedResource As String, ByVal WorkingTable As DataTable)
        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Try
            'Save the parameters for binding to occur
            _ReportEmbeddedResource = ReportEmbeddedResource
            _PELTALINSpeciesDataset = DirectCast(WorkingTable.DataSet, FFIspeciesDataSet)
            _DataTable = WorkingTable
            ' A Nothing pick list name makes Load use the all-species title.
            _PickListName = Nothing
        Catch ex As Exception
            ExceptionHandling.LogExceptionFromFormLaunch(ex, False)
        End Try
    End Sub

    Private Sub Reports_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Dim Source As New ReportDataSource

        Try
            If _PickListName Is Nothing Then
                Me.Text = "All Local Species Report"
            Else
                Me.Text = _PickListName & " Picklist Species Report"
            End If

            rView.LocalReport.ReportEmbeddedResource = _ReportEmbeddedResource

            ' The source name, the data set name and table name joined by an underscore, must
            ' match the data set name inside the report definition for the table to bind.
            Source.Name = _PELTALINSpeciesDataset.DataSetName & "_" & _DataTable.TableName
            Source.Value = _DataTable
            rView.LocalReport.DataSources.Add(Source)
            rView.LocalReport.DisplayName = _PickListName

            rView.RefreshReport()

        Catch ex As Exception
            ExceptionHandling.LogExceptionFromFormLaunch(ex, False)
        End Try

    End Sub
End Class
End Namespace
