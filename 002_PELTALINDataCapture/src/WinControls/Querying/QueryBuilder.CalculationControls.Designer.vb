Namespace WinControls.Querying
Partial Class QueryBuilder
    Inherits System.Windows.Forms.UserControl

    Friend WithEvents CalcAreaNumQuadTranFieldBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents cbxCalcSubSamp As System.Windows.Forms.CheckBox
    Friend WithEvents gbxQuad As System.Windows.Forms.GroupBox
    Friend WithEvents cboCalcAreaNumQuadTran As System.Windows.Forms.ComboBox
    Friend WithEvents gbxNumTran As System.Windows.Forms.GroupBox
    Friend WithEvents gbxWidth As System.Windows.Forms.GroupBox
    Friend WithEvents cboCalcAreaWidth As System.Windows.Forms.ComboBox
    Friend WithEvents cboCalcAreaNumTran As System.Windows.Forms.ComboBox
    Friend WithEvents chkSpecies_NoNonVascular As System.Windows.Forms.CheckBox
    Friend WithEvents radSpeciesUV1GroupBy As System.Windows.Forms.RadioButton
    Friend WithEvents radSpeciesUV2GroupBy As System.Windows.Forms.RadioButton
    Friend WithEvents radSpeciesUV3GroupBy As System.Windows.Forms.RadioButton
    Friend WithEvents tabSummary As System.Windows.Forms.TabPage
    Friend WithEvents hdcCalculations As TD.Eyefinder.HeaderControl
    Friend WithEvents pnlCalculationControls As System.Windows.Forms.Panel
    Friend WithEvents gbxBasalArea As System.Windows.Forms.GroupBox
    Friend WithEvents cboBasalAreaConversion As System.Windows.Forms.ComboBox
    Friend WithEvents lblBasalAreaUnitConversion As System.Windows.Forms.Label
    Friend WithEvents cboBasalAreaField As System.Windows.Forms.ComboBox
    Friend WithEvents lblBasalAreaField As System.Windows.Forms.Label
    Friend WithEvents cboBasalAreaMA1 As System.Windows.Forms.ComboBox
    Friend WithEvents lblBasalAreaSA2 As System.Windows.Forms.Label
    Friend WithEvents cboBasalAreaPlotArea As System.Windows.Forms.ComboBox
    Friend WithEvents lblBasalAreaSA1 As System.Windows.Forms.Label
    Friend WithEvents cbxBasalAreaCalculation As System.Windows.Forms.CheckBox
    Friend WithEvents gbxFrequency As System.Windows.Forms.GroupBox
    Friend WithEvents cboFrequencyField As System.Windows.Forms.ComboBox
    Friend WithEvents lblFrequencyField As System.Windows.Forms.Label
    Friend WithEvents cboFrequencySubSamp As System.Windows.Forms.ComboBox
    Friend WithEvents lblFrequencySA1 As System.Windows.Forms.Label
    Friend WithEvents cbxFrequencyCalculation As System.Windows.Forms.CheckBox
    Friend WithEvents gbxCover As System.Windows.Forms.GroupBox
    Friend WithEvents cboCoverField As System.Windows.Forms.ComboBox
    Friend WithEvents lblCoverField As System.Windows.Forms.Label
    Friend WithEvents cboCoverMA1 As System.Windows.Forms.ComboBox
    Friend WithEvents lblCoverMA1 As System.Windows.Forms.Label
    Friend WithEvents cboCoverSubSamp As System.Windows.Forms.ComboBox
    Friend WithEvents lblCoverSA1 As System.Windows.Forms.Label
    Friend WithEvents cbxCoverCalculation As System.Windows.Forms.CheckBox
    Friend WithEvents gbxDensity As System.Windows.Forms.GroupBox
    Friend WithEvents cboDensityConversion As System.Windows.Forms.ComboBox
    Friend WithEvents lblDensityUnitConversion As System.Windows.Forms.Label
    Friend WithEvents cboDensityCount As System.Windows.Forms.ComboBox
    Friend WithEvents lblcboDensityCount As System.Windows.Forms.Label
    Friend WithEvents cboDensityMA1 As System.Windows.Forms.ComboBox
    Friend WithEvents lblDensitySA5 As System.Windows.Forms.Label
    Friend WithEvents cboDensityArea As System.Windows.Forms.ComboBox
    Friend WithEvents lblDensitySA1 As System.Windows.Forms.Label
    Friend WithEvents cbxDensityCalculation As System.Windows.Forms.CheckBox
    Friend WithEvents hdcSumming As TD.Eyefinder.HeaderControl
    Friend WithEvents gbxMethodAttSumFields As System.Windows.Forms.GroupBox
    Friend WithEvents lstMethodAttSumFields As System.Windows.Forms.ListBox
    Friend WithEvents gbxSampleAttSumFields As System.Windows.Forms.GroupBox
    Friend WithEvents lstSampleAttSumFields As System.Windows.Forms.ListBox
End Class
End Namespace
