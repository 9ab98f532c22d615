Namespace WinControls.Querying
Partial Class QueryBuilder
    Inherits System.Windows.Forms.UserControl

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.splitQueryData = New System.Windows.Forms.SplitContainer
        Me.tabcQueryBuilder = New System.Windows.Forms.TabControl
        Me.tabFilter = New System.Windows.Forms.TabPage
        Me.hdcSpecies = New TD.Eyefinder.HeaderControl
        Me.pnlSpecies_Checkboxes2 = New System.Windows.Forms.Panel
        Me.chkSpecies_LivePerennialsAndAllAnnuals = New System.Windows.Forms.CheckBox
        Me.chkSpecies_ExcludeDeadDownTrees = New System.Windows.Forms.CheckBox
        Me.chkSpecies_NoNonVascular = New System.Windows.Forms.CheckBox
        Me.pnlSpecies_Checkboxes1 = New System.Windows.Forms.Panel
        Me.chkSpecies_Concern = New System.Windows.Forms.CheckBox
        Me.chkSpecies_Native = New System.Windows.Forms.CheckBox
        Me.chkSpecies_Biological = New System.Windows.Forms.CheckBox
        Me.gbxSpecies_Genus = New System.Windows.Forms.GroupBox
        Me.lstFilterGenus = New System.Windows.Forms.ListBox
        Me.spltSpecies_LifeformLifecycle = New System.Windows.Forms.SplitContainer
        Me.gbxSpecies_Lifeform = New System.Windows.Forms.GroupBox
        Me.lstFilterLifeForm = New System.Windows.Forms.ListBox
        Me.gbxSpecies_Lifecycle = New System.Windows.Forms.GroupBox
        Me.lstFilterLifecycle = New System.Windows.Forms.ListBox
        Me.pnlSpeciesList = New System.Windows.Forms.Panel
        Me.lstFilterSpecies = New System.Windows.Forms.ListBox
        Me.gbxPicklist = New System.Windows.Forms.GroupBox
        Me.cboPickList = New System.Windows.Forms.ComboBox
        Me.chkUsePicklist = New System.Windows.Forms.CheckBox
        Me.hdcSampleEvent = New TD.Eyefinder.HeaderControl
        Me.gbxMonitoringStatus = New System.Windows.Forms.GroupBox
        Me.lstFilterMonitoringStatus_MonitoringStatus = New System.Windows.Forms.ListBox
        Me.gbxSampleEvent_MaxDate = New System.Windows.Forms.GroupBox
        Me.dtpSampleEvent_MaxDate = New System.Windows.Forms.DateTimePicker
        Me.gbxSampleEvent_MinDate = New System.Windows.Forms.GroupBox
        Me.dtpSampleEvent_MinDate = New System.Windows.Forms.DateTimePicker
        Me.hdcFilterMacroplot = New TD.Eyefinder.HeaderControl
        Me.spltFilterMacroplot_TypePurpose = New System.Windows.Forms.SplitContainer
        Me.gbxFilterMacroplot_PlotType = New System.Windows.Forms.GroupBox
        Me.lstFilterMacroplot_Type = New System.Windows.Forms.ListBox
        Me.gbxFilterMacroplot_PlotPurpose = New System.Windows.Forms.GroupBox
        Me.lstFilterMacroplot_Purpose = New System.Windows.Forms.ListBox
        Me.pnlPlotProjectUnit = New System.Windows.Forms.Panel
        Me.gbxMacroplotName = New System.Windows.Forms.GroupBox
        Me.lstFilterMacroplot_Macroplot = New System.Windows.Forms.ListBox
        Me.hdcFilterMethod = New TD.Eyefinder.HeaderControl
        Me.gbxMethod = New System.Windows.Forms.GroupBox
        Me.lstFilterMethod_Method = New System.Windows.Forms.ListBox
        Me.gbxProtocol = New System.Windows.Forms.GroupBox
        Me.cboProtocol = New System.Windows.Forms.ComboBox
        Me.tabAdditionalData = New System.Windows.Forms.TabPage
        Me.hdcSpecialCalcFields = New TD.Eyefinder.HeaderControl
        Me.gbxCalcDBH2Field = New System.Windows.Forms.GroupBox
        Me.cboCalcDBH2Field = New System.Windows.Forms.ComboBox
        Me.cbxCalcDBH2 = New System.Windows.Forms.CheckBox
        Me.hdcCalcArea = New TD.Eyefinder.HeaderControl
        Me.gbxWidth = New System.Windows.Forms.GroupBox
        Me.cboCalcAreaWidth = New System.Windows.Forms.ComboBox
        Me.gbxCalcAreaLength = New System.Windows.Forms.GroupBox
        Me.cboCalcAreaLength = New System.Windows.Forms.ComboBox
        Me.gbxQuad = New System.Windows.Forms.GroupBox
        Me.cboCalcAreaNumQuadTran = New System.Windows.Forms.ComboBox
        Me.gbxNumTran = New System.Windows.Forms.GroupBox
        Me.cboCalcAreaNumTran = New System.Windows.Forms.ComboBox
        Me.cbxCalcArea = New System.Windows.Forms.CheckBox
        Me.cbxCalcSubSamp = New System.Windows.Forms.CheckBox
        Me.hdcSpeciesFields = New TD.Eyefinder.HeaderControl
        Me.pnlSpeciesFields = New System.Windows.Forms.Panel
        Me.hdcMacroplotFields = New TD.Eyefinder.HeaderControl
        Me.pnlMacroplotFields = New System.Windows.Forms.Panel
        Me.hdcMoreStatusFields = New TD.Eyefinder.HeaderControl
        Me.pnlMonitoringStatusFields = New System.Windows.Forms.Panel
        Me.hdcSampleEventFields = New TD.Eyefinder.HeaderControl
        Me.pnlSampleEventFields = New System.Windows.Forms.Panel
        Me.tabClassify = New System.Windows.Forms.TabPage
        Me.pnlClassifyGrid = New System.Windows.Forms.Panel
        Me.dtgClasses = New System.Windows.Forms.DataGridView
        Me.pnlClassifyField = New System.Windows.Forms.Panel
        Me.btnClassifyApply = New System.Windows.Forms.Button
        Me.btnClassifyClear = New System.Windows.Forms.Button
        Me.cboClassifyField = New System.Windows.Forms.ComboBox
        Me.lblClassifyField = New System.Windows.Forms.Label
        Me.tabGrouping = New System.Windows.Forms.TabPage
        Me.hdcGroupByFields = New TD.Eyefinder.HeaderControl
        Me.gbxSpeciesGroupBy = New System.Windows.Forms.GroupBox
        Me.radSpeciesUV3GroupBy = New System.Windows.Forms.RadioButton
        Me.radSpeciesUV2GroupBy = New System.Windows.Forms.RadioButton
        Me.radSpeciesUV1GroupBy = New System.Windows.Forms.RadioButton
        Me.radLifeformNativityGroupBy = New System.Windows.Forms.RadioButton
        Me.radNativityGroupBy = New System.Windows.Forms.RadioButton
        Me.radNotPlantGroupBy = New System.Windows.Forms.RadioButton
        Me.radLifeformGroupBy = New System.Windows.Forms.RadioButton
        Me.radLifecycleGroupBy = New System.Windows.Forms.RadioButton
        Me.radFamilyGroupBy = New System.Windows.Forms.RadioButton
        Me.radGenusGroupBy = New System.Windows.Forms.RadioButton
        Me.radSpeciesGroupBy = New System.Windows.Forms.RadioButton
        Me.radSpeciesNothingGroupBy = New System.Windows.Forms.RadioButton
        Me.gbxMethodAttGroupByFields = New System.Windows.Forms.GroupBox
        Me.lstMethodAttGroupByFields = New System.Windows.Forms.ListBox
        Me.gbxSampleAttGroupByFields = New System.Windows.Forms.GroupBox
        Me.lstSampleAttGroupByFields = New System.Windows.Forms.ListBox
        Me.hdcMacroplotGroupBy = New TD.Eyefinder.HeaderControl
        Me.gbxEventGroupBy = New System.Windows.Forms.GroupBox
        Me.radSEBurnUnitGroupBy = New System.Windows.Forms.RadioButton
        Me.radSEDefaultMonStatusGroupBy = New System.Windows.Forms.RadioButton
        Me.radSEUV3GroupBy = New System.Windows.Forms.RadioButton
        Me.radSEUV2GroupBy = New System.Windows.Forms.RadioButton
        Me.radSEUV1GroupBy = New System.Windows.Forms.RadioButton
        Me.radStatusSuffix = New System.Windows.Forms.RadioButton
        Me.radStatusBase = New System.Windows.Forms.RadioButton
        Me.radStatusPrefix = New System.Windows.Forms.RadioButton
        Me.radStatusGroupBy = New System.Windows.Forms.RadioButton
        Me.radDateGroupBy = New System.Windows.Forms.RadioButton
        Me.radEventNothingGroupBy = New System.Windows.Forms.RadioButton
        Me.gbxMacroPlotGroupBy = New System.Windows.Forms.GroupBox
        Me.cbxMacroPlotGroupBy = New System.Windows.Forms.CheckBox
        Me.tabSummary = New System.Windows.Forms.TabPage
        Me.hdcCalculations = New TD.Eyefinder.HeaderControl
        Me.pnlCalculationControls = New System.Windows.Forms.Panel
        Me.gbxBasalArea = New System.Windows.Forms.GroupBox
        Me.cboBasalAreaConversion = New System.Windows.Forms.ComboBox
        Me.lblBasalAreaUnitConversion = New System.Windows.Forms.Label
        Me.cboBasalAreaField = New System.Windows.Forms.ComboBox
        Me.lblBasalAreaField = New System.Windows.Forms.Label
        Me.cboBasalAreaMA1 = New System.Windows.Forms.ComboBox
        Me.lblBasalAreaSA2 = New System.Windows.Forms.Label
        Me.cboBasalAreaPlotArea = New System.Windows.Forms.ComboBox
        Me.lblBasalAreaSA1 = New System.Windows.Forms.Label
        Me.cbxBasalAreaCalculation = New System.Windows.Forms.CheckBox
        Me.gbxFrequency = New System.Windows.Forms.GroupBox
        Me.cboFrequencyField = New System.Windows.Forms.ComboBox
        Me.lblFrequencyField = New System.Windows.Forms.Label
        Me.cboFrequencySubSamp = New System.Windows.Forms.ComboBox
        Me.lblFrequencySA1 = New System.Windows.Forms.Label
        Me.cbxFrequencyCalculation = New System.Windows.Forms.CheckBox
        Me.gbxCover = New System.Windows.Forms.GroupBox
        Me.cboCoverField = New System.Windows.Forms.ComboBox
        Me.lblCoverField = New System.Windows.Forms.Label
        Me.cboCoverMA1 = New System.Windows.Forms.ComboBox
        Me.lblCoverMA1 = New System.Windows.Forms.Label
        Me.cboCoverSubSamp = New System.Windows.Forms.ComboBox
        Me.lblCoverSA1 = New System.Windows.Forms.Label
        Me.cbxCoverCalculation = New System.Windows.Forms.CheckBox
        Me.gbxDensity = New System.Windows.Forms.GroupBox
        Me.cboDensityConversion = New System.Windows.Forms.ComboBox
        Me.lblDensityUnitConversion = New System.Windows.Forms.Label
        Me.cboDensityCount = New System.Windows.Forms.ComboBox
        Me.lblcboDensityCount = New System.Windows.Forms.Label
        Me.cboDensityMA1 = New System.Windows.Forms.ComboBox
        Me.lblDensitySA5 = New System.Windows.Forms.Label
        Me.cboDensityArea = New System.Windows.Forms.ComboBox
        Me.lblDensitySA1 = New System.Windows.Forms.Label
        Me.cbxDensityCalculation = New System.Windows.Forms.CheckBox
        Me.hdcSumming = New TD.Eyefinder.HeaderControl
        Me.gbxMethodAttSumFields = New System.Windows.Forms.GroupBox
        Me.lstMethodAttSumFields = New System.Windows.Forms.ListBox
        Me.gbxSampleAttSumFields = New System.Windows.Forms.GroupBox
        Me.lstSampleAttSumFields = New System.Windows.Forms.ListBox
        Me.dtgFilter = New System.Windows.Forms.DataGridView
        Me.FilterMacroplotBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.FilterMonitoringStatusBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.FilterSpeciesBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.FilterLifeFormBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.FilterLifeCycleBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.FilterGenusBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.ErrorProviderQueryBuilder = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.ClassifyMethodAttributeBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.ClassifyBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.SumSampleAttributeBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.SumMethodAttributeBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.GroupByMethodAttributeBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.GroupBySampleAttributeBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.PickListBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.MethodBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.CalcAreaLengthFieldBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.CalcAreaWidthFieldBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.CalcDBH2FieldBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.CalcAreaNumTranFieldBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.CalcAreaNumQuadTranFieldBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.splitQueryData.Panel1.SuspendLayout()
        Me.splitQueryData.Panel2.SuspendLayout()
        Me.splitQueryData.SuspendLayout()
        Me.tabcQueryBuilder.SuspendLayout()
        Me.tabFilter.SuspendLayout()
        Me.hdcSpecies.SuspendLayout()
        Me.pnlSpecies_Checkboxes2.SuspendLayout()
        Me.pnlSpecies_Checkboxes1.SuspendLayout()
        Me.gbxSpecies_Genus.SuspendLayout()
        Me.spltSpecies_LifeformLifecycle.Panel1.SuspendLayout()
        Me.spltSpecies_LifeformLifecycle.Panel2.SuspendLayout()
        Me.spltSpecies_LifeformLifecycle.SuspendLayout()
        Me.gbxSpecies_Lifeform.SuspendLayout()
        Me.gbxSpecies_Lifecycle.SuspendLayout()
        Me.pnlSpeciesList.SuspendLayout()
        Me.gbxPicklist.SuspendLayout()
        Me.hdcSampleEvent.SuspendLayout()
        Me.gbxMonitoringStatus.SuspendLayout()
        Me.gbxSampleEvent_MaxDate.SuspendLayout()
        Me.gbxSampleEvent_MinDate.SuspendLayout()
        Me.hdcFilterMacroplot.SuspendLayout()
        Me.spltFilterMacroplot_TypePurpose.Panel1.SuspendLayout()
        Me.spltFilterMacroplot_TypePurpose.Panel2.SuspendLayout()
        Me.spltFilterMacroplot_TypePurpose.SuspendLayout()
        Me.gbxFilterMacroplot_PlotType.SuspendLayout()
        Me.gbxFilterMacroplot_PlotPurpose.SuspendLayout()
        Me.pnlPlotProjectUnit.SuspendLayout()
        Me.gbxMacroplotName.SuspendLayout()
        Me.hdcFilterMethod.SuspendLayout()
        Me.gbxMethod.SuspendLayout()
        Me.gbxProtocol.SuspendLayout()
        Me.tabAdditionalData.SuspendLayout()
        Me.hdcSpecialCalcFields.SuspendLayout()
        Me.gbxCalcDBH2Field.SuspendLayout()
        Me.hdcCalcArea.SuspendLayout()
        Me.gbxWidth.SuspendLayout()
        Me.gbxCalcAreaLength.SuspendLayout()
        Me.gbxQuad.SuspendLayout()
        Me.gbxNumTran.SuspendLayout()
        Me.hdcSpeciesFields.SuspendLayout()
        Me.hdcMacroplotFields.SuspendLayout()
        Me.hdcMoreStatusFields.SuspendLayout()
        Me.hdcSampleEventFields.SuspendLayout()
        Me.tabClassify.SuspendLayout()
        Me.pnlClassifyGrid.SuspendLayout()
        CType(Me.dtgClasses, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlClassifyField.SuspendLayout()
        Me.tabGrouping.SuspendLayout()
        Me.hdcGroupByFields.SuspendLayout()
        Me.gbxSpeciesGroupBy.SuspendLayout()
        Me.gbxMethodAttGroupByFields.SuspendLayout()
        Me.gbxSampleAttGroupByFields.SuspendLayout()
        Me.hdcMacroplotGroupBy.SuspendLayout()
        Me.gbxEventGroupBy.SuspendLayout()
        Me.gbxMacroPlotGroupBy.SuspendLayout()
        Me.tabSummary.SuspendLayout()
        Me.hdcCalculations.SuspendLayout()
        Me.pnlCalculationControls.SuspendLayout()
        Me.gbxBasalArea.SuspendLayout()
        Me.gbxFrequency.SuspendLayout()
        Me.gbxCover.SuspendLayout()
        Me.gbxDensity.SuspendLayout()
        Me.hdcSumming.SuspendLayout()
        Me.gbxMethodAttSumFields.SuspendLayout()
        Me.gbxSampleAttSumFields.SuspendLayout()
        CType(Me.dtgFilter, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FilterMacroplotBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FilterMonitoringStatusBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FilterSpeciesBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FilterLifeFormBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FilterLifeCycleBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FilterGenusBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ErrorProviderQueryBuilder, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ClassifyMethodAttributeBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ClassifyBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SumSampleAttributeBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SumMethodAttributeBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GroupByMethodAttributeBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GroupBySampleAttributeBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PickListBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MethodBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CalcAreaLengthFieldBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CalcAreaWidthFieldBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CalcDBH2FieldBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CalcAreaNumTranFieldBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CalcAreaNumQuadTranFieldBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'splitQueryData
        '
        Me.splitQueryData.Dock = System.Windows.Forms.DockStyle.Fill
        Me.splitQueryData.FixedPanel = System.Windows.Forms.FixedPanel.Panel1
        Me.splitQueryData.Location = New System.Drawing.Point(0, 0)
        Me.splitQueryData.Name = "splitQueryData"
        Me.splitQueryData.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'splitQueryData.Panel1
        '
        Me.splitQueryData.Panel1.Controls.Add(Me.tabcQueryBuilder)
        Me.splitQueryData.Panel1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.splitQueryData.Panel1MinSize = 295
        '
        'splitQueryData.Panel2
        '
        Me.splitQueryData.Panel2.Controls.Add(Me.dtgFilter)
        Me.splitQueryData.Panel2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.splitQueryData.Size = New System.Drawing.Size(1389, 554)
        Me.splitQueryData.SplitterDistance = 375
        Me.splitQueryData.TabIndex = 1
        '
        'tabcQueryBuilder
        '
        Me.tabcQueryBuilder.Controls.Add(Me.tabFilter)
        Me.tabcQueryBuilder.Controls.Add(Me.tabAdditionalData)
        Me.tabcQueryBuilder.Controls.Add(Me.tabClassify)
        Me.tabcQueryBuilder.Controls.Add(Me.tabGrouping)
        Me.tabcQueryBuilder.Controls.Add(Me.tabSummary)
        Me.tabcQueryBuilder.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tabcQueryBuilder.Location = New System.Drawing.Point(0, 0)
        Me.tabcQueryBuilder.MinimumSize = New System.Drawing.Size(0, 278)
        Me.tabcQueryBuilder.Name = "tabcQueryBuilder"
        Me.tabcQueryBuilder.SelectedIndex = 0
        Me.tabcQueryBuilder.Size = New System.Drawing.Size(1389, 375)
        Me.tabcQueryBuilder.TabIndex = 0
        '
        'tabFilter
        '
        Me.tabFilter.AutoScroll = True
        Me.tabFilter.AutoScrollMinSize = New System.Drawing.Size(910, 0)
        Me.tabFilter.Controls.Add(Me.hdcSpecies)
        Me.tabFilter.Controls.Add(Me.hdcSampleEvent)
        Me.tabFilter.Controls.Add(Me.hdcFilterMacroplot)
        Me.tabFilter.Controls.Add(Me.hdcFilterMethod)
        Me.tabFilter.Location = New System.Drawing.Point(4, 22)
        Me.tabFilter.Name = "tabFilter"
        Me.tabFilter.Padding = New System.Windows.Forms.Padding(3)
        Me.tabFilter.Size = New System.Drawing.Size(1381, 349)
        Me.tabFilter.TabIndex = 0
        Me.tabFilter.Text = "Filter"
        Me.tabFilter.UseVisualStyleBackColor = True
        '
        'hdcSpecies
        '
        Me.hdcSpecies.BackColor = System.Drawing.Color.White
        Me.hdcSpecies.Controls.Add(Me.pnlSpecies_Checkboxes2)
        Me.hdcSpecies.Controls.Add(Me.pnlSpecies_Checkboxes1)
        Me.hdcSpecies.Controls.Add(Me.gbxSpecies_Genus)
        Me.hdcSpecies.Controls.Add(Me.spltSpecies_LifeformLifecycle)
        Me.hdcSpecies.Controls.Add(Me.pnlSpeciesList)
        Me.hdcSpecies.Dock = System.Windows.Forms.DockStyle.Left
        Me.hdcSpecies.HeaderFont = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold)
        Me.hdcSpecies.HeaderStyle = TD.Eyefinder.HeaderStyle.Perspective
        Me.hdcSpecies.Location = New System.Drawing.Point(909, 3)
        Me.hdcSpecies.Name = "hdcSpecies"
        Me.hdcSpecies.Padding = New System.Windows.Forms.Padding(3)
        Me.hdcSpecies.Size = New System.Drawing.Size(465, 343)
        Me.hdcSpecies.TabIndex = 5
        Me.hdcSpecies.Text = "Species"
        '
        'pnlSpecies_Checkboxes2
        '
        Me.pnlSpecies_Checkboxes2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pnlSpecies_Checkboxes2.Controls.Add(Me.chkSpecies_LivePerennialsAndAllAnnuals)
        Me.pnlSpecies_Checkboxes2.Controls.Add(Me.chkSpecies_ExcludeDeadDownTrees)
        Me.pnlSpecies_Checkboxes2.Controls.Add(Me.chkSpecies_NoNonVascular)
        Me.pnlSpecies_Checkboxes2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlSpecies_Checkboxes2.Location = New System.Drawing.Point(3, 137)
        Me.pnlSpecies_Checkboxes2.Name = "pnlSpecies_Checkboxes2"
        Me.pnlSpecies_Checkboxes2.Padding = New System.Windows.Forms.Padding(3)
        Me.pnlSpecies_Checkboxes2.Size = New System.Drawing.Size(129, 203)
        Me.pnlSpecies_Checkboxes2.TabIndex = 1
        '
        'chkSpecies_LivePerennialsAndAllAnnuals
        '
        Me.chkSpecies_LivePerennialsAndAllAnnuals.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkSpecies_LivePerennialsAndAllAnnuals.Dock = System.Windows.Forms.DockStyle.Top
        Me.chkSpecies_LivePerennialsAndAllAnnuals.Location = New System.Drawing.Point(3, 73)
        Me.chkSpecies_LivePerennialsAndAllAnnuals.Name = "chkSpecies_LivePerennialsAndAllAnnuals"
        Me.chkSpecies_LivePerennialsAndAllAnnuals.Size = New System.Drawing.Size(119, 35)
        Me.chkSpecies_LivePerennialsAndAllAnnuals.TabIndex = 5
        Me.chkSpecies_LivePerennialsAndAllAnnuals.Text = "Live perennials and all annuals:"
        Me.chkSpecies_LivePerennialsAndAllAnnuals.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkSpecies_LivePerennialsAndAllAnnuals.UseVisualStyleBackColor = True
        '
        'chkSpecies_ExcludeDeadDownTrees
        '
        Me.chkSpecies_ExcludeDeadDownTrees.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkSpecies_ExcludeDeadDownTrees.Dock = System.Windows.Forms.DockStyle.Top
        Me.chkSpecies_ExcludeDeadDownTrees.Location = New System.Drawing.Point(3, 38)
        Me.chkSpecies_ExcludeDeadDownTrees.Name = "chkSpecies_ExcludeDeadDownTrees"
        Me.chkSpecies_ExcludeDeadDownTrees.Size = New System.Drawing.Size(119, 35)
        Me.chkSpecies_ExcludeDeadDownTrees.TabIndex = 6
        Me.chkSpecies_ExcludeDeadDownTrees.Text = "Exclude trees dead/down:"
        Me.chkSpecies_ExcludeDeadDownTrees.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkSpecies_ExcludeDeadDownTrees.UseVisualStyleBackColor = True
        '
        'chkSpecies_NoNonVascular
        '
        Me.chkSpecies_NoNonVascular.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkSpecies_NoNonVascular.Dock = System.Windows.Forms.DockStyle.Top
        Me.chkSpecies_NoNonVascular.Location = New System.Drawing.Point(3, 3)
        Me.chkSpecies_NoNonVascular.Name = "chkSpecies_NoNonVascular"
        Me.chkSpecies_NoNonVascular.Size = New System.Drawing.Size(119, 35)
        Me.chkSpecies_NoNonVascular.TabIndex = 7
        Me.chkSpecies_NoNonVascular.Text = "Exclude non-vascular:"
        Me.chkSpecies_NoNonVascular.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkSpecies_NoNonVascular.UseVisualStyleBackColor = True
        '
        'pnlSpecies_Checkboxes1
        '
        Me.pnlSpecies_Checkboxes1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pnlSpecies_Checkboxes1.Controls.Add(Me.chkSpecies_Concern)
        Me.pnlSpecies_Checkboxes1.Controls.Add(Me.chkSpecies_Native)
        Me.pnlSpecies_Checkboxes1.Controls.Add(Me.chkSpecies_Biological)
        Me.pnlSpecies_Checkboxes1.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlSpecies_Checkboxes1.Location = New System.Drawing.Point(3, 22)
        Me.pnlSpecies_Checkboxes1.Name = "pnlSpecies_Checkboxes1"
        Me.pnlSpecies_Checkboxes1.Padding = New System.Windows.Forms.Padding(3)
        Me.pnlSpecies_Checkboxes1.Size = New System.Drawing.Size(129, 115)
        Me.pnlSpecies_Checkboxes1.TabIndex = 0
        '
        'chkSpecies_Concern
        '
        Me.chkSpecies_Concern.Appearance = System.Windows.Forms.Appearance.Button
        Me.chkSpecies_Concern.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkSpecies_Concern.Checked = True
        Me.chkSpecies_Concern.CheckState = System.Windows.Forms.CheckState.Indeterminate
        Me.chkSpecies_Concern.Dock = System.Windows.Forms.DockStyle.Top
        Me.chkSpecies_Concern.Location = New System.Drawing.Point(3, 73)
        Me.chkSpecies_Concern.Name = "chkSpecies_Concern"
        Me.chkSpecies_Concern.Size = New System.Drawing.Size(119, 35)
        Me.chkSpecies_Concern.TabIndex = 2
        Me.chkSpecies_Concern.Text = "Concern not filtered"
        Me.chkSpecies_Concern.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.chkSpecies_Concern.ThreeState = True
        Me.chkSpecies_Concern.UseVisualStyleBackColor = True
        '
        'chkSpecies_Native
        '
        Me.chkSpecies_Native.Appearance = System.Windows.Forms.Appearance.Button
        Me.chkSpecies_Native.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkSpecies_Native.Checked = True
        Me.chkSpecies_Native.CheckState = System.Windows.Forms.CheckState.Indeterminate
        Me.chkSpecies_Native.Dock = System.Windows.Forms.DockStyle.Top
        Me.chkSpecies_Native.Location = New System.Drawing.Point(3, 38)
        Me.chkSpecies_Native.Name = "chkSpecies_Native"
        Me.chkSpecies_Native.Size = New System.Drawing.Size(119, 35)
        Me.chkSpecies_Native.TabIndex = 1
        Me.chkSpecies_Native.Text = "Nativity not filtered"
        Me.chkSpecies_Native.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.chkSpecies_Native.ThreeState = True
        Me.chkSpecies_Native.UseVisualStyleBackColor = True
        '
        'chkSpecies_Biological
        '
        Me.chkSpecies_Biological.Appearance = System.Windows.Forms.Appearance.Button
        Me.chkSpecies_Biological.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkSpecies_Biological.Checked = True
        Me.chkSpecies_Biological.CheckState = System.Windows.Forms.CheckState.Indeterminate
        Me.chkSpecies_Biological.Dock = System.Windows.Forms.DockStyle.Top
        Me.chkSpecies_Biological.Location = New System.Drawing.Point(3, 3)
        Me.chkSpecies_Biological.Name = "chkSpecies_Biological"
        Me.chkSpecies_Biological.Size = New System.Drawing.Size(119, 35)
        Me.chkSpecies_Biological.TabIndex = 0
        Me.chkSpecies_Biological.Text = "Biological not filtered"
        Me.chkSpecies_Biological.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.chkSpecies_Biological.ThreeState = True
        Me.chkSpecies_Biological.UseVisualStyleBackColor = True
        '
        'gbxSpecies_Genus
        '
        Me.gbxSpecies_Genus.Controls.Add(Me.lstFilterGenus)
        Me.gbxSpecies_Genus.Dock = System.Windows.Forms.DockStyle.Right
        Me.gbxSpecies_Genus.Location = New System.Drawing.Point(132, 22)
        Me.gbxSpecies_Genus.Name = "gbxSpecies_Genus"
        Me.gbxSpecies_Genus.Size = New System.Drawing.Size(115, 318)
        Me.gbxSpecies_Genus.TabIndex = 1
        Me.gbxSpecies_Genus.TabStop = False
        Me.gbxSpecies_Genus.Text = "Genus:"
        '
        'lstFilterGenus
        '
        Me.lstFilterGenus.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lstFilterGenus.FormattingEnabled = True
        Me.lstFilterGenus.HorizontalScrollbar = True
        Me.lstFilterGenus.IntegralHeight = False
        Me.lstFilterGenus.Location = New System.Drawing.Point(3, 16)
        Me.lstFilterGenus.Name = "lstFilterGenus"
        Me.lstFilterGenus.SelectionMode = System.Windows.Forms.SelectionMode.MultiSimple
        Me.lstFilterGenus.Size = New System.Drawing.Size(109, 299)
        Me.lstFilterGenus.TabIndex = 8
        '
        'spltSpecies_LifeformLifecycle
        '
        Me.spltSpecies_LifeformLifecycle.Dock = System.Windows.Forms.DockStyle.Right
        Me.spltSpecies_LifeformLifecycle.Location = New System.Drawing.Point(247, 22)
        Me.spltSpecies_LifeformLifecycle.Name = "spltSpecies_LifeformLifecycle"
        Me.spltSpecies_LifeformLifecycle.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'spltSpecies_LifeformLifecycle.Panel1
        '
        Me.spltSpecies_LifeformLifecycle.Panel1.Controls.Add(Me.gbxSpecies_Lifeform)
        Me.spltSpecies_LifeformLifecycle.Panel1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.spltSpecies_LifeformLifecycle.Panel1MinSize = 140
        '
        'spltSpecies_LifeformLifecycle.Panel2
        '
        Me.spltSpecies_LifeformLifecycle.Panel2.Controls.Add(Me.gbxSpecies_Lifecycle)
        Me.spltSpecies_LifeformLifecycle.Panel2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.spltSpecies_LifeformLifecycle.Size = New System.Drawing.Size(112, 318)
        Me.spltSpecies_LifeformLifecycle.SplitterDistance = 185
        Me.spltSpecies_LifeformLifecycle.TabIndex = 0
        '
        'gbxSpecies_Lifeform
        '
        Me.gbxSpecies_Lifeform.Controls.Add(Me.lstFilterLifeForm)
        Me.gbxSpecies_Lifeform.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gbxSpecies_Lifeform.Location = New System.Drawing.Point(0, 0)
        Me.gbxSpecies_Lifeform.Name = "gbxSpecies_Lifeform"
        Me.gbxSpecies_Lifeform.Size = New System.Drawing.Size(112, 185)
        Me.gbxSpecies_Lifeform.TabIndex = 2
        Me.gbxSpecies_Lifeform.TabStop = False
        Me.gbxSpecies_Lifeform.Text = "Lifeform"
        '
        'lstFilterLifeForm
        '
        Me.lstFilterLifeForm.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lstFilterLifeForm.FormattingEnabled = True
        Me.lstFilterLifeForm.IntegralHeight = False
        Me.lstFilterLifeForm.Location = New System.Drawing.Point(3, 16)
        Me.lstFilterLifeForm.Name = "lstFilterLifeForm"
        Me.lstFilterLifeForm.SelectionMode = System.Windows.Forms.SelectionMode.MultiSimple
        Me.lstFilterLifeForm.Size = New System.Drawing.Size(106, 166)
        Me.lstFilterLifeForm.TabIndex = 8
        '
        'gbxSpecies_Lifecycle
        '
        Me.gbxSpecies_Lifecycle.Controls.Add(Me.lstFilterLifecycle)
        Me.gbxSpecies_Lifecycle.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gbxSpecies_Lifecycle.Location = New System.Drawing.Point(0, 0)
        Me.gbxSpecies_Lifecycle.Name = "gbxSpecies_Lifecycle"
        Me.gbxSpecies_Lifecycle.Size = New System.Drawing.Size(112, 129)
        Me.gbxSpecies_Lifecycle.TabIndex = 2
        Me.gbxSpecies_Lifecycle.TabStop = False
        Me.gbxSpecies_Lifecycle.Text = "Lifecycle"
        '
        'lstFilterLifecycle
        '
        Me.lstFilterLifecycle.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lstFilterLifecycle.FormattingEnabled = True
        Me.lstFilterLifecycle.IntegralHeight = False
        Me.lstFilterLifecycle.Location = New System.Drawing.Point(3, 16)
        Me.lstFilterLifecycle.Name = "lstFilterLifecycle"
        Me.lstFilterLifecycle.SelectionMode = System.Windows.Forms.SelectionMode.MultiSimple
        Me.lstFilterLifecycle.Size = New System.Drawing.Size(106, 110)
        Me.lstFilterLifecycle.TabIndex = 8
        '
        'pnlSpeciesList
        '
        Me.pnlSpeciesList.Controls.Add(Me.lstFilterSpecies)
        Me.pnlSpeciesList.Controls.Add(Me.gbxPicklist)
        Me.pnlSpeciesList.Dock = System.Windows.Forms.DockStyle.Right
        Me.pnlSpeciesList.Location = New System.Drawing.Point(359, 22)
        Me.pnlSpeciesList.Name = "pnlSpeciesList"
        Me.pnlSpeciesList.Size = New System.Drawing.Size(103, 318)
        Me.pnlSpeciesList.TabIndex = 10
        '
        'lstFilterSpecies
        '
        Me.lstFilterSpecies.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lstFilterSpecies.FormattingEnabled = True
        Me.lstFilterSpecies.IntegralHeight = False
        Me.lstFilterSpecies.Location = New System.Drawing.Point(0, 46)
        Me.lstFilterSpecies.Name = "lstFilterSpecies"
        Me.lstFilterSpecies.SelectionMode = System.Windows.Forms.SelectionMode.MultiSimple
        Me.lstFilterSpecies.Size = New System.Drawing.Size(103, 272)
        Me.lstFilterSpecies.TabIndex = 9
        '
        'gbxPicklist
        '
        Me.gbxPicklist.Controls.Add(Me.cboPickList)
        Me.gbxPicklist.Controls.Add(Me.chkUsePicklist)
        Me.gbxPicklist.Dock = System.Windows.Forms.DockStyle.Top
        Me.gbxPicklist.Location = New System.Drawing.Point(0, 0)
        Me.gbxPicklist.Name = "gbxPicklist"
        Me.gbxPicklist.Size = New System.Drawing.Size(103, 46)
        Me.gbxPicklist.TabIndex = 0
        Me.gbxPicklist.TabStop = False
        Me.gbxPicklist.Text = "Picklist"
        '
        'cboPickList
        '
        Me.cboPickList.Dock = System.Windows.Forms.DockStyle.Top
        Me.cboPickList.DropDownWidth = 200
        Me.cboPickList.FormattingEnabled = True
        Me.cboPickList.Location = New System.Drawing.Point(18, 16)
        Me.cboPickList.Name = "cboPickList"
        Me.cboPickList.Size = New System.Drawing.Size(82, 21)
        Me.cboPickList.TabIndex = 0
        Me.cboPickList.TabStop = False
        '
        'chkUsePicklist
        '
        Me.chkUsePicklist.AutoSize = True
        Me.chkUsePicklist.Dock = System.Windows.Forms.DockStyle.Left
        Me.chkUsePicklist.Location = New System.Drawing.Point(3, 16)
        Me.chkUsePicklist.Name = "chkUsePicklist"
        Me.chkUsePicklist.Size = New System.Drawing.Size(15, 27)
        Me.chkUsePicklist.TabIndex = 1
        Me.chkUsePicklist.UseVisualStyleBackColor = True
        '
        'hdcSampleEvent
        '
        Me.hdcSampleEvent.BackColor = System.Drawing.Color.White
        Me.hdcSampleEvent.Controls.Add(Me.gbxMonitoringStatus)
        Me.hdcSampleEvent.Controls.Add(Me.gbxSampleEvent_MaxDate)
        Me.hdcSampleEvent.Controls.Add(Me.gbxSampleEvent_MinDate)
        Me.hdcSampleEvent.Dock = System.Windows.Forms.DockStyle.Left
        Me.hdcSampleEvent.HeaderFont = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold)
        Me.hdcSampleEvent.HeaderStyle = TD.Eyefinder.HeaderStyle.Perspective
        Me.hdcSampleEvent.Location = New System.Drawing.Point(622, 3)
        Me.hdcSampleEvent.Name = "hdcSampleEvent"
        Me.hdcSampleEvent.Padding = New System.Windows.Forms.Padding(3)
        Me.hdcSampleEvent.Size = New System.Drawing.Size(287, 343)
        Me.hdcSampleEvent.TabIndex = 3
        Me.hdcSampleEvent.Text = "Sample Event"
        '
        'gbxMonitoringStatus
        '
        Me.gbxMonitoringStatus.Controls.Add(Me.lstFilterMonitoringStatus_MonitoringStatus)
        Me.gbxMonitoringStatus.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gbxMonitoringStatus.Location = New System.Drawing.Point(3, 101)
        Me.gbxMonitoringStatus.Name = "gbxMonitoringStatus"
        Me.gbxMonitoringStatus.Size = New System.Drawing.Size(281, 239)
        Me.gbxMonitoringStatus.TabIndex = 9
        Me.gbxMonitoringStatus.TabStop = False
        Me.gbxMonitoringStatus.Text = "Monitoring Status"
        '
        'lstFilterMonitoringStatus_MonitoringStatus
        '
        Me.lstFilterMonitoringStatus_MonitoringStatus.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lstFilterMonitoringStatus_MonitoringStatus.Enabled = False
        Me.lstFilterMonitoringStatus_MonitoringStatus.FormattingEnabled = True
        Me.lstFilterMonitoringStatus_MonitoringStatus.HorizontalScrollbar = True
        Me.lstFilterMonitoringStatus_MonitoringStatus.IntegralHeight = False
        Me.lstFilterMonitoringStatus_MonitoringStatus.Location = New System.Drawing.Point(3, 16)
        Me.lstFilterMonitoringStatus_MonitoringStatus.Name = "lstFilterMonitoringStatus_MonitoringStatus"
        Me.lstFilterMonitoringStatus_MonitoringStatus.SelectionMode = System.Windows.Forms.SelectionMode.MultiSimple
        Me.lstFilterMonitoringStatus_MonitoringStatus.Size = New System.Drawing.Size(275, 220)
        Me.lstFilterMonitoringStatus_MonitoringStatus.TabIndex = 8
        '
        'gbxSampleEvent_MaxDate
        '
        Me.gbxSampleEvent_MaxDate.Controls.Add(Me.dtpSampleEvent_MaxDate)
        Me.gbxSampleEvent_MaxDate.Dock = System.Windows.Forms.DockStyle.Top
        Me.gbxSampleEvent_MaxDate.Location = New System.Drawing.Point(3, 62)
        Me.gbxSampleEvent_MaxDate.Name = "gbxSampleEvent_MaxDate"
        Me.gbxSampleEvent_MaxDate.Size = New System.Drawing.Size(281, 39)
        Me.gbxSampleEvent_MaxDate.TabIndex = 1
        Me.gbxSampleEvent_MaxDate.TabStop = False
        Me.gbxSampleEvent_MaxDate.Text = "Max Date"
        '
        'dtpSampleEvent_MaxDate
        '
        Me.dtpSampleEvent_MaxDate.Checked = False
        Me.dtpSampleEvent_MaxDate.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dtpSampleEvent_MaxDate.Enabled = False
        Me.dtpSampleEvent_MaxDate.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpSampleEvent_MaxDate.Location = New System.Drawing.Point(3, 16)
        Me.dtpSampleEvent_MaxDate.Name = "dtpSampleEvent_MaxDate"
        Me.dtpSampleEvent_MaxDate.ShowCheckBox = True
        Me.dtpSampleEvent_MaxDate.Size = New System.Drawing.Size(275, 20)
        Me.dtpSampleEvent_MaxDate.TabIndex = 1
        '
        'gbxSampleEvent_MinDate
        '
        Me.gbxSampleEvent_MinDate.Controls.Add(Me.dtpSampleEvent_MinDate)
        Me.gbxSampleEvent_MinDate.Dock = System.Windows.Forms.DockStyle.Top
        Me.gbxSampleEvent_MinDate.Location = New System.Drawing.Point(3, 22)
        Me.gbxSampleEvent_MinDate.Name = "gbxSampleEvent_MinDate"
        Me.gbxSampleEvent_MinDate.Size = New System.Drawing.Size(281, 40)
        Me.gbxSampleEvent_MinDate.TabIndex = 0
        Me.gbxSampleEvent_MinDate.TabStop = False
        Me.gbxSampleEvent_MinDate.Text = "Min Date"
        '
        'dtpSampleEvent_MinDate
        '
        Me.dtpSampleEvent_MinDate.Checked = False
        Me.dtpSampleEvent_MinDate.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dtpSampleEvent_MinDate.Enabled = False
        Me.dtpSampleEvent_MinDate.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpSampleEvent_MinDate.Location = New System.Drawing.Point(3, 16)
        Me.dtpSampleEvent_MinDate.Name = "dtpSampleEvent_MinDate"
        Me.dtpSampleEvent_MinDate.ShowCheckBox = True
        Me.dtpSampleEvent_MinDate.Size = New System.Drawing.Size(275, 20)
        Me.dtpSampleEvent_MinDate.TabIndex = 0
        '
        'hdcFilterMacroplot
        '
        Me.hdcFilterMacroplot.BackColor = System.Drawing.Color.White
        Me.hdcFilterMacroplot.Controls.Add(Me.spltFilterMacroplot_TypePurpose)
        Me.hdcFilterMacroplot.Controls.Add(Me.pnlPlotProjectUnit)
        Me.hdcFilterMacroplot.Dock = System.Windows.Forms.DockStyle.Left
        Me.hdcFilterMacroplot.HeaderFont = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold)
        Me.hdcFilterMacroplot.HeaderStyle = TD.Eyefinder.HeaderStyle.Perspective
        Me.hdcFilterMacroplot.Location = New System.Drawing.Point(188, 3)
        Me.hdcFilterMacroplot.Name = "hdcFilterMacroplot"
        Me.hdcFilterMacroplot.Padding = New System.Windows.Forms.Padding(3)
        Me.hdcFilterMacroplot.Size = New System.Drawing.Size(434, 343)
        Me.hdcFilterMacroplot.TabIndex = 2
        Me.hdcFilterMacroplot.Text = "Macroplot"
        '
        'spltFilterMacroplot_TypePurpose
        '
        Me.spltFilterMacroplot_TypePurpose.Dock = System.Windows.Forms.DockStyle.Fill
        Me.spltFilterMacroplot_TypePurpose.Location = New System.Drawing.Point(3, 22)
        Me.spltFilterMacroplot_TypePurpose.Name = "spltFilterMacroplot_TypePurpose"
        Me.spltFilterMacroplot_TypePurpose.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'spltFilterMacroplot_TypePurpose.Panel1
        '
        Me.spltFilterMacroplot_TypePurpose.Panel1.Controls.Add(Me.gbxFilterMacroplot_PlotType)
        Me.spltFilterMacroplot_TypePurpose.Panel1.RightToLeft = System.Windows.Forms.RightToLeft.No
        '
        'spltFilterMacroplot_TypePurpose.Panel2
        '
        Me.spltFilterMacroplot_TypePurpose.Panel2.Controls.Add(Me.gbxFilterMacroplot_PlotPurpose)
        Me.spltFilterMacroplot_TypePurpose.Panel2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.spltFilterMacroplot_TypePurpose.Size = New System.Drawing.Size(153, 318)
        Me.spltFilterMacroplot_TypePurpose.SplitterDistance = 121
        Me.spltFilterMacroplot_TypePurpose.TabIndex = 5
        '
        'gbxFilterMacroplot_PlotType
        '
        Me.gbxFilterMacroplot_PlotType.Controls.Add(Me.lstFilterMacroplot_Type)
        Me.gbxFilterMacroplot_PlotType.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gbxFilterMacroplot_PlotType.Location = New System.Drawing.Point(0, 0)
        Me.gbxFilterMacroplot_PlotType.Name = "gbxFilterMacroplot_PlotType"
        Me.gbxFilterMacroplot_PlotType.Size = New System.Drawing.Size(153, 121)
        Me.gbxFilterMacroplot_PlotType.TabIndex = 1
        Me.gbxFilterMacroplot_PlotType.TabStop = False
        Me.gbxFilterMacroplot_PlotType.Text = "Plot Type"
        '
        'lstFilterMacroplot_Type
        '
        Me.lstFilterMacroplot_Type.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lstFilterMacroplot_Type.Enabled = False
        Me.lstFilterMacroplot_Type.FormattingEnabled = True
        Me.lstFilterMacroplot_Type.IntegralHeight = False
        Me.lstFilterMacroplot_Type.Location = New System.Drawing.Point(3, 16)
        Me.lstFilterMacroplot_Type.Name = "lstFilterMacroplot_Type"
        Me.lstFilterMacroplot_Type.SelectionMode = System.Windows.Forms.SelectionMode.MultiExtended
        Me.lstFilterMacroplot_Type.Size = New System.Drawing.Size(147, 102)
        Me.lstFilterMacroplot_Type.TabIndex = 7
        '
        'gbxFilterMacroplot_PlotPurpose
        '
        Me.gbxFilterMacroplot_PlotPurpose.Controls.Add(Me.lstFilterMacroplot_Purpose)
        Me.gbxFilterMacroplot_PlotPurpose.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gbxFilterMacroplot_PlotPurpose.Location = New System.Drawing.Point(0, 0)
        Me.gbxFilterMacroplot_PlotPurpose.Name = "gbxFilterMacroplot_PlotPurpose"
        Me.gbxFilterMacroplot_PlotPurpose.Size = New System.Drawing.Size(153, 193)
        Me.gbxFilterMacroplot_PlotPurpose.TabIndex = 0
        Me.gbxFilterMacroplot_PlotPurpose.TabStop = False
        Me.gbxFilterMacroplot_PlotPurpose.Text = "Plot Purpose"
        '
        'lstFilterMacroplot_Purpose
        '
        Me.lstFilterMacroplot_Purpose.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lstFilterMacroplot_Purpose.Enabled = False
        Me.lstFilterMacroplot_Purpose.FormattingEnabled = True
        Me.lstFilterMacroplot_Purpose.IntegralHeight = False
        Me.lstFilterMacroplot_Purpose.Location = New System.Drawing.Point(3, 16)
        Me.lstFilterMacroplot_Purpose.Name = "lstFilterMacroplot_Purpose"
        Me.lstFilterMacroplot_Purpose.SelectionMode = System.Windows.Forms.SelectionMode.MultiSimple
        Me.lstFilterMacroplot_Purpose.Size = New System.Drawing.Size(147, 174)
        Me.lstFilterMacroplot_Purpose.TabIndex = 8
        '
        'pnlPlotProjectUnit
        '
        Me.pnlPlotProjectUnit.Controls.Add(Me.gbxMacroplotName)
        Me.pnlPlotProjectUnit.Dock = System.Windows.Forms.DockStyle.Right
        Me.pnlPlotProjectUnit.Location = New System.Drawing.Point(156, 22)
        Me.pnlPlotProjectUnit.Name = "pnlPlotProjectUnit"
        Me.pnlPlotProjectUnit.Size = New System.Drawing.Size(275, 318)
        Me.pnlPlotProjectUnit.TabIndex = 7
        '
        'gbxMacroplotName
        '
        Me.gbxMacroplotName.Controls.Add(Me.lstFilterMacroplot_Macroplot)
        Me.gbxMacroplotName.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gbxMacroplotName.Location = New System.Drawing.Point(0, 0)
        Me.gbxMacroplotName.Name = "gbxMacroplotName"
        Me.gbxMacroplotName.Size = New System.Drawing.Size(275, 318)
        Me.gbxMacroplotName.TabIndex = 0
        Me.gbxMacroplotName.TabStop = False
        Me.gbxMacroplotName.Text = "Plot Name"
        '
        'lstFilterMacroplot_Macroplot
        '
        Me.lstFilterMacroplot_Macroplot.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lstFilterMacroplot_Macroplot.Enabled = False
        Me.lstFilterMacroplot_Macroplot.FormattingEnabled = True
        Me.lstFilterMacroplot_Macroplot.HorizontalScrollbar = True
        Me.lstFilterMacroplot_Macroplot.IntegralHeight = False
        Me.lstFilterMacroplot_Macroplot.Location = New System.Drawing.Point(3, 16)
        Me.lstFilterMacroplot_Macroplot.Name = "lstFilterMacroplot_Macroplot"
        Me.lstFilterMacroplot_Macroplot.SelectionMode = System.Windows.Forms.SelectionMode.MultiSimple
        Me.lstFilterMacroplot_Macroplot.Size = New System.Drawing.Size(269, 299)
        Me.lstFilterMacroplot_Macroplot.TabIndex = 6
        '
        'hdcFilterMethod
        '
        Me.hdcFilterMethod.BackColor = System.Drawing.Color.White
        Me.hdcFilterMethod.Controls.Add(Me.gbxMethod)
        Me.hdcFilterMethod.Controls.Add(Me.gbxProtocol)
        Me.hdcFilterMethod.Dock = System.Windows.Forms.DockStyle.Left
        Me.hdcFilterMethod.HeaderFont = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold)
        Me.hdcFilterMethod.HeaderStyle = TD.Eyefinder.HeaderStyle.Perspective
        Me.hdcFilterMethod.Location = New System.Drawing.Point(3, 3)
        Me.hdcFilterMethod.Name = "hdcFilterMethod"
        Me.hdcFilterMethod.Padding = New System.Windows.Forms.Padding(3)
        Me.hdcFilterMethod.Size = New System.Drawing.Size(185, 343)
        Me.hdcFilterMethod.TabIndex = 0
        Me.hdcFilterMethod.Text = "Protocol and Method"
        '
        'gbxMethod
        '
        Me.gbxMethod.Controls.Add(Me.lstFilterMethod_Method)
        Me.gbxMethod.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gbxMethod.Location = New System.Drawing.Point(3, 68)
        Me.gbxMethod.Name = "gbxMethod"
        Me.gbxMethod.Size = New System.Drawing.Size(179, 272)
        Me.gbxMethod.TabIndex = 3
        Me.gbxMethod.TabStop = False
        Me.gbxMethod.Text = "Method"
        '
        'lstFilterMethod_Method
        '
        Me.lstFilterMethod_Method.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lstFilterMethod_Method.FormattingEnabled = True
        Me.lstFilterMethod_Method.IntegralHeight = False
        Me.lstFilterMethod_Method.Location = New System.Drawing.Point(3, 16)
        Me.lstFilterMethod_Method.MaximumSize = New System.Drawing.Size(179, 225)
        Me.lstFilterMethod_Method.Name = "lstFilterMethod_Method"
        Me.lstFilterMethod_Method.Size = New System.Drawing.Size(173, 225)
        Me.lstFilterMethod_Method.TabIndex = 1
        '
        'gbxProtocol
        '
        Me.gbxProtocol.Controls.Add(Me.cboProtocol)
        Me.gbxProtocol.Dock = System.Windows.Forms.DockStyle.Top
        Me.gbxProtocol.Location = New System.Drawing.Point(3, 22)
        Me.gbxProtocol.Name = "gbxProtocol"
        Me.gbxProtocol.Size = New System.Drawing.Size(179, 46)
        Me.gbxProtocol.TabIndex = 2
        Me.gbxProtocol.TabStop = False
        Me.gbxProtocol.Text = "Protocol"
        '
        'cboProtocol
        '
        Me.cboProtocol.Dock = System.Windows.Forms.DockStyle.Top
        Me.cboProtocol.DropDownWidth = 200
        Me.cboProtocol.Location = New System.Drawing.Point(3, 16)
        Me.cboProtocol.Name = "cboProtocol"
        Me.cboProtocol.Size = New System.Drawing.Size(173, 21)
        Me.cboProtocol.TabIndex = 0
        Me.cboProtocol.TabStop = False
        '
        'tabAdditionalData
        '
        Me.tabAdditionalData.AutoScroll = True
        Me.tabAdditionalData.AutoScrollMinSize = New System.Drawing.Size(762, 0)
        Me.tabAdditionalData.Controls.Add(Me.hdcSpecialCalcFields)
        Me.tabAdditionalData.Controls.Add(Me.hdcCalcArea)
        Me.tabAdditionalData.Controls.Add(Me.hdcSpeciesFields)
        Me.tabAdditionalData.Controls.Add(Me.hdcMacroplotFields)
        Me.tabAdditionalData.Controls.Add(Me.hdcMoreStatusFields)
        Me.tabAdditionalData.Controls.Add(Me.hdcSampleEventFields)
        Me.tabAdditionalData.Location = New System.Drawing.Point(4, 22)
        Me.tabAdditionalData.Name = "tabAdditionalData"
        Me.tabAdditionalData.Padding = New System.Windows.Forms.Padding(3)
        Me.tabAdditionalData.Size = New System.Drawing.Size(1381, 349)
        Me.tabAdditionalData.TabIndex = 1
        Me.tabAdditionalData.Text = "Additional / Calculated Fields"
        Me.tabAdditionalData.UseVisualStyleBackColor = True
        '
        'hdcSpecialCalcFields
        '
        Me.hdcSpecialCalcFields.BackColor = System.Drawing.SystemColors.Window
        Me.hdcSpecialCalcFields.Controls.Add(Me.gbxCalcDBH2Field)
        Me.hdcSpecialCalcFields.Controls.Add(Me.cbxCalcDBH2)
        Me.hdcSpecialCalcFields.Dock = System.Windows.Forms.DockStyle.Left
        Me.hdcSpecialCalcFields.HeaderFont = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold)
        Me.hdcSpecialCalcFields.HeaderStyle = TD.Eyefinder.HeaderStyle.Perspective
        Me.hdcSpecialCalcFields.Location = New System.Drawing.Point(831, 3)
        Me.hdcSpecialCalcFields.Name = "hdcSpecialCalcFields"
        Me.hdcSpecialCalcFields.Padding = New System.Windows.Forms.Padding(3, 0, 3, 0)
        Me.hdcSpecialCalcFields.Size = New System.Drawing.Size(150, 343)
        Me.hdcSpecialCalcFields.TabIndex = 9
        Me.hdcSpecialCalcFields.Text = "Calculated Fields"
        '
        'gbxCalcDBH2Field
        '
        Me.gbxCalcDBH2Field.BackColor = System.Drawing.SystemColors.Window
        Me.gbxCalcDBH2Field.Controls.Add(Me.cboCalcDBH2Field)
        Me.gbxCalcDBH2Field.Dock = System.Windows.Forms.DockStyle.Top
        Me.gbxCalcDBH2Field.Location = New System.Drawing.Point(3, 48)
        Me.gbxCalcDBH2Field.Name = "gbxCalcDBH2Field"
        Me.gbxCalcDBH2Field.Size = New System.Drawing.Size(144, 44)
        Me.gbxCalcDBH2Field.TabIndex = 6
        Me.gbxCalcDBH2Field.TabStop = False
        Me.gbxCalcDBH2Field.Text = "DBH Field (for BA)"
        '
        'cboCalcDBH2Field
        '
        Me.cboCalcDBH2Field.Dock = System.Windows.Forms.DockStyle.Top
        Me.cboCalcDBH2Field.DropDownWidth = 144
        Me.cboCalcDBH2Field.FormattingEnabled = True
        Me.cboCalcDBH2Field.Location = New System.Drawing.Point(3, 16)
        Me.cboCalcDBH2Field.Name = "cboCalcDBH2Field"
        Me.cboCalcDBH2Field.Size = New System.Drawing.Size(138, 21)
        Me.cboCalcDBH2Field.TabIndex = 0
        '
        'cbxCalcDBH2
        '
        Me.cbxCalcDBH2.AutoSize = True
        Me.cbxCalcDBH2.Dock = System.Windows.Forms.DockStyle.Top
        Me.cbxCalcDBH2.Enabled = False
        Me.cbxCalcDBH2.Location = New System.Drawing.Point(3, 19)
        Me.cbxCalcDBH2.Name = "cbxCalcDBH2"
        Me.cbxCalcDBH2.Padding = New System.Windows.Forms.Padding(6)
        Me.cbxCalcDBH2.Size = New System.Drawing.Size(144, 29)
        Me.cbxCalcDBH2.TabIndex = 0
        Me.cbxCalcDBH2.Text = "Calculate DBH^2"
        Me.cbxCalcDBH2.UseVisualStyleBackColor = True
        '
        'hdcCalcArea
        '
        Me.hdcCalcArea.BackColor = System.Drawing.SystemColors.Window
        Me.hdcCalcArea.Controls.Add(Me.gbxWidth)
        Me.hdcCalcArea.Controls.Add(Me.gbxCalcAreaLength)
        Me.hdcCalcArea.Controls.Add(Me.gbxQuad)
        Me.hdcCalcArea.Controls.Add(Me.gbxNumTran)
        Me.hdcCalcArea.Controls.Add(Me.cbxCalcArea)
        Me.hdcCalcArea.Controls.Add(Me.cbxCalcSubSamp)
        Me.hdcCalcArea.Dock = System.Windows.Forms.DockStyle.Left
        Me.hdcCalcArea.HeaderFont = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold)
        Me.hdcCalcArea.HeaderStyle = TD.Eyefinder.HeaderStyle.Perspective
        Me.hdcCalcArea.Location = New System.Drawing.Point(621, 3)
        Me.hdcCalcArea.Name = "hdcCalcArea"
        Me.hdcCalcArea.Padding = New System.Windows.Forms.Padding(3, 0, 3, 0)
        Me.hdcCalcArea.Size = New System.Drawing.Size(210, 343)
        Me.hdcCalcArea.TabIndex = 10
        Me.hdcCalcArea.Text = "Number of Subsamples and Area"
        '
        'gbxWidth
        '
        Me.gbxWidth.BackColor = System.Drawing.SystemColors.Window
        Me.gbxWidth.Controls.Add(Me.cboCalcAreaWidth)
        Me.gbxWidth.Dock = System.Windows.Forms.DockStyle.Top
        Me.gbxWidth.Location = New System.Drawing.Point(3, 209)
        Me.gbxWidth.Name = "gbxWidth"
        Me.gbxWidth.Size = New System.Drawing.Size(204, 44)
        Me.gbxWidth.TabIndex = 8
        Me.gbxWidth.TabStop = False
        Me.gbxWidth.Text = "Quadrat Width"
        '
        'cboCalcAreaWidth
        '
        Me.cboCalcAreaWidth.Dock = System.Windows.Forms.DockStyle.Top
        Me.cboCalcAreaWidth.DropDownWidth = 144
        Me.cboCalcAreaWidth.FormattingEnabled = True
        Me.cboCalcAreaWidth.Location = New System.Drawing.Point(3, 16)
        Me.cboCalcAreaWidth.Name = "cboCalcAreaWidth"
        Me.cboCalcAreaWidth.Size = New System.Drawing.Size(198, 21)
        Me.cboCalcAreaWidth.TabIndex = 0
        '
        'gbxCalcAreaLength
        '
        Me.gbxCalcAreaLength.BackColor = System.Drawing.SystemColors.Window
        Me.gbxCalcAreaLength.Controls.Add(Me.cboCalcAreaLength)
        Me.gbxCalcAreaLength.Dock = System.Windows.Forms.DockStyle.Top
        Me.gbxCalcAreaLength.Location = New System.Drawing.Point(3, 165)
        Me.gbxCalcAreaLength.Name = "gbxCalcAreaLength"
        Me.gbxCalcAreaLength.Size = New System.Drawing.Size(204, 44)
        Me.gbxCalcAreaLength.TabIndex = 6
        Me.gbxCalcAreaLength.TabStop = False
        Me.gbxCalcAreaLength.Text = "Quadrat Length"
        '
        'cboCalcAreaLength
        '
        Me.cboCalcAreaLength.Dock = System.Windows.Forms.DockStyle.Top
        Me.cboCalcAreaLength.DropDownWidth = 144
        Me.cboCalcAreaLength.FormattingEnabled = True
        Me.cboCalcAreaLength.Location = New System.Drawing.Point(3, 16)
        Me.cboCalcAreaLength.Name = "cboCalcAreaLength"
        Me.cboCalcAreaLength.Size = New System.Drawing.Size(198, 21)
        Me.cboCalcAreaLength.TabIndex = 0
        '
        'gbxQuad
        '
        Me.gbxQuad.BackColor = System.Drawing.SystemColors.Window
        Me.gbxQuad.Controls.Add(Me.cboCalcAreaNumQuadTran)
        Me.gbxQuad.Dock = System.Windows.Forms.DockStyle.Top
        Me.gbxQuad.Location = New System.Drawing.Point(3, 121)
        Me.gbxQuad.Name = "gbxQuad"
        Me.gbxQuad.Size = New System.Drawing.Size(204, 44)
        Me.gbxQuad.TabIndex = 10
        Me.gbxQuad.TabStop = False
        Me.gbxQuad.Text = "Num. Quad./Num. Pts./Tran. Len."
        '
        'cboCalcAreaNumQuadTran
        '
        Me.cboCalcAreaNumQuadTran.Dock = System.Windows.Forms.DockStyle.Top
        Me.cboCalcAreaNumQuadTran.DropDownWidth = 144
        Me.cboCalcAreaNumQuadTran.FormattingEnabled = True
        Me.cboCalcAreaNumQuadTran.Location = New System.Drawing.Point(3, 16)
        Me.cboCalcAreaNumQuadTran.Name = "cboCalcAreaNumQuadTran"
        Me.cboCalcAreaNumQuadTran.Size = New System.Drawing.Size(198, 21)
        Me.cboCalcAreaNumQuadTran.TabIndex = 0
        '
        'gbxNumTran
        '
        Me.gbxNumTran.BackColor = System.Drawing.SystemColors.Window
        Me.gbxNumTran.Controls.Add(Me.cboCalcAreaNumTran)
        Me.gbxNumTran.Dock = System.Windows.Forms.DockStyle.Top
        Me.gbxNumTran.Location = New System.Drawing.Point(3, 77)
        Me.gbxNumTran.Name = "gbxNumTran"
        Me.gbxNumTran.Size = New System.Drawing.Size(204, 44)
        Me.gbxNumTran.TabIndex = 9
        Me.gbxNumTran.TabStop = False
        Me.gbxNumTran.Text = "Num. Transects"
        '
        'cboCalcAreaNumTran
        '
        Me.cboCalcAreaNumTran.Dock = System.Windows.Forms.DockStyle.Top
        Me.cboCalcAreaNumTran.DropDownWidth = 144
        Me.cboCalcAreaNumTran.FormattingEnabled = True
        Me.cboCalcAreaNumTran.Location = New System.Drawing.Point(3, 16)
        Me.cboCalcAreaNumTran.Name = "cboCalcAreaNumTran"
        Me.cboCalcAreaNumTran.Size = New System.Drawing.Size(198, 21)
        Me.cboCalcAreaNumTran.TabIndex = 0
        '
        'cbxCalcArea
        '
        Me.cbxCalcArea.AutoSize = True
        Me.cbxCalcArea.Dock = System.Windows.Forms.DockStyle.Top
        Me.cbxCalcArea.Enabled = False
        Me.cbxCalcArea.Location = New System.Drawing.Point(3, 48)
        Me.cbxCalcArea.Name = "cbxCalcArea"
        Me.cbxCalcArea.Padding = New System.Windows.Forms.Padding(6)
        Me.cbxCalcArea.Size = New System.Drawing.Size(204, 29)
        Me.cbxCalcArea.TabIndex = 0
        Me.cbxCalcArea.Text = "Calculate Area"
        Me.cbxCalcArea.UseVisualStyleBackColor = True
        '
        'cbxCalcSubSamp
        '
        Me.cbxCalcSubSamp.AutoSize = True
        Me.cbxCalcSubSamp.Dock = System.Windows.Forms.DockStyle.Top
        Me.cbxCalcSubSamp.Enabled = False
        Me.cbxCalcSubSamp.Location = New System.Drawing.Point(3, 19)
        Me.cbxCalcSubSamp.Name = "cbxCalcSubSamp"
        Me.cbxCalcSubSamp.Padding = New System.Windows.Forms.Padding(6)
        Me.cbxCalcSubSamp.Size = New System.Drawing.Size(204, 29)
        Me.cbxCalcSubSamp.TabIndex = 7
        Me.cbxCalcSubSamp.Text = "Calculate  Number of  Subsamples"
        Me.cbxCalcSubSamp.UseVisualStyleBackColor = True
        '
        'hdcSpeciesFields
        '
        Me.hdcSpeciesFields.BackColor = System.Drawing.Color.White
        Me.hdcSpeciesFields.Controls.Add(Me.pnlSpeciesFields)
        Me.hdcSpeciesFields.Dock = System.Windows.Forms.DockStyle.Left
        Me.hdcSpeciesFields.HeaderFont = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold)
        Me.hdcSpeciesFields.HeaderStyle = TD.Eyefinder.HeaderStyle.Perspective
        Me.hdcSpeciesFields.Location = New System.Drawing.Point(471, 3)
        Me.hdcSpeciesFields.Name = "hdcSpeciesFields"
        Me.hdcSpeciesFields.Size = New System.Drawing.Size(150, 343)
        Me.hdcSpeciesFields.TabIndex = 2
        Me.hdcSpeciesFields.Text = "Species Fields"
        '
        'pnlSpeciesFields
        '
        Me.pnlSpeciesFields.AutoScroll = True
        Me.pnlSpeciesFields.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pnlSpeciesFields.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlSpeciesFields.Location = New System.Drawing.Point(0, 19)
        Me.pnlSpeciesFields.Name = "pnlSpeciesFields"
        Me.pnlSpeciesFields.Size = New System.Drawing.Size(150, 324)
        Me.pnlSpeciesFields.TabIndex = 1
        '
        'hdcMacroplotFields
        '
        Me.hdcMacroplotFields.BackColor = System.Drawing.Color.White
        Me.hdcMacroplotFields.Controls.Add(Me.pnlMacroplotFields)
        Me.hdcMacroplotFields.Dock = System.Windows.Forms.DockStyle.Left
        Me.hdcMacroplotFields.HeaderFont = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold)
        Me.hdcMacroplotFields.HeaderStyle = TD.Eyefinder.HeaderStyle.Perspective
        Me.hdcMacroplotFields.Location = New System.Drawing.Point(321, 3)
        Me.hdcMacroplotFields.Name = "hdcMacroplotFields"
        Me.hdcMacroplotFields.Size = New System.Drawing.Size(150, 343)
        Me.hdcMacroplotFields.TabIndex = 0
        Me.hdcMacroplotFields.Text = "Macroplot Fields"
        '
        'pnlMacroplotFields
        '
        Me.pnlMacroplotFields.AutoScroll = True
        Me.pnlMacroplotFields.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pnlMacroplotFields.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlMacroplotFields.Location = New System.Drawing.Point(0, 19)
        Me.pnlMacroplotFields.Name = "pnlMacroplotFields"
        Me.pnlMacroplotFields.Size = New System.Drawing.Size(150, 324)
        Me.pnlMacroplotFields.TabIndex = 1
        '
        'hdcMoreStatusFields
        '
        Me.hdcMoreStatusFields.BackColor = System.Drawing.Color.White
        Me.hdcMoreStatusFields.Controls.Add(Me.pnlMonitoringStatusFields)
        Me.hdcMoreStatusFields.Dock = System.Windows.Forms.DockStyle.Left
        Me.hdcMoreStatusFields.HeaderFont = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold)
        Me.hdcMoreStatusFields.HeaderStyle = TD.Eyefinder.HeaderStyle.Perspective
        Me.hdcMoreStatusFields.Location = New System.Drawing.Point(171, 3)
        Me.hdcMoreStatusFields.Name = "hdcMoreStatusFields"
        Me.hdcMoreStatusFields.Size = New System.Drawing.Size(150, 343)
        Me.hdcMoreStatusFields.TabIndex = 3
        Me.hdcMoreStatusFields.Text = "Monitoring Status Fields"
        '
        'pnlMonitoringStatusFields
        '
        Me.pnlMonitoringStatusFields.AutoScroll = True
        Me.pnlMonitoringStatusFields.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pnlMonitoringStatusFields.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlMonitoringStatusFields.Location = New System.Drawing.Point(0, 19)
        Me.pnlMonitoringStatusFields.Name = "pnlMonitoringStatusFields"
        Me.pnlMonitoringStatusFields.Size = New System.Drawing.Size(150, 324)
        Me.pnlMonitoringStatusFields.TabIndex = 1
        '
        'hdcSampleEventFields
        '
        Me.hdcSampleEventFields.BackColor = System.Drawing.Color.White
        Me.hdcSampleEventFields.Controls.Add(Me.pnlSampleEventFields)
        Me.hdcSampleEventFields.Dock = System.Windows.Forms.DockStyle.Left
        Me.hdcSampleEventFields.HeaderFont = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold)
        Me.hdcSampleEventFields.HeaderStyle = TD.Eyefinder.HeaderStyle.Perspective
        Me.hdcSampleEventFields.Location = New System.Drawing.Point(3, 3)
        Me.hdcSampleEventFields.Name = "hdcSampleEventFields"
        Me.hdcSampleEventFields.Size = New System.Drawing.Size(168, 343)
        Me.hdcSampleEventFields.TabIndex = 1
        Me.hdcSampleEventFields.Text = "Sample Event Fields"
        '
        'pnlSampleEventFields
        '
        Me.pnlSampleEventFields.AutoScroll = True
        Me.pnlSampleEventFields.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pnlSampleEventFields.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlSampleEventFields.Location = New System.Drawing.Point(0, 19)
        Me.pnlSampleEventFields.Name = "pnlSampleEventFields"
        Me.pnlSampleEventFields.Size = New System.Drawing.Size(168, 324)
        Me.pnlSampleEventFields.TabIndex = 0
        '
        'tabClassify
        '
        Me.tabClassify.AutoScroll = True
        Me.tabClassify.AutoScrollMinSize = New System.Drawing.Size(600, 0)
        Me.tabClassify.Controls.Add(Me.pnlClassifyGrid)
        Me.tabClassify.Controls.Add(Me.pnlClassifyField)
        Me.tabClassify.Location = New System.Drawing.Point(4, 22)
        Me.tabClassify.Name = "tabClassify"
        Me.tabClassify.Size = New System.Drawing.Size(1381, 349)
        Me.tabClassify.TabIndex = 2
        Me.tabClassify.Text = "Classify"
        Me.tabClassify.UseVisualStyleBackColor = True
        '
        'pnlClassifyGrid
        '
        Me.pnlClassifyGrid.Controls.Add(Me.dtgClasses)
        Me.pnlClassifyGrid.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlClassifyGrid.Location = New System.Drawing.Point(144, 0)
        Me.pnlClassifyGrid.Name = "pnlClassifyGrid"
        Me.pnlClassifyGrid.Size = New System.Drawing.Size(1237, 349)
        Me.pnlClassifyGrid.TabIndex = 5
        '
        'dtgClasses
        '
        Me.dtgClasses.AllowUserToOrderColumns = True
        Me.dtgClasses.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dtgClasses.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dtgClasses.Location = New System.Drawing.Point(0, 0)
        Me.dtgClasses.Name = "dtgClasses"
        Me.dtgClasses.RowHeadersVisible = False
        Me.dtgClasses.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.dtgClasses.Size = New System.Drawing.Size(1237, 349)
        Me.dtgClasses.TabIndex = 2
        '
        'pnlClassifyField
        '
        Me.pnlClassifyField.AutoScroll = True
        Me.pnlClassifyField.Controls.Add(Me.btnClassifyApply)
        Me.pnlClassifyField.Controls.Add(Me.btnClassifyClear)
        Me.pnlClassifyField.Controls.Add(Me.cboClassifyField)
        Me.pnlClassifyField.Controls.Add(Me.lblClassifyField)
        Me.pnlClassifyField.Dock = System.Windows.Forms.DockStyle.Left
        Me.pnlClassifyField.Location = New System.Drawing.Point(0, 0)
        Me.pnlClassifyField.Name = "pnlClassifyField"
        Me.pnlClassifyField.Size = New System.Drawing.Size(144, 349)
        Me.pnlClassifyField.TabIndex = 4
        '
        'btnClassifyApply
        '
        Me.btnClassifyApply.Location = New System.Drawing.Point(30, 67)
        Me.btnClassifyApply.Name = "btnClassifyApply"
        Me.btnClassifyApply.Size = New System.Drawing.Size(75, 23)
        Me.btnClassifyApply.TabIndex = 3
        Me.btnClassifyApply.Text = "Apply"
        Me.btnClassifyApply.UseVisualStyleBackColor = True
        '
        'btnClassifyClear
        '
        Me.btnClassifyClear.Location = New System.Drawing.Point(30, 120)
        Me.btnClassifyClear.Name = "btnClassifyClear"
        Me.btnClassifyClear.Size = New System.Drawing.Size(75, 23)
        Me.btnClassifyClear.TabIndex = 2
        Me.btnClassifyClear.Text = "Clear"
        Me.btnClassifyClear.UseVisualStyleBackColor = True
        '
        'cboClassifyField
        '
        Me.cboClassifyField.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboClassifyField.FormattingEnabled = True
        Me.cboClassifyField.Location = New System.Drawing.Point(3, 37)
        Me.cboClassifyField.Name = "cboClassifyField"
        Me.cboClassifyField.Size = New System.Drawing.Size(135, 21)
        Me.cboClassifyField.TabIndex = 0
        '
        'lblClassifyField
        '
        Me.lblClassifyField.AutoSize = True
        Me.lblClassifyField.Location = New System.Drawing.Point(0, 14)
        Me.lblClassifyField.Name = "lblClassifyField"
        Me.lblClassifyField.Size = New System.Drawing.Size(81, 13)
        Me.lblClassifyField.TabIndex = 1
        Me.lblClassifyField.Text = "Field to classify:"
        '
        'tabGrouping
        '
        Me.tabGrouping.AutoScroll = True
        Me.tabGrouping.AutoScrollMinSize = New System.Drawing.Size(776, 0)
        Me.tabGrouping.Controls.Add(Me.hdcGroupByFields)
        Me.tabGrouping.Controls.Add(Me.hdcMacroplotGroupBy)
        Me.tabGrouping.Location = New System.Drawing.Point(4, 22)
        Me.tabGrouping.Name = "tabGrouping"
        Me.tabGrouping.Size = New System.Drawing.Size(1381, 349)
        Me.tabGrouping.TabIndex = 3
        Me.tabGrouping.Text = "Grouping"
        Me.tabGrouping.UseVisualStyleBackColor = True
        '
        'hdcGroupByFields
        '
        Me.hdcGroupByFields.BackColor = System.Drawing.SystemColors.Window
        Me.hdcGroupByFields.Controls.Add(Me.gbxSpeciesGroupBy)
        Me.hdcGroupByFields.Controls.Add(Me.gbxMethodAttGroupByFields)
        Me.hdcGroupByFields.Controls.Add(Me.gbxSampleAttGroupByFields)
        Me.hdcGroupByFields.Dock = System.Windows.Forms.DockStyle.Left
        Me.hdcGroupByFields.HeaderFont = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold)
        Me.hdcGroupByFields.HeaderStyle = TD.Eyefinder.HeaderStyle.Perspective
        Me.hdcGroupByFields.Location = New System.Drawing.Point(164, 0)
        Me.hdcGroupByFields.Name = "hdcGroupByFields"
        Me.hdcGroupByFields.Padding = New System.Windows.Forms.Padding(3, 0, 3, 0)
        Me.hdcGroupByFields.Size = New System.Drawing.Size(397, 349)
        Me.hdcGroupByFields.TabIndex = 6
        Me.hdcGroupByFields.Text = "Method Fields to Group By"
        '
        'gbxSpeciesGroupBy
        '
        Me.gbxSpeciesGroupBy.BackColor = System.Drawing.SystemColors.Window
        Me.gbxSpeciesGroupBy.Controls.Add(Me.radSpeciesUV3GroupBy)
        Me.gbxSpeciesGroupBy.Controls.Add(Me.radSpeciesUV2GroupBy)
        Me.gbxSpeciesGroupBy.Controls.Add(Me.radSpeciesUV1GroupBy)
        Me.gbxSpeciesGroupBy.Controls.Add(Me.radLifeformNativityGroupBy)
        Me.gbxSpeciesGroupBy.Controls.Add(Me.radNativityGroupBy)
        Me.gbxSpeciesGroupBy.Controls.Add(Me.radNotPlantGroupBy)
        Me.gbxSpeciesGroupBy.Controls.Add(Me.radLifeformGroupBy)
        Me.gbxSpeciesGroupBy.Controls.Add(Me.radLifecycleGroupBy)
        Me.gbxSpeciesGroupBy.Controls.Add(Me.radFamilyGroupBy)
        Me.gbxSpeciesGroupBy.Controls.Add(Me.radGenusGroupBy)
        Me.gbxSpeciesGroupBy.Controls.Add(Me.radSpeciesGroupBy)
        Me.gbxSpeciesGroupBy.Controls.Add(Me.radSpeciesNothingGroupBy)
        Me.gbxSpeciesGroupBy.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gbxSpeciesGroupBy.Location = New System.Drawing.Point(274, 19)
        Me.gbxSpeciesGroupBy.Name = "gbxSpeciesGroupBy"
        Me.gbxSpeciesGroupBy.Size = New System.Drawing.Size(120, 330)
        Me.gbxSpeciesGroupBy.TabIndex = 2
        Me.gbxSpeciesGroupBy.TabStop = False
        Me.gbxSpeciesGroupBy.Text = "Species Attributes"
        '
        'radSpeciesUV3GroupBy
        '
        Me.radSpeciesUV3GroupBy.AutoSize = True
        Me.radSpeciesUV3GroupBy.Location = New System.Drawing.Point(7, 261)
        Me.radSpeciesUV3GroupBy.Name = "radSpeciesUV3GroupBy"
        Me.radSpeciesUV3GroupBy.Size = New System.Drawing.Size(46, 17)
        Me.radSpeciesUV3GroupBy.TabIndex = 11
        Me.radSpeciesUV3GroupBy.TabStop = True
        Me.radSpeciesUV3GroupBy.Text = "UV3"
        Me.radSpeciesUV3GroupBy.UseVisualStyleBackColor = True
        '
        'radSpeciesUV2GroupBy
        '
        Me.radSpeciesUV2GroupBy.AutoSize = True
        Me.radSpeciesUV2GroupBy.Location = New System.Drawing.Point(7, 239)
        Me.radSpeciesUV2GroupBy.Name = "radSpeciesUV2GroupBy"
        Me.radSpeciesUV2GroupBy.Size = New System.Drawing.Size(46, 17)
        Me.radSpeciesUV2GroupBy.TabIndex = 10
        Me.radSpeciesUV2GroupBy.TabStop = True
        Me.radSpeciesUV2GroupBy.Text = "UV2"
        Me.radSpeciesUV2GroupBy.UseVisualStyleBackColor = True
        '
        'radSpeciesUV1GroupBy
        '
        Me.radSpeciesUV1GroupBy.AutoSize = True
        Me.radSpeciesUV1GroupBy.Location = New System.Drawing.Point(7, 217)
        Me.radSpeciesUV1GroupBy.Name = "radSpeciesUV1GroupBy"
        Me.radSpeciesUV1GroupBy.Size = New System.Drawing.Size(46, 17)
        Me.radSpeciesUV1GroupBy.TabIndex = 9
        Me.radSpeciesUV1GroupBy.TabStop = True
        Me.radSpeciesUV1GroupBy.Text = "UV1"
        Me.radSpeciesUV1GroupBy.UseVisualStyleBackColor = True
        '
        'radLifeformNativityGroupBy
        '
        Me.radLifeformNativityGroupBy.AutoSize = True
        Me.radLifeformNativityGroupBy.Location = New System.Drawing.Point(7, 195)
        Me.radLifeformNativityGroupBy.Name = "radLifeformNativityGroupBy"
        Me.radLifeformNativityGroupBy.Size = New System.Drawing.Size(103, 17)
        Me.radLifeformNativityGroupBy.TabIndex = 8
        Me.radLifeformNativityGroupBy.TabStop = True
        Me.radLifeformNativityGroupBy.Text = "Lifeform+Nativity"
        Me.radLifeformNativityGroupBy.UseVisualStyleBackColor = True
        '
        'radNativityGroupBy
        '
        Me.radNativityGroupBy.AutoSize = True
        Me.radNativityGroupBy.Location = New System.Drawing.Point(7, 173)
        Me.radNativityGroupBy.Name = "radNativityGroupBy"
        Me.radNativityGroupBy.Size = New System.Drawing.Size(60, 17)
        Me.radNativityGroupBy.TabIndex = 7
        Me.radNativityGroupBy.TabStop = True
        Me.radNativityGroupBy.Text = "Nativity"
        Me.radNativityGroupBy.UseVisualStyleBackColor = True
        '
        'radNotPlantGroupBy
        '
        Me.radNotPlantGroupBy.AutoSize = True
        Me.radNotPlantGroupBy.Location = New System.Drawing.Point(7, 151)
        Me.radNotPlantGroupBy.Name = "radNotPlantGroupBy"
        Me.radNotPlantGroupBy.Size = New System.Drawing.Size(104, 17)
        Me.radNotPlantGroupBy.TabIndex = 6
        Me.radNotPlantGroupBy.TabStop = True
        Me.radNotPlantGroupBy.Text = "Plant / Not Plant"
        Me.radNotPlantGroupBy.UseVisualStyleBackColor = True
        '
        'radLifeformGroupBy
        '
        Me.radLifeformGroupBy.AutoSize = True
        Me.radLifeformGroupBy.Location = New System.Drawing.Point(7, 107)
        Me.radLifeformGroupBy.Name = "radLifeformGroupBy"
        Me.radLifeformGroupBy.Size = New System.Drawing.Size(62, 17)
        Me.radLifeformGroupBy.TabIndex = 5
        Me.radLifeformGroupBy.TabStop = True
        Me.radLifeformGroupBy.Text = "Lifeform"
        Me.radLifeformGroupBy.UseVisualStyleBackColor = True
        '
        'radLifecycleGroupBy
        '
        Me.radLifecycleGroupBy.AutoSize = True
        Me.radLifecycleGroupBy.Location = New System.Drawing.Point(7, 129)
        Me.radLifecycleGroupBy.Name = "radLifecycleGroupBy"
        Me.radLifecycleGroupBy.Size = New System.Drawing.Size(67, 17)
        Me.radLifecycleGroupBy.TabIndex = 4
        Me.radLifecycleGroupBy.TabStop = True
        Me.radLifecycleGroupBy.Text = "Lifecycle"
        Me.radLifecycleGroupBy.UseVisualStyleBackColor = True
        '
        'radFamilyGroupBy
        '
        Me.radFamilyGroupBy.AutoSize = True
        Me.radFamilyGroupBy.Location = New System.Drawing.Point(7, 85)
        Me.radFamilyGroupBy.Name = "radFamilyGroupBy"
        Me.radFamilyGroupBy.Size = New System.Drawing.Size(54, 17)
        Me.radFamilyGroupBy.TabIndex = 3
        Me.radFamilyGroupBy.TabStop = True
        Me.radFamilyGroupBy.Text = "Family"
        Me.radFamilyGroupBy.UseVisualStyleBackColor = True
        '
        'radGenusGroupBy
        '
        Me.radGenusGroupBy.AutoSize = True
        Me.radGenusGroupBy.Location = New System.Drawing.Point(7, 63)
        Me.radGenusGroupBy.Name = "radGenusGroupBy"
        Me.radGenusGroupBy.Size = New System.Drawing.Size(56, 17)
        Me.radGenusGroupBy.TabIndex = 2
        Me.radGenusGroupBy.TabStop = True
        Me.radGenusGroupBy.Text = "Genus"
        Me.radGenusGroupBy.UseVisualStyleBackColor = True
        '
        'radSpeciesGroupBy
        '
        Me.radSpeciesGroupBy.AutoSize = True
        Me.radSpeciesGroupBy.Location = New System.Drawing.Point(7, 41)
        Me.radSpeciesGroupBy.Name = "radSpeciesGroupBy"
        Me.radSpeciesGroupBy.Size = New System.Drawing.Size(63, 17)
        Me.radSpeciesGroupBy.TabIndex = 1
        Me.radSpeciesGroupBy.TabStop = True
        Me.radSpeciesGroupBy.Text = "Species"
        Me.radSpeciesGroupBy.UseVisualStyleBackColor = True
        '
        'radSpeciesNothingGroupBy
        '
        Me.radSpeciesNothingGroupBy.AutoSize = True
        Me.radSpeciesNothingGroupBy.Location = New System.Drawing.Point(7, 19)
        Me.radSpeciesNothingGroupBy.Name = "radSpeciesNothingGroupBy"
        Me.radSpeciesNothingGroupBy.Size = New System.Drawing.Size(62, 17)
        Me.radSpeciesNothingGroupBy.TabIndex = 0
        Me.radSpeciesNothingGroupBy.TabStop = True
        Me.radSpeciesNothingGroupBy.Text = "Nothing"
        Me.radSpeciesNothingGroupBy.UseVisualStyleBackColor = True
        '
        'gbxMethodAttGroupByFields
        '
        Me.gbxMethodAttGroupByFields.BackColor = System.Drawing.SystemColors.Window
        Me.gbxMethodAttGroupByFields.Controls.Add(Me.lstMethodAttGroupByFields)
        Me.gbxMethodAttGroupByFields.Dock = System.Windows.Forms.DockStyle.Left
        Me.gbxMethodAttGroupByFields.Location = New System.Drawing.Point(138, 19)
        Me.gbxMethodAttGroupByFields.Name = "gbxMethodAttGroupByFields"
        Me.gbxMethodAttGroupByFields.Size = New System.Drawing.Size(136, 330)
        Me.gbxMethodAttGroupByFields.TabIndex = 1
        Me.gbxMethodAttGroupByFields.TabStop = False
        Me.gbxMethodAttGroupByFields.Text = "Method Attributes"
        '
        'lstMethodAttGroupByFields
        '
        Me.lstMethodAttGroupByFields.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lstMethodAttGroupByFields.FormattingEnabled = True
        Me.lstMethodAttGroupByFields.Location = New System.Drawing.Point(3, 16)
        Me.lstMethodAttGroupByFields.Name = "lstMethodAttGroupByFields"
        Me.lstMethodAttGroupByFields.SelectionMode = System.Windows.Forms.SelectionMode.MultiSimple
        Me.lstMethodAttGroupByFields.Size = New System.Drawing.Size(130, 311)
        Me.lstMethodAttGroupByFields.TabIndex = 0
        '
        'gbxSampleAttGroupByFields
        '
        Me.gbxSampleAttGroupByFields.BackColor = System.Drawing.SystemColors.Window
        Me.gbxSampleAttGroupByFields.Controls.Add(Me.lstSampleAttGroupByFields)
        Me.gbxSampleAttGroupByFields.Dock = System.Windows.Forms.DockStyle.Left
        Me.gbxSampleAttGroupByFields.Location = New System.Drawing.Point(3, 19)
        Me.gbxSampleAttGroupByFields.Name = "gbxSampleAttGroupByFields"
        Me.gbxSampleAttGroupByFields.Size = New System.Drawing.Size(135, 330)
        Me.gbxSampleAttGroupByFields.TabIndex = 0
        Me.gbxSampleAttGroupByFields.TabStop = False
        Me.gbxSampleAttGroupByFields.Text = "Sample Attributes"
        '
        'lstSampleAttGroupByFields
        '
        Me.lstSampleAttGroupByFields.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lstSampleAttGroupByFields.FormattingEnabled = True
        Me.lstSampleAttGroupByFields.Location = New System.Drawing.Point(3, 16)
        Me.lstSampleAttGroupByFields.Name = "lstSampleAttGroupByFields"
        Me.lstSampleAttGroupByFields.SelectionMode = System.Windows.Forms.SelectionMode.MultiSimple
        Me.lstSampleAttGroupByFields.Size = New System.Drawing.Size(129, 311)
        Me.lstSampleAttGroupByFields.TabIndex = 2
        '
        'hdcMacroplotGroupBy
        '
        Me.hdcMacroplotGroupBy.BackColor = System.Drawing.SystemColors.Window
        Me.hdcMacroplotGroupBy.Controls.Add(Me.gbxEventGroupBy)
        Me.hdcMacroplotGroupBy.Controls.Add(Me.gbxMacroPlotGroupBy)
        Me.hdcMacroplotGroupBy.Dock = System.Windows.Forms.DockStyle.Left
        Me.hdcMacroplotGroupBy.HeaderFont = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold)
        Me.hdcMacroplotGroupBy.HeaderStyle = TD.Eyefinder.HeaderStyle.Perspective
        Me.hdcMacroplotGroupBy.Location = New System.Drawing.Point(0, 0)
        Me.hdcMacroplotGroupBy.Name = "hdcMacroplotGroupBy"
        Me.hdcMacroplotGroupBy.Padding = New System.Windows.Forms.Padding(3, 0, 3, 0)
        Me.hdcMacroplotGroupBy.Size = New System.Drawing.Size(164, 349)
        Me.hdcMacroplotGroupBy.TabIndex = 7
        Me.hdcMacroplotGroupBy.Text = "Macroplot Group By"
        '
        'gbxEventGroupBy
        '
        Me.gbxEventGroupBy.BackColor = System.Drawing.SystemColors.Window
        Me.gbxEventGroupBy.Controls.Add(Me.radSEBurnUnitGroupBy)
        Me.gbxEventGroupBy.Controls.Add(Me.radSEDefaultMonStatusGroupBy)
        Me.gbxEventGroupBy.Controls.Add(Me.radSEUV3GroupBy)
        Me.gbxEventGroupBy.Controls.Add(Me.radSEUV2GroupBy)
        Me.gbxEventGroupBy.Controls.Add(Me.radSEUV1GroupBy)
        Me.gbxEventGroupBy.Controls.Add(Me.radStatusSuffix)
        Me.gbxEventGroupBy.Controls.Add(Me.radStatusBase)
        Me.gbxEventGroupBy.Controls.Add(Me.radStatusPrefix)
        Me.gbxEventGroupBy.Controls.Add(Me.radStatusGroupBy)
        Me.gbxEventGroupBy.Controls.Add(Me.radDateGroupBy)
        Me.gbxEventGroupBy.Controls.Add(Me.radEventNothingGroupBy)
        Me.gbxEventGroupBy.Dock = System.Windows.Forms.DockStyle.Top
        Me.gbxEventGroupBy.Location = New System.Drawing.Point(3, 69)
        Me.gbxEventGroupBy.Name = "gbxEventGroupBy"
        Me.gbxEventGroupBy.Size = New System.Drawing.Size(158, 277)
        Me.gbxEventGroupBy.TabIndex = 2
        Me.gbxEventGroupBy.TabStop = False
        Me.gbxEventGroupBy.Text = "Sample Event / Mon. Status"
        '
        'radSEBurnUnitGroupBy
        '
        Me.radSEBurnUnitGroupBy.AutoSize = True
        Me.radSEBurnUnitGroupBy.Location = New System.Drawing.Point(6, 88)
        Me.radSEBurnUnitGroupBy.Name = "radSEBurnUnitGroupBy"
        Me.radSEBurnUnitGroupBy.Size = New System.Drawing.Size(122, 17)
        Me.radSEBurnUnitGroupBy.TabIndex = 10
        Me.radSEBurnUnitGroupBy.TabStop = True
        Me.radSEBurnUnitGroupBy.Text = "Burn/Treatment Unit"
        Me.radSEBurnUnitGroupBy.UseVisualStyleBackColor = True
        '
        'radSEDefaultMonStatusGroupBy
        '
        Me.radSEDefaultMonStatusGroupBy.AutoSize = True
        Me.radSEDefaultMonStatusGroupBy.Location = New System.Drawing.Point(6, 180)
        Me.radSEDefaultMonStatusGroupBy.Name = "radSEDefaultMonStatusGroupBy"
        Me.radSEDefaultMonStatusGroupBy.Size = New System.Drawing.Size(120, 17)
        Me.radSEDefaultMonStatusGroupBy.TabIndex = 9
        Me.radSEDefaultMonStatusGroupBy.Text = "Legacy Mon. Status"
        Me.radSEDefaultMonStatusGroupBy.UseVisualStyleBackColor = True
        '
        'radSEUV3GroupBy
        '
        Me.radSEUV3GroupBy.AutoSize = True
        Me.radSEUV3GroupBy.Location = New System.Drawing.Point(6, 157)
        Me.radSEUV3GroupBy.Name = "radSEUV3GroupBy"
        Me.radSEUV3GroupBy.Size = New System.Drawing.Size(115, 17)
        Me.radSEUV3GroupBy.TabIndex = 8
        Me.radSEUV3GroupBy.Text = "Sample Event UV3"
        Me.radSEUV3GroupBy.UseVisualStyleBackColor = True
        '
        'radSEUV2GroupBy
        '
        Me.radSEUV2GroupBy.AutoSize = True
        Me.radSEUV2GroupBy.Location = New System.Drawing.Point(6, 134)
        Me.radSEUV2GroupBy.Name = "radSEUV2GroupBy"
        Me.radSEUV2GroupBy.Size = New System.Drawing.Size(115, 17)
        Me.radSEUV2GroupBy.TabIndex = 7
        Me.radSEUV2GroupBy.Text = "Sample Event UV2"
        Me.radSEUV2GroupBy.UseVisualStyleBackColor = True
        '
        'radSEUV1GroupBy
        '
        Me.radSEUV1GroupBy.AutoSize = True
        Me.radSEUV1GroupBy.Location = New System.Drawing.Point(6, 111)
        Me.radSEUV1GroupBy.Name = "radSEUV1GroupBy"
        Me.radSEUV1GroupBy.Size = New System.Drawing.Size(115, 17)
        Me.radSEUV1GroupBy.TabIndex = 6
        Me.radSEUV1GroupBy.Text = "Sample Event UV1"
        Me.radSEUV1GroupBy.UseVisualStyleBackColor = True
        '
        'radStatusSuffix
        '
        Me.radStatusSuffix.AutoSize = True
        Me.radStatusSuffix.Location = New System.Drawing.Point(6, 249)
        Me.radStatusSuffix.Name = "radStatusSuffix"
        Me.radStatusSuffix.Size = New System.Drawing.Size(111, 17)
        Me.radStatusSuffix.TabIndex = 5
        Me.radStatusSuffix.Text = "Mon. Status Suffix"
        Me.radStatusSuffix.UseVisualStyleBackColor = True
        '
        'radStatusBase
        '
        Me.radStatusBase.AutoSize = True
        Me.radStatusBase.Location = New System.Drawing.Point(6, 226)
        Me.radStatusBase.Name = "radStatusBase"
        Me.radStatusBase.Size = New System.Drawing.Size(109, 17)
        Me.radStatusBase.TabIndex = 4
        Me.radStatusBase.Text = "Mon. Status Base"
        Me.radStatusBase.UseVisualStyleBackColor = True
        '
        'radStatusPrefix
        '
        Me.radStatusPrefix.AutoSize = True
        Me.radStatusPrefix.Location = New System.Drawing.Point(6, 203)
        Me.radStatusPrefix.Name = "radStatusPrefix"
        Me.radStatusPrefix.Size = New System.Drawing.Size(111, 17)
        Me.radStatusPrefix.TabIndex = 3
        Me.radStatusPrefix.Text = "Mon. Status Prefix"
        Me.radStatusPrefix.UseVisualStyleBackColor = True
        '
        'radStatusGroupBy
        '
        Me.radStatusGroupBy.AutoSize = True
        Me.radStatusGroupBy.Location = New System.Drawing.Point(6, 42)
        Me.radStatusGroupBy.Name = "radStatusGroupBy"
        Me.radStatusGroupBy.Size = New System.Drawing.Size(107, 17)
        Me.radStatusGroupBy.TabIndex = 2
        Me.radStatusGroupBy.Text = "Monitoring Status"
        Me.radStatusGroupBy.UseVisualStyleBackColor = True
        '
        'radDateGroupBy
        '
        Me.radDateGroupBy.AutoSize = True
        Me.radDateGroupBy.Location = New System.Drawing.Point(6, 65)
        Me.radDateGroupBy.Name = "radDateGroupBy"
        Me.radDateGroupBy.Size = New System.Drawing.Size(117, 17)
        Me.radDateGroupBy.TabIndex = 1
        Me.radDateGroupBy.Text = "Sample Event Date"
        Me.radDateGroupBy.UseVisualStyleBackColor = True
        '
        'radEventNothingGroupBy
        '
        Me.radEventNothingGroupBy.AutoSize = True
        Me.radEventNothingGroupBy.Location = New System.Drawing.Point(6, 19)
        Me.radEventNothingGroupBy.Name = "radEventNothingGroupBy"
        Me.radEventNothingGroupBy.Size = New System.Drawing.Size(62, 17)
        Me.radEventNothingGroupBy.TabIndex = 0
        Me.radEventNothingGroupBy.Text = "Nothing"
        Me.radEventNothingGroupBy.UseVisualStyleBackColor = True
        '
        'gbxMacroPlotGroupBy
        '
        Me.gbxMacroPlotGroupBy.BackColor = System.Drawing.SystemColors.Window
        Me.gbxMacroPlotGroupBy.Controls.Add(Me.cbxMacroPlotGroupBy)
        Me.gbxMacroPlotGroupBy.Dock = System.Windows.Forms.DockStyle.Top
        Me.gbxMacroPlotGroupBy.Location = New System.Drawing.Point(3, 19)
        Me.gbxMacroPlotGroupBy.Name = "gbxMacroPlotGroupBy"
        Me.gbxMacroPlotGroupBy.Size = New System.Drawing.Size(158, 50)
        Me.gbxMacroPlotGroupBy.TabIndex = 3
        Me.gbxMacroPlotGroupBy.TabStop = False
        Me.gbxMacroPlotGroupBy.Text = "Macro Plot"
        '
        'cbxMacroPlotGroupBy
        '
        Me.cbxMacroPlotGroupBy.AutoSize = True
        Me.cbxMacroPlotGroupBy.Location = New System.Drawing.Point(6, 22)
        Me.cbxMacroPlotGroupBy.Name = "cbxMacroPlotGroupBy"
        Me.cbxMacroPlotGroupBy.Size = New System.Drawing.Size(77, 17)
        Me.cbxMacroPlotGroupBy.TabIndex = 2
        Me.cbxMacroPlotGroupBy.Text = "Macro Plot"
        Me.cbxMacroPlotGroupBy.UseVisualStyleBackColor = True
        '
        'tabSummary
        '
        Me.tabSummary.Controls.Add(Me.hdcCalculations)
        Me.tabSummary.Controls.Add(Me.hdcSumming)
        Me.tabSummary.Location = New System.Drawing.Point(4, 22)
        Me.tabSummary.Name = "tabSummary"
        Me.tabSummary.Size = New System.Drawing.Size(1381, 349)
        Me.tabSummary.TabIndex = 4
        Me.tabSummary.Text = "Summary Calculations"
        Me.tabSummary.UseVisualStyleBackColor = True
        '
        'hdcCalculations
        '
        Me.hdcCalculations.AutoScroll = True
        Me.hdcCalculations.BackColor = System.Drawing.SystemColors.Window
        Me.hdcCalculations.Controls.Add(Me.pnlCalculationControls)
        Me.hdcCalculations.Dock = System.Windows.Forms.DockStyle.Left
        Me.hdcCalculations.HeaderFont = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold)
        Me.hdcCalculations.HeaderStyle = TD.Eyefinder.HeaderStyle.Perspective
        Me.hdcCalculations.Location = New System.Drawing.Point(271, 0)
        Me.hdcCalculations.MinimumSize = New System.Drawing.Size(140, 0)
        Me.hdcCalculations.Name = "hdcCalculations"
        Me.hdcCalculations.Padding = New System.Windows.Forms.Padding(3, 0, 3, 0)
        Me.hdcCalculations.Size = New System.Drawing.Size(256, 349)
        Me.hdcCalculations.TabIndex = 10
        Me.hdcCalculations.Text = "Calculations"
        '
        'pnlCalculationControls
        '
        Me.pnlCalculationControls.AutoScroll = True
        Me.pnlCalculationControls.Controls.Add(Me.gbxBasalArea)
        Me.pnlCalculationControls.Controls.Add(Me.gbxFrequency)
        Me.pnlCalculationControls.Controls.Add(Me.gbxCover)
        Me.pnlCalculationControls.Controls.Add(Me.gbxDensity)
        Me.pnlCalculationControls.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlCalculationControls.Location = New System.Drawing.Point(3, 19)
        Me.pnlCalculationControls.Name = "pnlCalculationControls"
        Me.pnlCalculationControls.Size = New System.Drawing.Size(250, 330)
        Me.pnlCalculationControls.TabIndex = 0
        '
        'gbxBasalArea
        '
        Me.gbxBasalArea.Controls.Add(Me.cboBasalAreaConversion)
        Me.gbxBasalArea.Controls.Add(Me.lblBasalAreaUnitConversion)
        Me.gbxBasalArea.Controls.Add(Me.cboBasalAreaField)
        Me.gbxBasalArea.Controls.Add(Me.lblBasalAreaField)
        Me.gbxBasalArea.Controls.Add(Me.cboBasalAreaMA1)
        Me.gbxBasalArea.Controls.Add(Me.lblBasalAreaSA2)
        Me.gbxBasalArea.Controls.Add(Me.cboBasalAreaPlotArea)
        Me.gbxBasalArea.Controls.Add(Me.lblBasalAreaSA1)
        Me.gbxBasalArea.Controls.Add(Me.cbxBasalAreaCalculation)
        Me.gbxBasalArea.Dock = System.Windows.Forms.DockStyle.Top
        Me.gbxBasalArea.Location = New System.Drawing.Point(0, 438)
        Me.gbxBasalArea.Name = "gbxBasalArea"
        Me.gbxBasalArea.Size = New System.Drawing.Size(233, 178)
        Me.gbxBasalArea.TabIndex = 9
        Me.gbxBasalArea.TabStop = False
        Me.gbxBasalArea.Text = "Basal Area"
        '
        'cboBasalAreaConversion
        '
        Me.cboBasalAreaConversion.Dock = System.Windows.Forms.DockStyle.Top
        Me.cboBasalAreaConversion.FormattingEnabled = True
        Me.cboBasalAreaConversion.Items.AddRange(New Object() {"Sq. Ft. / Acre -- DBH (in.), Area (acres)", "Sq. Ft. / Acre -- DBH (cm), Area (ha)", "Sq. Meters / Hectare -- DBH (cm), Area (ha)", "Sq. Meters / Hectare -- DBH (in.), Area (acres)"})
        Me.cboBasalAreaConversion.Location = New System.Drawing.Point(3, 148)
        Me.cboBasalAreaConversion.Name = "cboBasalAreaConversion"
        Me.cboBasalAreaConversion.Size = New System.Drawing.Size(227, 21)
        Me.cboBasalAreaConversion.TabIndex = 26
        '
        'lblBasalAreaUnitConversion
        '
        Me.lblBasalAreaUnitConversion.AutoSize = True
        Me.lblBasalAreaUnitConversion.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblBasalAreaUnitConversion.ForeColor = System.Drawing.SystemColors.ActiveCaption
        Me.lblBasalAreaUnitConversion.Location = New System.Drawing.Point(3, 135)
        Me.lblBasalAreaUnitConversion.Name = "lblBasalAreaUnitConversion"
        Me.lblBasalAreaUnitConversion.Size = New System.Drawing.Size(87, 13)
        Me.lblBasalAreaUnitConversion.TabIndex = 25
        Me.lblBasalAreaUnitConversion.Text = "Unit Conversions"
        '
        'cboBasalAreaField
        '
        Me.cboBasalAreaField.Dock = System.Windows.Forms.DockStyle.Top
        Me.cboBasalAreaField.FormattingEnabled = True
        Me.cboBasalAreaField.Location = New System.Drawing.Point(3, 114)
        Me.cboBasalAreaField.Name = "cboBasalAreaField"
        Me.cboBasalAreaField.Size = New System.Drawing.Size(227, 21)
        Me.cboBasalAreaField.TabIndex = 22
        '
        'lblBasalAreaField
        '
        Me.lblBasalAreaField.AutoSize = True
        Me.lblBasalAreaField.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblBasalAreaField.ForeColor = System.Drawing.SystemColors.ActiveCaption
        Me.lblBasalAreaField.Location = New System.Drawing.Point(3, 101)
        Me.lblBasalAreaField.Name = "lblBasalAreaField"
        Me.lblBasalAreaField.Size = New System.Drawing.Size(73, 13)
        Me.lblBasalAreaField.TabIndex = 23
        Me.lblBasalAreaField.Text = "DBH Squared"
        Me.lblBasalAreaField.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'cboBasalAreaMA1
        '
        Me.cboBasalAreaMA1.Dock = System.Windows.Forms.DockStyle.Top
        Me.cboBasalAreaMA1.FormattingEnabled = True
        Me.cboBasalAreaMA1.Location = New System.Drawing.Point(3, 80)
        Me.cboBasalAreaMA1.Name = "cboBasalAreaMA1"
        Me.cboBasalAreaMA1.Size = New System.Drawing.Size(227, 21)
        Me.cboBasalAreaMA1.TabIndex = 20
        '
        'lblBasalAreaSA2
        '
        Me.lblBasalAreaSA2.AutoSize = True
        Me.lblBasalAreaSA2.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblBasalAreaSA2.ForeColor = System.Drawing.SystemColors.ActiveCaption
        Me.lblBasalAreaSA2.Location = New System.Drawing.Point(3, 67)
        Me.lblBasalAreaSA2.Name = "lblBasalAreaSA2"
        Me.lblBasalAreaSA2.Size = New System.Drawing.Size(171, 13)
        Me.lblBasalAreaSA2.TabIndex = 21
        Me.lblBasalAreaSA2.Text = "Method Attribute (Subplot Fraction)"
        Me.lblBasalAreaSA2.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'cboBasalAreaPlotArea
        '
        Me.cboBasalAreaPlotArea.Dock = System.Windows.Forms.DockStyle.Top
        Me.cboBasalAreaPlotArea.FormattingEnabled = True
        Me.cboBasalAreaPlotArea.Location = New System.Drawing.Point(3, 46)
        Me.cboBasalAreaPlotArea.Name = "cboBasalAreaPlotArea"
        Me.cboBasalAreaPlotArea.Size = New System.Drawing.Size(227, 21)
        Me.cboBasalAreaPlotArea.TabIndex = 27
        '
        'lblBasalAreaSA1
        '
        Me.lblBasalAreaSA1.AutoSize = True
        Me.lblBasalAreaSA1.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblBasalAreaSA1.ForeColor = System.Drawing.SystemColors.ActiveCaption
        Me.lblBasalAreaSA1.Location = New System.Drawing.Point(3, 33)
        Me.lblBasalAreaSA1.Name = "lblBasalAreaSA1"
        Me.lblBasalAreaSA1.Size = New System.Drawing.Size(29, 13)
        Me.lblBasalAreaSA1.TabIndex = 19
        Me.lblBasalAreaSA1.Text = "Area"
        Me.lblBasalAreaSA1.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'cbxBasalAreaCalculation
        '
        Me.cbxBasalAreaCalculation.AutoSize = True
        Me.cbxBasalAreaCalculation.Dock = System.Windows.Forms.DockStyle.Top
        Me.cbxBasalAreaCalculation.Enabled = False
        Me.cbxBasalAreaCalculation.Location = New System.Drawing.Point(3, 16)
        Me.cbxBasalAreaCalculation.Name = "cbxBasalAreaCalculation"
        Me.cbxBasalAreaCalculation.Size = New System.Drawing.Size(227, 17)
        Me.cbxBasalAreaCalculation.TabIndex = 4
        Me.cbxBasalAreaCalculation.Text = "Calculate Basal Area"
        Me.cbxBasalAreaCalculation.UseVisualStyleBackColor = True
        '
        'gbxFrequency
        '
        Me.gbxFrequency.Controls.Add(Me.cboFrequencyField)
        Me.gbxFrequency.Controls.Add(Me.lblFrequencyField)
        Me.gbxFrequency.Controls.Add(Me.cboFrequencySubSamp)
        Me.gbxFrequency.Controls.Add(Me.lblFrequencySA1)
        Me.gbxFrequency.Controls.Add(Me.cbxFrequencyCalculation)
        Me.gbxFrequency.Dock = System.Windows.Forms.DockStyle.Top
        Me.gbxFrequency.Location = New System.Drawing.Point(0, 325)
        Me.gbxFrequency.Name = "gbxFrequency"
        Me.gbxFrequency.Size = New System.Drawing.Size(233, 113)
        Me.gbxFrequency.TabIndex = 8
        Me.gbxFrequency.TabStop = False
        Me.gbxFrequency.Text = "Frequency"
        '
        'cboFrequencyField
        '
        Me.cboFrequencyField.Dock = System.Windows.Forms.DockStyle.Top
        Me.cboFrequencyField.FormattingEnabled = True
        Me.cboFrequencyField.Location = New System.Drawing.Point(3, 80)
        Me.cboFrequencyField.Name = "cboFrequencyField"
        Me.cboFrequencyField.Size = New System.Drawing.Size(227, 21)
        Me.cboFrequencyField.TabIndex = 22
        '
        'lblFrequencyField
        '
        Me.lblFrequencyField.AutoSize = True
        Me.lblFrequencyField.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblFrequencyField.ForeColor = System.Drawing.SystemColors.ActiveCaption
        Me.lblFrequencyField.Location = New System.Drawing.Point(3, 67)
        Me.lblFrequencyField.Name = "lblFrequencyField"
        Me.lblFrequencyField.Size = New System.Drawing.Size(82, 13)
        Me.lblFrequencyField.TabIndex = 23
        Me.lblFrequencyField.Text = "Frequency Field"
        Me.lblFrequencyField.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'cboFrequencySubSamp
        '
        Me.cboFrequencySubSamp.Dock = System.Windows.Forms.DockStyle.Top
        Me.cboFrequencySubSamp.FormattingEnabled = True
        Me.cboFrequencySubSamp.Location = New System.Drawing.Point(3, 46)
        Me.cboFrequencySubSamp.Name = "cboFrequencySubSamp"
        Me.cboFrequencySubSamp.Size = New System.Drawing.Size(227, 21)
        Me.cboFrequencySubSamp.TabIndex = 24
        '
        'lblFrequencySA1
        '
        Me.lblFrequencySA1.AutoSize = True
        Me.lblFrequencySA1.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblFrequencySA1.ForeColor = System.Drawing.SystemColors.ActiveCaption
        Me.lblFrequencySA1.Location = New System.Drawing.Point(3, 33)
        Me.lblFrequencySA1.Name = "lblFrequencySA1"
        Me.lblFrequencySA1.Size = New System.Drawing.Size(116, 13)
        Me.lblFrequencySA1.TabIndex = 19
        Me.lblFrequencySA1.Text = "Number of Subsamples"
        Me.lblFrequencySA1.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'cbxFrequencyCalculation
        '
        Me.cbxFrequencyCalculation.AutoSize = True
        Me.cbxFrequencyCalculation.Dock = System.Windows.Forms.DockStyle.Top
        Me.cbxFrequencyCalculation.Enabled = False
        Me.cbxFrequencyCalculation.Location = New System.Drawing.Point(3, 16)
        Me.cbxFrequencyCalculation.Name = "cbxFrequencyCalculation"
        Me.cbxFrequencyCalculation.Size = New System.Drawing.Size(227, 17)
        Me.cbxFrequencyCalculation.TabIndex = 4
        Me.cbxFrequencyCalculation.Text = "Calculate Frequency"
        Me.cbxFrequencyCalculation.UseVisualStyleBackColor = True
        '
        'gbxCover
        '
        Me.gbxCover.Controls.Add(Me.cboCoverField)
        Me.gbxCover.Controls.Add(Me.lblCoverField)
        Me.gbxCover.Controls.Add(Me.cboCoverMA1)
        Me.gbxCover.Controls.Add(Me.lblCoverMA1)
        Me.gbxCover.Controls.Add(Me.cboCoverSubSamp)
        Me.gbxCover.Controls.Add(Me.lblCoverSA1)
        Me.gbxCover.Controls.Add(Me.cbxCoverCalculation)
        Me.gbxCover.Dock = System.Windows.Forms.DockStyle.Top
        Me.gbxCover.Location = New System.Drawing.Point(0, 181)
        Me.gbxCover.Name = "gbxCover"
        Me.gbxCover.Size = New System.Drawing.Size(233, 144)
        Me.gbxCover.TabIndex = 7
        Me.gbxCover.TabStop = False
        Me.gbxCover.Text = "Cover"
        '
        'cboCoverField
        '
        Me.cboCoverField.Dock = System.Windows.Forms.DockStyle.Top
        Me.cboCoverField.FormattingEnabled = True
        Me.cboCoverField.Location = New System.Drawing.Point(3, 114)
        Me.cboCoverField.Name = "cboCoverField"
        Me.cboCoverField.Size = New System.Drawing.Size(227, 21)
        Me.cboCoverField.TabIndex = 22
        '
        'lblCoverField
        '
        Me.lblCoverField.AutoSize = True
        Me.lblCoverField.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblCoverField.ForeColor = System.Drawing.SystemColors.ActiveCaption
        Me.lblCoverField.Location = New System.Drawing.Point(3, 101)
        Me.lblCoverField.Name = "lblCoverField"
        Me.lblCoverField.Size = New System.Drawing.Size(60, 13)
        Me.lblCoverField.TabIndex = 23
        Me.lblCoverField.Text = "Cover Field"
        Me.lblCoverField.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'cboCoverMA1
        '
        Me.cboCoverMA1.Dock = System.Windows.Forms.DockStyle.Top
        Me.cboCoverMA1.FormattingEnabled = True
        Me.cboCoverMA1.Location = New System.Drawing.Point(3, 80)
        Me.cboCoverMA1.Name = "cboCoverMA1"
        Me.cboCoverMA1.Size = New System.Drawing.Size(227, 21)
        Me.cboCoverMA1.TabIndex = 24
        '
        'lblCoverMA1
        '
        Me.lblCoverMA1.AutoSize = True
        Me.lblCoverMA1.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblCoverMA1.ForeColor = System.Drawing.SystemColors.ActiveCaption
        Me.lblCoverMA1.Location = New System.Drawing.Point(3, 67)
        Me.lblCoverMA1.Name = "lblCoverMA1"
        Me.lblCoverMA1.Size = New System.Drawing.Size(171, 13)
        Me.lblCoverMA1.TabIndex = 25
        Me.lblCoverMA1.Text = "Method Attribute (Subplot Fraction)"
        Me.lblCoverMA1.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'cboCoverSubSamp
        '
        Me.cboCoverSubSamp.Dock = System.Windows.Forms.DockStyle.Top
        Me.cboCoverSubSamp.FormattingEnabled = True
        Me.cboCoverSubSamp.Location = New System.Drawing.Point(3, 46)
        Me.cboCoverSubSamp.Name = "cboCoverSubSamp"
        Me.cboCoverSubSamp.Size = New System.Drawing.Size(227, 21)
        Me.cboCoverSubSamp.TabIndex = 18
        '
        'lblCoverSA1
        '
        Me.lblCoverSA1.AutoSize = True
        Me.lblCoverSA1.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblCoverSA1.ForeColor = System.Drawing.SystemColors.ActiveCaption
        Me.lblCoverSA1.Location = New System.Drawing.Point(3, 33)
        Me.lblCoverSA1.Name = "lblCoverSA1"
        Me.lblCoverSA1.Size = New System.Drawing.Size(116, 13)
        Me.lblCoverSA1.TabIndex = 19
        Me.lblCoverSA1.Text = "Number of Subsamples"
        Me.lblCoverSA1.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'cbxCoverCalculation
        '
        Me.cbxCoverCalculation.AutoSize = True
        Me.cbxCoverCalculation.Dock = System.Windows.Forms.DockStyle.Top
        Me.cbxCoverCalculation.Enabled = False
        Me.cbxCoverCalculation.Location = New System.Drawing.Point(3, 16)
        Me.cbxCoverCalculation.Name = "cbxCoverCalculation"
        Me.cbxCoverCalculation.Size = New System.Drawing.Size(227, 17)
        Me.cbxCoverCalculation.TabIndex = 4
        Me.cbxCoverCalculation.Text = "Calculate Cover"
        Me.cbxCoverCalculation.UseVisualStyleBackColor = True
        '
        'gbxDensity
        '
        Me.gbxDensity.BackColor = System.Drawing.SystemColors.Window
        Me.gbxDensity.Controls.Add(Me.cboDensityConversion)
        Me.gbxDensity.Controls.Add(Me.lblDensityUnitConversion)
        Me.gbxDensity.Controls.Add(Me.cboDensityCount)
        Me.gbxDensity.Controls.Add(Me.lblcboDensityCount)
        Me.gbxDensity.Controls.Add(Me.cboDensityMA1)
        Me.gbxDensity.Controls.Add(Me.lblDensitySA5)
        Me.gbxDensity.Controls.Add(Me.cboDensityArea)
        Me.gbxDensity.Controls.Add(Me.lblDensitySA1)
        Me.gbxDensity.Controls.Add(Me.cbxDensityCalculation)
        Me.gbxDensity.Dock = System.Windows.Forms.DockStyle.Top
        Me.gbxDensity.Location = New System.Drawing.Point(0, 0)
        Me.gbxDensity.Name = "gbxDensity"
        Me.gbxDensity.Size = New System.Drawing.Size(233, 181)
        Me.gbxDensity.TabIndex = 6
        Me.gbxDensity.TabStop = False
        Me.gbxDensity.Text = "Density"
        '
        'cboDensityConversion
        '
        Me.cboDensityConversion.Dock = System.Windows.Forms.DockStyle.Top
        Me.cboDensityConversion.FormattingEnabled = True
        Me.cboDensityConversion.Items.AddRange(New Object() {"Acres -- Area (sq. ft.)", "Acres -- Area (sq. m)", "Acres -- Area (acres)", "Acres -- Area (ha)", "Hectares -- Area (sq. m)", "Hectares -- Area (sq. ft.)", "Hectares -- Area (ha)", "Hectares -- Area (acres)"})
        Me.cboDensityConversion.Location = New System.Drawing.Point(3, 148)
        Me.cboDensityConversion.Name = "cboDensityConversion"
        Me.cboDensityConversion.Size = New System.Drawing.Size(227, 21)
        Me.cboDensityConversion.TabIndex = 6
        '
        'lblDensityUnitConversion
        '
        Me.lblDensityUnitConversion.AutoSize = True
        Me.lblDensityUnitConversion.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblDensityUnitConversion.ForeColor = System.Drawing.SystemColors.ActiveCaption
        Me.lblDensityUnitConversion.Location = New System.Drawing.Point(3, 135)
        Me.lblDensityUnitConversion.Name = "lblDensityUnitConversion"
        Me.lblDensityUnitConversion.Size = New System.Drawing.Size(87, 13)
        Me.lblDensityUnitConversion.TabIndex = 9
        Me.lblDensityUnitConversion.Text = "Unit Conversions"
        '
        'cboDensityCount
        '
        Me.cboDensityCount.Dock = System.Windows.Forms.DockStyle.Top
        Me.cboDensityCount.FormattingEnabled = True
        Me.cboDensityCount.Location = New System.Drawing.Point(3, 114)
        Me.cboDensityCount.Name = "cboDensityCount"
        Me.cboDensityCount.Size = New System.Drawing.Size(227, 21)
        Me.cboDensityCount.TabIndex = 14
        '
        'lblcboDensityCount
        '
        Me.lblcboDensityCount.AutoSize = True
        Me.lblcboDensityCount.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblcboDensityCount.ForeColor = System.Drawing.SystemColors.ActiveCaption
        Me.lblcboDensityCount.Location = New System.Drawing.Point(3, 101)
        Me.lblcboDensityCount.Name = "lblcboDensityCount"
        Me.lblcboDensityCount.Size = New System.Drawing.Size(60, 13)
        Me.lblcboDensityCount.TabIndex = 15
        Me.lblcboDensityCount.Text = "Count Field"
        '
        'cboDensityMA1
        '
        Me.cboDensityMA1.Dock = System.Windows.Forms.DockStyle.Top
        Me.cboDensityMA1.FormattingEnabled = True
        Me.cboDensityMA1.Location = New System.Drawing.Point(3, 80)
        Me.cboDensityMA1.Name = "cboDensityMA1"
        Me.cboDensityMA1.Size = New System.Drawing.Size(227, 21)
        Me.cboDensityMA1.TabIndex = 18
        '
        'lblDensitySA5
        '
        Me.lblDensitySA5.AutoSize = True
        Me.lblDensitySA5.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblDensitySA5.ForeColor = System.Drawing.SystemColors.ActiveCaption
        Me.lblDensitySA5.Location = New System.Drawing.Point(3, 67)
        Me.lblDensitySA5.Name = "lblDensitySA5"
        Me.lblDensitySA5.Size = New System.Drawing.Size(171, 13)
        Me.lblDensitySA5.TabIndex = 19
        Me.lblDensitySA5.Text = "Method Attribute (Subplot Fraction)"
        '
        'cboDensityArea
        '
        Me.cboDensityArea.Dock = System.Windows.Forms.DockStyle.Top
        Me.cboDensityArea.FormattingEnabled = True
        Me.cboDensityArea.Location = New System.Drawing.Point(3, 46)
        Me.cboDensityArea.Name = "cboDensityArea"
        Me.cboDensityArea.Size = New System.Drawing.Size(227, 21)
        Me.cboDensityArea.TabIndex = 16
        '
        'lblDensitySA1
        '
        Me.lblDensitySA1.AutoSize = True
        Me.lblDensitySA1.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblDensitySA1.ForeColor = System.Drawing.SystemColors.ActiveCaption
        Me.lblDensitySA1.Location = New System.Drawing.Point(3, 33)
        Me.lblDensitySA1.Name = "lblDensitySA1"
        Me.lblDensitySA1.Size = New System.Drawing.Size(29, 13)
        Me.lblDensitySA1.TabIndex = 17
        Me.lblDensitySA1.Text = "Area"
        Me.lblDensitySA1.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'cbxDensityCalculation
        '
        Me.cbxDensityCalculation.AutoSize = True
        Me.cbxDensityCalculation.Dock = System.Windows.Forms.DockStyle.Top
        Me.cbxDensityCalculation.Enabled = False
        Me.cbxDensityCalculation.Location = New System.Drawing.Point(3, 16)
        Me.cbxDensityCalculation.Name = "cbxDensityCalculation"
        Me.cbxDensityCalculation.Size = New System.Drawing.Size(227, 17)
        Me.cbxDensityCalculation.TabIndex = 3
        Me.cbxDensityCalculation.Text = "Calculate Density"
        Me.cbxDensityCalculation.UseVisualStyleBackColor = True
        '
        'hdcSumming
        '
        Me.hdcSumming.BackColor = System.Drawing.SystemColors.Window
        Me.hdcSumming.Controls.Add(Me.gbxMethodAttSumFields)
        Me.hdcSumming.Controls.Add(Me.gbxSampleAttSumFields)
        Me.hdcSumming.Dock = System.Windows.Forms.DockStyle.Left
        Me.hdcSumming.HeaderFont = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold)
        Me.hdcSumming.HeaderStyle = TD.Eyefinder.HeaderStyle.Perspective
        Me.hdcSumming.Location = New System.Drawing.Point(0, 0)
        Me.hdcSumming.Name = "hdcSumming"
        Me.hdcSumming.Padding = New System.Windows.Forms.Padding(3, 0, 3, 0)
        Me.hdcSumming.Size = New System.Drawing.Size(271, 349)
        Me.hdcSumming.TabIndex = 6
        Me.hdcSumming.Text = "Method Fields to Sum"
        '
        'gbxMethodAttSumFields
        '
        Me.gbxMethodAttSumFields.BackColor = System.Drawing.SystemColors.Window
        Me.gbxMethodAttSumFields.Controls.Add(Me.lstMethodAttSumFields)
        Me.gbxMethodAttSumFields.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gbxMethodAttSumFields.Location = New System.Drawing.Point(138, 19)
        Me.gbxMethodAttSumFields.Name = "gbxMethodAttSumFields"
        Me.gbxMethodAttSumFields.Size = New System.Drawing.Size(130, 330)
        Me.gbxMethodAttSumFields.TabIndex = 1
        Me.gbxMethodAttSumFields.TabStop = False
        Me.gbxMethodAttSumFields.Text = "Method Attributes"
        '
        'lstMethodAttSumFields
        '
        Me.lstMethodAttSumFields.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lstMethodAttSumFields.FormattingEnabled = True
        Me.lstMethodAttSumFields.Location = New System.Drawing.Point(3, 16)
        Me.lstMethodAttSumFields.Name = "lstMethodAttSumFields"
        Me.lstMethodAttSumFields.SelectionMode = System.Windows.Forms.SelectionMode.MultiSimple
        Me.lstMethodAttSumFields.Size = New System.Drawing.Size(124, 311)
        Me.lstMethodAttSumFields.TabIndex = 0
        '
        'gbxSampleAttSumFields
        '
        Me.gbxSampleAttSumFields.BackColor = System.Drawing.SystemColors.Window
        Me.gbxSampleAttSumFields.Controls.Add(Me.lstSampleAttSumFields)
        Me.gbxSampleAttSumFields.Dock = System.Windows.Forms.DockStyle.Left
        Me.gbxSampleAttSumFields.Location = New System.Drawing.Point(3, 19)
        Me.gbxSampleAttSumFields.Name = "gbxSampleAttSumFields"
        Me.gbxSampleAttSumFields.Size = New System.Drawing.Size(135, 330)
        Me.gbxSampleAttSumFields.TabIndex = 0
        Me.gbxSampleAttSumFields.TabStop = False
        Me.gbxSampleAttSumFields.Text = "Sample Attributes"
        '
        'lstSampleAttSumFields
        '
        Me.lstSampleAttSumFields.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lstSampleAttSumFields.FormattingEnabled = True
        Me.lstSampleAttSumFields.Location = New System.Drawing.Point(3, 16)
        Me.lstSampleAttSumFields.Name = "lstSampleAttSumFields"
        Me.lstSampleAttSumFields.SelectionMode = System.Windows.Forms.SelectionMode.MultiSimple
        Me.lstSampleAttSumFields.Size = New System.Drawing.Size(129, 311)
        Me.lstSampleAttSumFields.TabIndex = 2
        '
        'dtgFilter
        '
        Me.dtgFilter.AllowUserToAddRows = False
        Me.dtgFilter.AllowUserToDeleteRows = False
        Me.dtgFilter.AllowUserToOrderColumns = True
        Me.dtgFilter.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dtgFilter.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dtgFilter.Location = New System.Drawing.Point(0, 0)
        Me.dtgFilter.Name = "dtgFilter"
        Me.dtgFilter.ReadOnly = True
        Me.dtgFilter.Size = New System.Drawing.Size(1389, 175)
        Me.dtgFilter.TabIndex = 0
        '
        'ErrorProviderQueryBuilder
        '
        Me.ErrorProviderQueryBuilder.ContainerControl = Me
        '
        'QueryBuilder
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.Controls.Add(Me.splitQueryData)
        Me.Name = "QueryBuilder"
        Me.Size = New System.Drawing.Size(1389, 554)
        Me.splitQueryData.Panel1.ResumeLayout(False)
        Me.splitQueryData.Panel2.ResumeLayout(False)
        Me.splitQueryData.ResumeLayout(False)
        Me.tabcQueryBuilder.ResumeLayout(False)
        Me.tabFilter.ResumeLayout(False)
        Me.hdcSpecies.ResumeLayout(False)
        Me.pnlSpecies_Checkboxes2.ResumeLayout(False)
        Me.pnlSpecies_Checkboxes1.ResumeLayout(False)
        Me.gbxSpecies_Genus.ResumeLayout(False)
        Me.spltSpecies_LifeformLifecycle.Panel1.ResumeLayout(False)
        Me.spltSpecies_LifeformLifecycle.Panel2.ResumeLayout(False)
        Me.spltSpecies_LifeformLifecycle.ResumeLayout(False)
        Me.gbxSpecies_Lifeform.ResumeLayout(False)
        Me.gbxSpecies_Lifecycle.ResumeLayout(False)
        Me.pnlSpeciesList.ResumeLayout(False)
        Me.gbxPicklist.ResumeLayout(False)
        Me.gbxPicklist.PerformLayout()
        Me.hdcSampleEvent.ResumeLayout(False)
        Me.gbxMonitoringStatus.ResumeLayout(False)
        Me.gbxSampleEvent_MaxDate.ResumeLayout(False)
        Me.gbxSampleEvent_MinDate.ResumeLayout(False)
        Me.hdcFilterMacroplot.ResumeLayout(False)
        Me.spltFilterMacroplot_TypePurpose.Panel1.ResumeLayout(False)
        Me.spltFilterMacroplot_TypePurpose.Panel2.ResumeLayout(False)
        Me.spltFilterMacroplot_TypePurpose.ResumeLayout(False)
        Me.gbxFilterMacroplot_PlotType.ResumeLayout(False)
        Me.gbxFilterMacroplot_PlotPurpose.ResumeLayout(False)
        Me.pnlPlotProjectUnit.ResumeLayout(False)
        Me.gbxMacroplotName.ResumeLayout(False)
        Me.hdcFilterMethod.ResumeLayout(False)
        Me.gbxMethod.ResumeLayout(False)
        Me.gbxProtocol.ResumeLayout(False)
        Me.tabAdditionalData.ResumeLayout(False)
        Me.hdcSpecialCalcFields.ResumeLayout(False)
        Me.hdcSpecialCalcFields.PerformLayout()
        Me.gbxCalcDBH2Field.ResumeLayout(False)
        Me.hdcCalcArea.ResumeLayout(False)
        Me.hdcCalcArea.PerformLayout()
        Me.gbxWidth.ResumeLayout(False)
        Me.gbxCalcAreaLength.ResumeLayout(False)
        Me.gbxQuad.ResumeLayout(False)
        Me.gbxNumTran.ResumeLayout(False)
        Me.hdcSpeciesFields.ResumeLayout(False)
        Me.hdcMacroplotFields.ResumeLayout(False)
        Me.hdcMoreStatusFields.ResumeLayout(False)
        Me.hdcSampleEventFields.ResumeLayout(False)
        Me.tabClassify.ResumeLayout(False)
        Me.pnlClassifyGrid.ResumeLayout(False)
        CType(Me.dtgClasses, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlClassifyField.ResumeLayout(False)
        Me.pnlClassifyField.PerformLayout()
        Me.tabGrouping.ResumeLayout(False)
        Me.hdcGroupByFields.ResumeLayout(False)
        Me.gbxSpeciesGroupBy.ResumeLayout(False)
        Me.gbxSpeciesGroupBy.PerformLayout()
        Me.gbxMethodAttGroupByFields.ResumeLayout(False)
        Me.gbxSampleAttGroupByFields.ResumeLayout(False)
        Me.hdcMacroplotGroupBy.ResumeLayout(False)
        Me.gbxEventGroupBy.ResumeLayout(False)
        Me.gbxEventGroupBy.PerformLayout()
        Me.gbxMacroPlotGroupBy.ResumeLayout(False)
        Me.gbxMacroPlotGroupBy.PerformLayout()
        Me.tabSummary.ResumeLayout(False)
        Me.hdcCalculations.ResumeLayout(False)
        Me.pnlCalculationControls.ResumeLayout(False)
        Me.gbxBasalArea.ResumeLayout(False)
        Me.gbxBasalArea.PerformLayout()
        Me.gbxFrequency.ResumeLayout(False)
        Me.gbxFrequency.PerformLayout()
        Me.gbxCover.ResumeLayout(False)
        Me.gbxCover.PerformLayout()
        Me.gbxDensity.ResumeLayout(False)
        Me.gbxDensity.PerformLayout()
        Me.hdcSumming.ResumeLayout(False)
        Me.gbxMethodAttSumFields.ResumeLayout(False)
        Me.gbxSampleAttSumFields.ResumeLayout(False)
        CType(Me.dtgFilter, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FilterMacroplotBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FilterMonitoringStatusBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FilterSpeciesBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FilterLifeFormBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FilterLifeCycleBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FilterGenusBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ErrorProviderQueryBuilder, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ClassifyMethodAttributeBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ClassifyBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SumSampleAttributeBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SumMethodAttributeBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GroupByMethodAttributeBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GroupBySampleAttributeBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PickListBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MethodBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CalcAreaLengthFieldBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CalcAreaWidthFieldBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CalcDBH2FieldBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CalcAreaNumTranFieldBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CalcAreaNumQuadTranFieldBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
End Namespace
