Imports TD.Eyefinder

Namespace WinControls.Querying
Partial Class QueryBuilder
    Inherits System.Windows.Forms.UserControl
    Friend WithEvents btnClassifyClear As System.Windows.Forms.Button
    Friend WithEvents ErrorProviderQueryBuilder As System.Windows.Forms.ErrorProvider
    Friend WithEvents ClassifyMethodAttributeBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents ClassifyBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents hdcGroupByFields As TD.Eyefinder.HeaderControl
    Friend WithEvents gbxMethodAttGroupByFields As System.Windows.Forms.GroupBox
    Friend WithEvents lstMethodAttGroupByFields As System.Windows.Forms.ListBox
    Friend WithEvents gbxSampleAttGroupByFields As System.Windows.Forms.GroupBox
    Friend WithEvents lstSampleAttGroupByFields As System.Windows.Forms.ListBox
    Friend WithEvents gbxSpeciesGroupBy As System.Windows.Forms.GroupBox
    Friend WithEvents radLifeformGroupBy As System.Windows.Forms.RadioButton
    Friend WithEvents radLifecycleGroupBy As System.Windows.Forms.RadioButton
    Friend WithEvents radFamilyGroupBy As System.Windows.Forms.RadioButton
    Friend WithEvents radGenusGroupBy As System.Windows.Forms.RadioButton
    Friend WithEvents radSpeciesGroupBy As System.Windows.Forms.RadioButton
    Friend WithEvents radSpeciesNothingGroupBy As System.Windows.Forms.RadioButton
    Friend WithEvents radLifeformNativityGroupBy As System.Windows.Forms.RadioButton
    Friend WithEvents radNativityGroupBy As System.Windows.Forms.RadioButton
    Friend WithEvents radNotPlantGroupBy As System.Windows.Forms.RadioButton
    Friend WithEvents hdcMacroplotGroupBy As TD.Eyefinder.HeaderControl
    Friend WithEvents gbxEventGroupBy As System.Windows.Forms.GroupBox
    Friend WithEvents radDateGroupBy As System.Windows.Forms.RadioButton
    Friend WithEvents radEventNothingGroupBy As System.Windows.Forms.RadioButton
    Friend WithEvents gbxMacroPlotGroupBy As System.Windows.Forms.GroupBox
    Friend WithEvents radStatusGroupBy As System.Windows.Forms.RadioButton
    Friend WithEvents cbxMacroPlotGroupBy As System.Windows.Forms.CheckBox
    Friend WithEvents SumSampleAttributeBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents SumMethodAttributeBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents GroupByMethodAttributeBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents GroupBySampleAttributeBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents radStatusSuffix As System.Windows.Forms.RadioButton
    Friend WithEvents radStatusBase As System.Windows.Forms.RadioButton
    Friend WithEvents radStatusPrefix As System.Windows.Forms.RadioButton
    Friend WithEvents pnlSpeciesList As System.Windows.Forms.Panel
    Friend WithEvents gbxPicklist As System.Windows.Forms.GroupBox
    Friend WithEvents cboPickList As System.Windows.Forms.ComboBox
    Friend WithEvents chkUsePicklist As System.Windows.Forms.CheckBox
    Friend WithEvents PickListBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents gbxProtocol As System.Windows.Forms.GroupBox
    Friend WithEvents cboProtocol As System.Windows.Forms.ComboBox
    Friend WithEvents pnlPlotProjectUnit As System.Windows.Forms.Panel
    Friend WithEvents MethodBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents btnClassifyApply As System.Windows.Forms.Button
    Friend WithEvents hdcSpecialCalcFields As TD.Eyefinder.HeaderControl
    Friend WithEvents cbxCalcDBH2 As System.Windows.Forms.CheckBox
    Friend WithEvents gbxCalcDBH2Field As System.Windows.Forms.GroupBox
    Friend WithEvents cboCalcDBH2Field As System.Windows.Forms.ComboBox
    Friend WithEvents CalcAreaLengthFieldBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents CalcAreaWidthFieldBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents CalcDBH2FieldBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents hdcCalcArea As TD.Eyefinder.HeaderControl
    Friend WithEvents gbxCalcAreaLength As System.Windows.Forms.GroupBox
    Friend WithEvents cboCalcAreaLength As System.Windows.Forms.ComboBox
    Friend WithEvents cbxCalcArea As System.Windows.Forms.CheckBox
    Friend WithEvents CalcAreaNumTranFieldBindingSource As System.Windows.Forms.BindingSource
End Class
End Namespace
