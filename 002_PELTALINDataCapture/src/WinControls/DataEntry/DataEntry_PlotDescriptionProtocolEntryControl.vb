' Designer-side part of a data entry control derived from the shared builder control, holding its
' sample event, protocol, method and connection fields and releasing designer components on
' disposal.
Namespace WinControls.DataEntry
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class DataEntry_PlotDescriptionProtocolEntryControl
    Inherits PELTALIN.ClassLibrary.WinControls.AbstractBuilderControl

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Dim _SampleEventRow As PELTALIN.DataAccessModule.PELTALINDataAccess.PELTALINDataSet.SampleEventRow
    Dim _ProtocolRow As PELTALIN.DataAccessModule.ProtocolManagerDataAccess.PMDataSet.ProtocolRow

    Dim _PDInfoTableAdapter As PELTALIN.DataAccessModule.PELTALINDataAccess.DataTableTableAdapter
    Dim _PDInfoMethodRow As PELTALIN.DataAccessModule.ProtocolManagerDataAccess.PMDataSet.MethodRow

    Dim _Connection As IDbConnection

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' Components are released only on explicit disposal, and only when a container exists.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Runs in Finally so base cleanup happens even if disposing the components throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub
End Class
End Namespace
