Namespace WinControls.Querying
Partial Class QueryBuilder
    Inherits System.Windows.Forms.UserControl

    Friend WithEvents splitQueryData As System.Windows.Forms.SplitContainer
    Friend WithEvents tabcQueryBuilder As System.Windows.Forms.TabControl
    Friend WithEvents tabFilter As System.Windows.Forms.TabPage
    Friend WithEvents tabAdditionalData As System.Windows.Forms.TabPage
    Friend WithEvents tabClassify As System.Windows.Forms.TabPage
    Friend WithEvents tabGrouping As System.Windows.Forms.TabPage
    Friend WithEvents hdcSpecies As TD.Eyefinder.HeaderControl
    Friend WithEvents hdcSampleEvent As TD.Eyefinder.HeaderControl
    Friend WithEvents hdcFilterMacroplot As TD.Eyefinder.HeaderControl
    Friend WithEvents hdcFilterMethod As TD.Eyefinder.HeaderControl

    Friend WithEvents cboMethod_Protocol As System.Windows.Forms.ComboBox
    Friend WithEvents lstFilterMethod_Method As System.Windows.Forms.ListBox
    Friend WithEvents spltFilterMacroplot_TypePurpose As System.Windows.Forms.SplitContainer
    Friend WithEvents gbxFilterMacroplot_PlotType As System.Windows.Forms.GroupBox
    Friend WithEvents gbxFilterMacroplot_PlotPurpose As System.Windows.Forms.GroupBox


    Friend WithEvents gbxSampleEvent_MaxDate As System.Windows.Forms.GroupBox
    Friend WithEvents gbxSampleEvent_MinDate As System.Windows.Forms.GroupBox
    Friend WithEvents dtpSampleEvent_MinDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents dtpSampleEvent_MaxDate As System.Windows.Forms.DateTimePicker

    Friend WithEvents pnlSpecies_Checkboxes1 As System.Windows.Forms.Panel
    Friend WithEvents chkSpecies_Concern As System.Windows.Forms.CheckBox
    Friend WithEvents chkSpecies_Native As System.Windows.Forms.CheckBox
    Friend WithEvents chkSpecies_Biological As System.Windows.Forms.CheckBox
    Friend WithEvents spltSpecies_LifeformLifecycle As System.Windows.Forms.SplitContainer
    Friend WithEvents gbxSpecies_Lifeform As System.Windows.Forms.GroupBox
    Friend WithEvents gbxSpecies_Lifecycle As System.Windows.Forms.GroupBox
    Friend WithEvents pnlSpecies_Checkboxes2 As System.Windows.Forms.Panel
    Friend WithEvents chkSpecies_LivePerennialsAndAllAnnuals As System.Windows.Forms.CheckBox
    Friend WithEvents chkSpecies_ExcludeDeadDownTrees As System.Windows.Forms.CheckBox
    Friend WithEvents gbxSpecies_Genus As System.Windows.Forms.GroupBox
    Friend WithEvents hdcMacroplotFields As TD.Eyefinder.HeaderControl
    Friend WithEvents hdcSpeciesFields As TD.Eyefinder.HeaderControl
    Friend WithEvents hdcMoreStatusFields As TD.Eyefinder.HeaderControl
    Friend WithEvents hdcSampleEventFields As TD.Eyefinder.HeaderControl
    Friend WithEvents pnlSampleEventFields As System.Windows.Forms.Panel
    Friend WithEvents pnlSpeciesFields As System.Windows.Forms.Panel
    Friend WithEvents pnlMonitoringStatusFields As System.Windows.Forms.Panel
    Friend WithEvents pnlMacroplotFields As System.Windows.Forms.Panel
    Friend WithEvents FilterMacroplotBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents lstFilterGenus As System.Windows.Forms.ListBox
    Friend WithEvents lstFilterMonitoringStatus_MonitoringStatus As System.Windows.Forms.ListBox
    Friend WithEvents lstFilterMacroplot_Type As System.Windows.Forms.ListBox
    Friend WithEvents lstFilterMacroplot_Purpose As System.Windows.Forms.ListBox
    Friend WithEvents lstFilterMacroplot_Macroplot As System.Windows.Forms.ListBox
    Friend WithEvents lstFilterLifeForm As System.Windows.Forms.ListBox
    Friend WithEvents lstFilterLifecycle As System.Windows.Forms.ListBox
    Friend WithEvents FilterMonitoringStatusBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents lstFilterSpecies As System.Windows.Forms.ListBox
    Friend WithEvents gbxMonitoringStatus As System.Windows.Forms.GroupBox
    Friend WithEvents dtgFilter As System.Windows.Forms.DataGridView
    Friend WithEvents FilterSpeciesBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents FilterLifeFormBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents FilterLifeCycleBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents FilterGenusBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents cboClassifyField As System.Windows.Forms.ComboBox
    Friend WithEvents dtgClasses As System.Windows.Forms.DataGridView
    Friend WithEvents lblClassifyField As System.Windows.Forms.Label
    Friend WithEvents pnlClassifyField As System.Windows.Forms.Panel
    Friend WithEvents pnlClassifyGrid As System.Windows.Forms.Panel

End Class
End Namespace
