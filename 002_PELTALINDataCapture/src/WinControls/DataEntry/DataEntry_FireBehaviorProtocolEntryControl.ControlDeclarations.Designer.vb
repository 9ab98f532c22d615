Namespace WinControls.DataEntry
    Partial Class DataEntry_FireBehaviorProtocolEntryControl
        Inherits PELTALIN.ClassLibrary.WinControls.AbstractBuilderControl

        Friend WithEvents lblMainToolBarSeparator1 As TD.SandBar.LabelItem
        Friend WithEvents lblMainToolBarSeparator2 As TD.SandBar.LabelItem
        Friend WithEvents lblMainToolBarSeparator3 As TD.SandBar.LabelItem
        Friend WithEvents lblMainToolBarSeparator4 As TD.SandBar.LabelItem
        Protected WithEvents tbrDetail As TD.SandBar.ToolBar
        Friend WithEvents mnbSave As TD.SandBar.ButtonItem
        Friend WithEvents mnbCancel As TD.SandBar.ButtonItem
        Friend WithEvents mnbDelete As TD.SandBar.ButtonItem
        Friend WithEvents btnBeginCollection As TD.SandBar.ButtonItem
        Friend WithEvents pnlVisited As System.Windows.Forms.Panel
        Friend WithEvents chkVisited As System.Windows.Forms.CheckBox
        Friend WithEvents lblVisited As System.Windows.Forms.Label
        Friend WithEvents pnlFireId As System.Windows.Forms.Panel
        Friend WithEvents pnlBindNav As System.Windows.Forms.Panel
        Friend WithEvents bindNavFBInfoMethAttr As System.Windows.Forms.BindingNavigator
        Friend WithEvents BindingNavigatorAddNewItem As System.Windows.Forms.ToolStripButton
        Friend WithEvents BindingNavigatorCountItem As System.Windows.Forms.ToolStripLabel
        Friend WithEvents BindingNavigatorDeleteItem As System.Windows.Forms.ToolStripButton
        Friend WithEvents BindingNavigatorMoveFirstItem As System.Windows.Forms.ToolStripButton
        Friend WithEvents BindingNavigatorMovePreviousItem As System.Windows.Forms.ToolStripButton
        Friend WithEvents BindingNavigatorSeparator As System.Windows.Forms.ToolStripSeparator
        Friend WithEvents BindingNavigatorPositionItem As System.Windows.Forms.ToolStripTextBox
        Friend WithEvents BindingNavigatorSeparator1 As System.Windows.Forms.ToolStripSeparator
        Friend WithEvents BindingNavigatorMoveNextItem As System.Windows.Forms.ToolStripButton
        Friend WithEvents BindingNavigatorMoveLastItem As System.Windows.Forms.ToolStripButton
        Friend WithEvents BindingNavigatorSeparator2 As System.Windows.Forms.ToolStripSeparator
        Friend WithEvents ErrorProvider As System.Windows.Forms.ErrorProvider
        Friend WithEvents _FBInfoSampleBindingSource As System.Windows.Forms.BindingSource
        Friend WithEvents _FBInfoMethodBindingSource As System.Windows.Forms.BindingSource
        Friend WithEvents pnlNameRefId As System.Windows.Forms.Panel
        Friend WithEvents spltVertNameDate As System.Windows.Forms.SplitContainer
        Friend WithEvents spltVertDateTime As System.Windows.Forms.SplitContainer
        Friend WithEvents pnlDate As System.Windows.Forms.Panel
        Friend WithEvents pnlTime As System.Windows.Forms.Panel
        Friend WithEvents spltVertNameRefId As System.Windows.Forms.SplitContainer
        Friend WithEvents pnlName As System.Windows.Forms.Panel
        Friend WithEvents pnlRefId As System.Windows.Forms.Panel
        Friend WithEvents btnClearMethod As TD.SandBar.ButtonItem
        Friend WithEvents spltVertSampAttr As System.Windows.Forms.SplitContainer
        Friend WithEvents pnlSampAttr As System.Windows.Forms.Panel
        Friend WithEvents pnlSampAttr1 As System.Windows.Forms.Panel
        Friend WithEvents gbxLocationInfo As System.Windows.Forms.GroupBox
        Friend WithEvents spltVertLoc1 As System.Windows.Forms.SplitContainer
        Friend WithEvents pnlLoc1 As System.Windows.Forms.Panel
        Friend WithEvents spltVertLoc2 As System.Windows.Forms.SplitContainer
        Friend WithEvents pnlLoc2 As System.Windows.Forms.Panel
        Friend WithEvents spltVertLoc3 As System.Windows.Forms.SplitContainer
        Friend WithEvents pnlLoc3 As System.Windows.Forms.Panel
        Friend WithEvents pnlLoc4 As System.Windows.Forms.Panel
        Friend WithEvents pnlLocDesc As System.Windows.Forms.Panel
        Friend WithEvents pnlFireBehaveUV As System.Windows.Forms.Panel
        Friend WithEvents spltVert As System.Windows.Forms.SplitContainer
        Friend WithEvents gbxFireBehavior As System.Windows.Forms.GroupBox
        Friend WithEvents spltVertFireBehave As System.Windows.Forms.SplitContainer
        Friend WithEvents pnlFireBehave1 As System.Windows.Forms.Panel
        Friend WithEvents pnlFireBehave2 As System.Windows.Forms.Panel
        Friend WithEvents gbxComments As System.Windows.Forms.GroupBox
        Friend WithEvents gbxUvar As System.Windows.Forms.GroupBox
        Friend WithEvents spltVertUvar As System.Windows.Forms.SplitContainer
        Friend WithEvents pnlUvar1 As System.Windows.Forms.Panel
        Friend WithEvents pnlUvar2 As System.Windows.Forms.Panel
        Friend WithEvents pnlBurnCondFuelMoist As System.Windows.Forms.Panel
        Friend WithEvents splVertBurnCondFuelMoist As System.Windows.Forms.SplitContainer
        Friend WithEvents gbxBurnCond As System.Windows.Forms.GroupBox
        Friend WithEvents spltVertBurnCond As System.Windows.Forms.SplitContainer
        Friend WithEvents pnlBurnCond1 As System.Windows.Forms.Panel
        Friend WithEvents pnlBurnCond2 As System.Windows.Forms.Panel
        Friend WithEvents gbxFuelMoisture As System.Windows.Forms.GroupBox
    End Class

End Namespace
