' Designer half of a data-entry user control built on the shared builder control base, declaring a
' split container with two panels, private fields for a sample event row, a protocol row and
' method row, a table adapter and a database connection, and the dispose override.
Option Strict On
Option Explicit On
Option Infer Off

Imports PELTALIN.ClassLibrary
Imports PELTALIN.ClassLibrary.WinControls.ProtocolBuilders
Imports PELTALIN.DataAccessModule

Namespace WinControls.DataEntry

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class DataEntry_FireBehaviorProtocolEntryControl
    Inherits ClassLibrary.WinControls.AbstractBuilderControl

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block runs the base class dispose even if disposing the component container
        ' throws.
        Try
            ' The container is disposed only on an explicit Dispose call, and is skipped when it
            ' was never created.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub
    'Required by the Component Designer
    Private components As System.ComponentModel.IContainer
    Friend WithEvents spltVertFuelMoist As System.Windows.Forms.SplitContainer
    Friend WithEvents pnlFuelMoist1 As System.Windows.Forms.Panel
    Friend WithEvents pnlFuelMoist2 As System.Windows.Forms.Panel

    Private _SampleEventRow As PELTALINDataAccess.PELTALINDataSet.SampleEventRow
    Private _ProtocolRow As ProtocolManagerDataAccess.PMDataSet.ProtocolRow
    Private _FBInfoTableAdapter As PELTALINDataAccess.DataTableTableAdapter
    Private _FBInfoMethodRow As ProtocolManagerDataAccess.PMDataSet.MethodRow

    Private _Connection As IDbConnection

End Class

End Namespace
