Imports PELTALIN.DataCapture.WinControls
Imports PELTALIN.DataAccessModule.PELTALINDataAccess.PELTALINDataSet
Imports PELTALIN.DataAccessModule.ProtocolManagerDataAccess.PMDataSet
Imports PELTALIN.DataAccessModule.ProtocolManagerDataAccess

Namespace WinControls.DataEntry
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class DataEntry_PlotDescriptionMetricProtocolEntryControl
    Inherits PELTALIN.ClassLibrary.WinControls.AbstractBuilderControl

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' When disposing is False the call comes from the finalizer, so other managed objects
            ' must not be touched then; components stays Nothing if no tray components were added.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Runs in Finally so the base control still releases its handle and child controls
            ' even if disposing the container throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

    ''' <summary>
    ''' These fields hold the state of the edit and are Nothing until assigned.
    ''' </summary>
    Private _SampleEventRow As SampleEventRow
    Private _ProtocolRow As PMDataSet.ProtocolRow
    ''' <summary>
    ''' Typed as the general DataTableTableAdapter rather than a table-specific adapter.
    ''' </summary>
    Private _PDInfoMetricTableAdapter As PELTALIN.DataAccessModule.PELTALINDataAccess.DataTableTableAdapter
    Private _PDInfoMetricMethodRow As PMDataSet.MethodRow
    Private _Connection As System.Data.IDbConnection

End Class
End Namespace
