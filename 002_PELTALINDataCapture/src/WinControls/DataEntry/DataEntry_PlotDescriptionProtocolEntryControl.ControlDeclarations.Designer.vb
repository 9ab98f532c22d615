Namespace WinControls.DataEntry
Partial Class DataEntry_PlotDescriptionProtocolEntryControl
    Inherits PELTALIN.ClassLibrary.WinControls.AbstractBuilderControl

    Friend WithEvents gbxVegComp As System.Windows.Forms.GroupBox
    Friend WithEvents spltVertVegComp As System.Windows.Forms.SplitContainer
    Friend WithEvents pnlVegComp1 As System.Windows.Forms.Panel
    Friend WithEvents pnlVegComp2 As System.Windows.Forms.Panel
    Friend WithEvents pnlShrubHerbCov2 As System.Windows.Forms.Panel
    Friend WithEvents pnlShrubHerbCov1 As System.Windows.Forms.Panel
    Friend WithEvents pnlMethAttr1 As System.Windows.Forms.Panel
    Friend WithEvents spltVertMethAttr1 As System.Windows.Forms.SplitContainer
    Friend WithEvents gbxLFGeol As System.Windows.Forms.GroupBox
    Friend WithEvents spltVertLFGeol As System.Windows.Forms.SplitContainer
    Friend WithEvents pnlLFGeol1 As System.Windows.Forms.Panel
    Friend WithEvents pnlLFGeol2 As System.Windows.Forms.Panel
    Friend WithEvents gbxTreeCover As System.Windows.Forms.GroupBox
    Friend WithEvents spltVertTreeCov As System.Windows.Forms.SplitContainer
    Friend WithEvents pnlTreeCov1 As System.Windows.Forms.Panel
    Friend WithEvents pnlTreeCov2 As System.Windows.Forms.Panel
    Friend WithEvents spltVertShrubHerbCov As System.Windows.Forms.SplitContainer
    Friend WithEvents pnlFire1 As System.Windows.Forms.Panel
    Friend WithEvents spltVertFire As System.Windows.Forms.SplitContainer
    Friend WithEvents pnlFire2 As System.Windows.Forms.Panel
    Friend WithEvents gbxFireFuels As System.Windows.Forms.GroupBox
    Friend WithEvents gbxShrubHerbCover As System.Windows.Forms.GroupBox
    Friend WithEvents spltVertMethAttr2 As System.Windows.Forms.SplitContainer
    Friend WithEvents pnlMethAtrr2 As System.Windows.Forms.Panel
    Friend WithEvents pnlVisited As System.Windows.Forms.Panel
    Friend WithEvents chkVisited As System.Windows.Forms.CheckBox
    Friend WithEvents lblVisited As System.Windows.Forms.Label
    Friend WithEvents _PDInfoMethodBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents _PDInfoSampleBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents ErrorProvider As System.Windows.Forms.ErrorProvider
    Friend WithEvents pnlPDData As System.Windows.Forms.Panel
    Friend WithEvents pnlMethAttr4 As System.Windows.Forms.Panel
    Friend WithEvents spltVertMethAttr4 As System.Windows.Forms.SplitContainer
    Friend WithEvents gbxPhotos As System.Windows.Forms.GroupBox
    Friend WithEvents spltVertPhotos As System.Windows.Forms.SplitContainer
    Friend WithEvents pnlPhoto1 As System.Windows.Forms.Panel
    Friend WithEvents pnlPhoto2 As System.Windows.Forms.Panel
    Friend WithEvents gbxComments As System.Windows.Forms.GroupBox
    Friend WithEvents pnlComments As System.Windows.Forms.Panel
    Friend WithEvents gbxUserVar As System.Windows.Forms.GroupBox
    Friend WithEvents spltVertUvar As System.Windows.Forms.SplitContainer
    Friend WithEvents pnlUVar1 As System.Windows.Forms.Panel
    Friend WithEvents pnlUVar2 As System.Windows.Forms.Panel
    Friend WithEvents pnlMethAttr3 As System.Windows.Forms.Panel
    Friend WithEvents spltVertMethAttr3 As System.Windows.Forms.SplitContainer
    Friend WithEvents gbxGroundCov As System.Windows.Forms.GroupBox
    Friend WithEvents spltVertGroundCov As System.Windows.Forms.SplitContainer
    Friend WithEvents pnlGroundCov1 As System.Windows.Forms.Panel
    Friend WithEvents pnlGroundCov2 As System.Windows.Forms.Panel
    Friend WithEvents pnlSampAttr As System.Windows.Forms.Panel
    Friend WithEvents spltVertSampAttr As System.Windows.Forms.SplitContainer
    Friend WithEvents pnlSA1 As System.Windows.Forms.Panel
    Friend WithEvents pnlSA2 As System.Windows.Forms.Panel

    Friend WithEvents lblMainToolBarSeparator1 As TD.SandBar.LabelItem
    Friend WithEvents lblMainToolBarSeparator2 As TD.SandBar.LabelItem
    Friend WithEvents lblMainToolBarSeparator3 As TD.SandBar.LabelItem
    Friend WithEvents lblMainToolBarSeparator4 As TD.SandBar.LabelItem
    Friend WithEvents mnbSave As TD.SandBar.ButtonItem
    Friend WithEvents mnbCancel As TD.SandBar.ButtonItem
    Friend WithEvents mnbDelete As TD.SandBar.ButtonItem
    Friend WithEvents btnBeginCollection As TD.SandBar.ButtonItem
    Friend WithEvents btnClearMethod As TD.SandBar.ButtonItem
    Protected WithEvents tbrDetail As TD.SandBar.ToolBar
End Class
End Namespace
