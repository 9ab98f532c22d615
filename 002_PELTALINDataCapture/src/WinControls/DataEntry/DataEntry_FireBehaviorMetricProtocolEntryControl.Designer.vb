Namespace WinControls.DataEntry
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class DataEntry_FireBehaviorMetricProtocolEntryControl
    Inherits PELTALIN.ClassLibrary.WinControls.AbstractBuilderControl

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents BindingNavigatorCountItem As System.Windows.Forms.ToolStripLabel
    Friend WithEvents BindingNavigatorAddNewItem As System.Windows.Forms.ToolStripButton
    Friend WithEvents bindNavFBInfoMetricMethAttr As System.Windows.Forms.BindingNavigator
    Friend WithEvents BindingNavigatorDeleteItem As System.Windows.Forms.ToolStripButton
    Friend WithEvents BindingNavigatorMoveFirstItem As System.Windows.Forms.ToolStripButton
    Friend WithEvents BindingNavigatorMovePreviousItem As System.Windows.Forms.ToolStripButton
    Friend WithEvents BindingNavigatorSeparator As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents BindingNavigatorPositionItem As System.Windows.Forms.ToolStripTextBox
    Friend WithEvents BindingNavigatorSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents BindingNavigatorMoveNextItem As System.Windows.Forms.ToolStripButton
    Friend WithEvents BindingNavigatorMoveLastItem As System.Windows.Forms.ToolStripButton
    Friend WithEvents BindingNavigatorSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents lblMainToolBarSeparator1 As TD.SandBar.LabelItem
    Friend WithEvents lblMainToolBarSeparator2 As TD.SandBar.LabelItem
    Friend WithEvents lblMainToolBarSeparator3 As TD.SandBar.LabelItem
    Friend WithEvents lblMainToolBarSeparator4 As TD.SandBar.LabelItem
    Friend WithEvents mnbSave As TD.SandBar.ButtonItem
    Friend WithEvents mnbCancel As TD.SandBar.ButtonItem
    Friend WithEvents pnlLocDesc As System.Windows.Forms.Panel
    Friend WithEvents chkVisited As System.Windows.Forms.CheckBox
    Friend WithEvents lblVisited As System.Windows.Forms.Label
    Friend WithEvents btnBeginCollection As TD.SandBar.ButtonItem
    Friend WithEvents mnbDelete As TD.SandBar.ButtonItem
    Friend WithEvents spltVertDateTime As System.Windows.Forms.SplitContainer
    Friend WithEvents spltVertNameDate As System.Windows.Forms.SplitContainer
    Friend WithEvents spltVertNameRefId As System.Windows.Forms.SplitContainer
    Friend WithEvents _FBInfoMetricMethodBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents _FBInfoMetricSampleBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents ErrorProvider As System.Windows.Forms.ErrorProvider
    Friend WithEvents pnlFireBehaveUV As System.Windows.Forms.Panel
    Friend WithEvents pnlBurnCondFuelMoist As System.Windows.Forms.Panel
    Friend WithEvents spltVertMethAttr As System.Windows.Forms.SplitContainer
    Friend WithEvents gbxLocationInfo As System.Windows.Forms.GroupBox
    Friend WithEvents spltVertLoc1 As System.Windows.Forms.SplitContainer
    Friend WithEvents pnlLoc1 As System.Windows.Forms.Panel
    Friend WithEvents spltVertLoc2 As System.Windows.Forms.SplitContainer
    Friend WithEvents pnlLoc2 As System.Windows.Forms.Panel
    Friend WithEvents spltVertLoc3 As System.Windows.Forms.SplitContainer
    Friend WithEvents pnlLoc3 As System.Windows.Forms.Panel
    Friend WithEvents pnlLoc4 As System.Windows.Forms.Panel
    Friend WithEvents pnlNameRefId As System.Windows.Forms.Panel
    Friend WithEvents pnlFireId As System.Windows.Forms.Panel
    Friend WithEvents pnlBindNav As System.Windows.Forms.Panel
    Friend WithEvents pnlVisited As System.Windows.Forms.Panel
    Friend WithEvents pnlDate As System.Windows.Forms.Panel
    Friend WithEvents pnlTime As System.Windows.Forms.Panel
    Friend WithEvents pnlName As System.Windows.Forms.Panel
    Friend WithEvents pnlRefId As System.Windows.Forms.Panel
    Friend WithEvents btnClearMethod As TD.SandBar.ButtonItem
    Friend WithEvents spltVertSampAttr As System.Windows.Forms.SplitContainer
    Friend WithEvents pnlSampAttr As System.Windows.Forms.Panel
    Friend WithEvents pnlSampAttr1 As System.Windows.Forms.Panel
    Friend WithEvents spltVertMethAttr1 As System.Windows.Forms.SplitContainer
    Friend WithEvents gbxFireBehave As System.Windows.Forms.GroupBox
    Friend WithEvents spltVertFireBehave As System.Windows.Forms.SplitContainer
    Friend WithEvents pnlFireBehave1 As System.Windows.Forms.Panel
    Friend WithEvents pnlFireBehave2 As System.Windows.Forms.Panel
    Friend WithEvents gbxComments As System.Windows.Forms.GroupBox
    Friend WithEvents gbxUVar As System.Windows.Forms.GroupBox
    Friend WithEvents spltVertUvar1 As System.Windows.Forms.SplitContainer
    Friend WithEvents pnlUVar1 As System.Windows.Forms.Panel
    Friend WithEvents pnlUVar2 As System.Windows.Forms.Panel
    Friend WithEvents gbxBurnCond As System.Windows.Forms.GroupBox
    Friend WithEvents spltVertBurnCond As System.Windows.Forms.SplitContainer
    Friend WithEvents pnlBurnCond1 As System.Windows.Forms.Panel
    Friend WithEvents pnlBurnCond2 As System.Windows.Forms.Panel
    Friend WithEvents gbxFuelMoist As System.Windows.Forms.GroupBox
    Friend WithEvents spltVertFuelMoist As System.Windows.Forms.SplitContainer
    Friend WithEvents pnlFuelMoist1 As System.Windows.Forms.Panel
    Friend WithEvents pnlFuelMoist2 As System.Windows.Forms.Panel

    Private _SampleEventRow As PELTALIN.DataAccessModule.PELTALINDataAccess.PELTALINDataSet.SampleEventRow
    Private _ProtocolRow As PELTALIN.DataAccessModule.ProtocolManagerDataAccess.PMDataSet.ProtocolRow
    Private _FBInfoMetricTableAdapter As PELTALIN.DataAccessModule.PELTALINDataAccess.DataTableTableAdapter
    Private _FBInfoMetricMethodRow As PELTALIN.DataAccessModule.ProtocolManagerDataAccess.PMDataSet.MethodRow
    Private _Connection As System.Data.IDbConnection

End Class
End Namespace
