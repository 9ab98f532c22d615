Imports TD.Eyefinder.HeaderControl
Imports TD.Eyefinder

Namespace WinControls.Analysis
Partial Class Analysis_Builder
    Inherits PELTALIN.ClassLibrary.WinControls.AbstractBuilderControl

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.Container

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.radFVSStrata = New System.Windows.Forms.RadioButton()
        Me.radFVSOneStand = New System.Windows.Forms.RadioButton()
        Me.radFVSOnePlotperStand = New System.Windows.Forms.RadioButton()
        Me.hdcStrata = New TD.Eyefinder.HeaderControl()
        Me.lstStatification = New System.Windows.Forms.ListView()
        Me.colhPlot = New System.Windows.Forms.ColumnHeader()
        Me.colhPurpose = New System.Windows.Forms.ColumnHeader()
        Me.colhComment = New System.Windows.Forms.ColumnHeader()
        Me.pnlName = New System.Windows.Forms.Panel()
        Me.cboStratification = New System.Windows.Forms.ComboBox()
        Me.lblStratifyBy = New System.Windows.Forms.Label()
        Me.tabcReportsAnalysis = New System.Windows.Forms.TabControl()
        Me.tabReports = New System.Windows.Forms.TabPage()
        Me.pnlSummaryReports = New System.Windows.Forms.Panel()
        Me.chkBoxFuelConstantsFALogs = New System.Windows.Forms.CheckBox()
        Me.chkBoxFuelConstantsSFVeg = New System.Windows.Forms.CheckBox()
        Me.chkBoxFuelConstantsSFAK = New System.Windows.Forms.CheckBox()
        Me.chkBoxFuelConstantsSF = New System.Windows.Forms.CheckBox()
        Me.chkBoxTreesVariableRadiusbySpp = New System.Windows.Forms.CheckBox()
        Me.chkBoxTreesVariableRadius = New System.Windows.Forms.CheckBox()
        Me.chkBoxTreesSeedSapbySpp = New System.Windows.Forms.CheckBox()
        Me.chkBoxTreesSeedSap = New System.Windows.Forms.CheckBox()
        Me.chkBoxTreesFireEffectsbySpp = New System.Windows.Forms.CheckBox()
        Me.chkBoxTreesFireEffects = New System.Windows.Forms.CheckBox()
        Me.chkBoxTreesbySpp = New System.Windows.Forms.CheckBox()
        Me.chkBoxTrees = New System.Windows.Forms.CheckBox()
        Me.chkBoxSurfaceFuelsVegetation = New System.Windows.Forms.CheckBox()
        Me.chkBoxSurfaceFuelsPiles = New System.Windows.Forms.CheckBox()
        Me.chkBoxSurfaceFuelsAK = New System.Windows.Forms.CheckBox()
        Me.chkBoxSurfaceFuels = New System.Windows.Forms.CheckBox()
        Me.chkBoxRarePlants = New System.Windows.Forms.CheckBox()
        Me.chkBoxPostBurnSeverity = New System.Windows.Forms.CheckBox()
        Me.chkBoxPlotDescription = New System.Windows.Forms.CheckBox()
        Me.chkBoxPilotSampling = New System.Windows.Forms.CheckBox()
        Me.chkBoxPhotoLoad = New System.Windows.Forms.CheckBox()
        Me.chkBoxFALogs = New System.Windows.Forms.CheckBox()
        Me.chkBoxFireBehavior = New System.Windows.Forms.CheckBox()
        Me.chkBoxDisturbanceHistory = New System.Windows.Forms.CheckBox()
        Me.chkBoxDensityQuadrats = New System.Windows.Forms.CheckBox()
        Me.chkBoxDensityBelts = New System.Windows.Forms.CheckBox()
        Me.chkBoxCoverFrequency = New System.Windows.Forms.CheckBox()
        Me.chkBoxCoverSpeciesComposition = New System.Windows.Forms.CheckBox()
        Me.chkBoxCoverPointsbyTransect = New System.Windows.Forms.CheckBox()
        Me.chkBoxCoverPointsLayer = New System.Windows.Forms.CheckBox()
        Me.chkBoxCoverPoints = New System.Windows.Forms.CheckBox()
        Me.chkBoxCoverLineIntercept = New System.Windows.Forms.CheckBox()
        Me.chkBoxCBI = New System.Windows.Forms.CheckBox()
        Me.chkBoxDensiometer = New System.Windows.Forms.CheckBox()
        Me.chkBoxBiomassPlants = New System.Windows.Forms.CheckBox()
        Me.chkBoxBiomassFuels = New System.Windows.Forms.CheckBox()
        Me.chkBoxARSCoverPoints = New System.Windows.Forms.CheckBox()
        Me.tabAnalysis = New System.Windows.Forms.TabPage()
        Me.pnlAnalysisSettingsBase = New System.Windows.Forms.Panel()
        Me.gbxOutput = New System.Windows.Forms.GroupBox()
        Me.radOutputCSVFile = New System.Windows.Forms.RadioButton()
        Me.radOutputReportViewer = New System.Windows.Forms.RadioButton()
        Me.gbxAnalysisAttributes = New System.Windows.Forms.GroupBox()
        Me.pnlAnalysisSpecies = New System.Windows.Forms.Panel()
        Me.cboAnalysisSpecies = New System.Windows.Forms.ComboBox()
        Me.lblAnalysisSpecies = New System.Windows.Forms.Label()
        Me.pnlAnalysisAttribute = New System.Windows.Forms.Panel()
        Me.cboAnalysisAttribute = New System.Windows.Forms.ComboBox()
        Me.lblAnalysisAttribute = New System.Windows.Forms.Label()
        Me.pnlAnalysisReport = New System.Windows.Forms.Panel()
        Me.cboAnalysisReport = New System.Windows.Forms.ComboBox()
        Me.lblAnalysisReport = New System.Windows.Forms.Label()
        Me.gbxAnalysisDecPrec = New System.Windows.Forms.GroupBox()
        Me.radAnalysisDecPrec2 = New System.Windows.Forms.RadioButton()
        Me.radAnalysisDecPrec1 = New System.Windows.Forms.RadioButton()
        Me.radAnalysisDecPrec0 = New System.Windows.Forms.RadioButton()
        Me.gbxAnalysisAlpha = New System.Windows.Forms.GroupBox()
        Me.radAnalysisAlpha20 = New System.Windows.Forms.RadioButton()
        Me.radAnalysisAlpha10 = New System.Windows.Forms.RadioButton()
        Me.radAnalysisAlpha05 = New System.Windows.Forms.RadioButton()
        Me.gbxAnalysisOptions = New System.Windows.Forms.GroupBox()
        Me.pnlStatisticsType = New System.Windows.Forms.Panel()
        Me.radAnalysisNonParametric = New System.Windows.Forms.RadioButton()
        Me.radAnalysisParametric = New System.Windows.Forms.RadioButton()
        Me.pnlReportType = New System.Windows.Forms.Panel()
        Me.radAnalysisStatistical = New System.Windows.Forms.RadioButton()
        Me.radAnalysisDescriptive = New System.Windows.Forms.RadioButton()
        Me.tabMonitoringStatusInclusion = New System.Windows.Forms.TabPage()
        Me.pnlMonitoringStatusSelector = New System.Windows.Forms.Panel()
        Me.pnlMonitoringStatusSelectButtons = New System.Windows.Forms.Panel()
        Me.spltMonitoringStatusSelectButtons = New System.Windows.Forms.SplitContainer()
        Me.btnMonitoringStatusSelectAll = New System.Windows.Forms.Button()
        Me.btnMonitoringStatusUnselectAll = New System.Windows.Forms.Button()
        Me.tabMacroplotInclusion = New System.Windows.Forms.TabPage()
        Me.pnlMacroplotSelector = New System.Windows.Forms.Panel()
        Me.pnlMacroplotSelectButtons = New System.Windows.Forms.Panel()
        Me.spltMacroplotSelectButtons = New System.Windows.Forms.SplitContainer()
        Me.btnMacroplotSelectAll = New System.Windows.Forms.Button()
        Me.btnMacroplotsUnselectAll = New System.Windows.Forms.Button()
        Me.tabcMonitoringStatusAssignmentAndSettingsTabs = New System.Windows.Forms.TabControl()
        Me.tabMonitoringStatusAssignment = New System.Windows.Forms.TabPage()
        Me.pnlMonitoringStatusAssignmentBase = New System.Windows.Forms.Panel()
        Me.tbrMonitoringStatusAssignment = New TD.SandBar.ToolBar()
        Me.mnbMonitoringStatusAssingment_Save = New TD.SandBar.ButtonItem()
        Me.mnbMonitoringStatusAssingment_Cancel = New TD.SandBar.ButtonItem()
        Me.tabSettings = New System.Windows.Forms.TabPage()
        Me.spltStrata_Settings = New System.Windows.Forms.SplitContainer()
        Me.hdrSettings = New TD.Eyefinder.HeaderControl()
        Me.gbxReportUnits = New System.Windows.Forms.GroupBox()
        Me.radMetric = New System.Windows.Forms.RadioButton()
        Me.radEnglish = New System.Windows.Forms.RadioButton()
        Me.SizeClassReport = New System.Windows.Forms.TabPage()
        Me.gbx_MacroplotOptions = New System.Windows.Forms.GroupBox()
        Me.rb_GroupMacroplots = New System.Windows.Forms.RadioButton()
        Me.rb_IndMacroplots = New System.Windows.Forms.RadioButton()
        Me.gp_Species = New System.Windows.Forms.GroupBox()
        Me.rb_GroupSpecies = New System.Windows.Forms.RadioButton()
        Me.rb_IndSpecies = New System.Windows.Forms.RadioButton()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.cb_UnitsSeedling = New System.Windows.Forms.ComboBox()
        Me.ch_IncludeSeedling = New System.Windows.Forms.CheckBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.dgv_Seedling = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewComboBoxColumn1 = New System.Windows.Forms.DataGridViewComboBoxColumn()
        Me.DataGridViewComboBoxColumn2 = New System.Windows.Forms.DataGridViewComboBoxColumn()
        Me.DataGridViewCheckBoxColumn1 = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.cb_UnitsSapling = New System.Windows.Forms.ComboBox()
        Me.cb_UnitsMature = New System.Windows.Forms.ComboBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.cb_SpeciesPickLists = New System.Windows.Forms.ComboBox()
        Me.chkBox_AllSpecies = New System.Windows.Forms.CheckBox()
        Me.bt_SpeciesReload = New System.Windows.Forms.Button()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.bt_SpeMas_All = New System.Windows.Forms.Button()
        Me.bt_SpeSel_lAll = New System.Windows.Forms.Button()
        Me.bt_Remove = New System.Windows.Forms.Button()
        Me.lb_SpeciesSelected = New System.Windows.Forms.ListBox()
        Me.bt_Selected = New System.Windows.Forms.Button()
        Me.lb_SpeciesMaster = New System.Windows.Forms.ListBox()
        Me.gp_Calculation = New System.Windows.Forms.GroupBox()
        Me.rb_RowEach = New System.Windows.Forms.RadioButton()
        Me.rb_AvgAll = New System.Windows.Forms.RadioButton()
        Me.ch_IncludeSapling = New System.Windows.Forms.CheckBox()
        Me.ch_IncludeMatureReport = New System.Windows.Forms.CheckBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.dgv_Sapling = New System.Windows.Forms.DataGridView()
        Me.ss_Min = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ss_Max = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ss_ClassName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ss_Status_LD = New System.Windows.Forms.DataGridViewComboBoxColumn()
        Me.ss_Include = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.bt_LoadDefault = New System.Windows.Forms.Button()
        Me.dgv_SizeClass = New System.Windows.Forms.DataGridView()
        Me.sc_DiaHgt = New System.Windows.Forms.DataGridViewComboBoxColumn()
        Me.Minimum = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Maximum = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ClassName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.StatusLD = New System.Windows.Forms.DataGridViewComboBoxColumn()
        Me.CrownClass = New System.Windows.Forms.DataGridViewComboBoxColumn()
        Me.Include = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.tabFVS = New System.Windows.Forms.TabPage()
        Me.pnlExport = New System.Windows.Forms.Panel()
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.btnFVSExport = New System.Windows.Forms.Button()
        Me.pnl_FVS_LANDFIRE = New System.Windows.Forms.Panel()
        Me.radLandfire = New System.Windows.Forms.RadioButton()
        Me.radFVS = New System.Windows.Forms.RadioButton()
        Me.pnlFVSFile = New System.Windows.Forms.Panel()
        Me.txtFileDirectory = New System.Windows.Forms.TextBox()
        Me.lblFile = New System.Windows.Forms.Label()
        Me.pnlAccessDB = New System.Windows.Forms.Panel()
        Me.spltFileExportButtons = New System.Windows.Forms.SplitContainer()
        Me.btnFVSFileDirectory = New System.Windows.Forms.Button()
        Me.pnlPlotStandOptions = New System.Windows.Forms.Panel()
        Me.pnl_DGMeas = New System.Windows.Forms.Panel()
        Me.lblGrMeasNote = New System.Windows.Forms.Label()
        Me.lbl_DGMeas = New System.Windows.Forms.Label()
        Me.txtDiamGrowth = New System.Windows.Forms.TextBox()
        Me.pnlFVSHabitatType = New System.Windows.Forms.Panel()
        Me.cboHabitatType = New System.Windows.Forms.ComboBox()
        Me.lblHT = New System.Windows.Forms.Label()
        Me.pnlFVSVariantLocation = New System.Windows.Forms.Panel()
        Me.sltVariantForest = New System.Windows.Forms.SplitContainer()
        Me.lblVariant = New System.Windows.Forms.Label()
        Me.cboVariant = New System.Windows.Forms.ComboBox()
        Me.spltForestCompartment = New System.Windows.Forms.SplitContainer()
        Me.lblForest = New System.Windows.Forms.Label()
        Me.cboForest = New System.Windows.Forms.ComboBox()
        Me.lblCompartment = New System.Windows.Forms.Label()
        Me.txtCompartment = New System.Windows.Forms.TextBox()
        Me.TabFuelCalc = New System.Windows.Forms.TabPage()
        Me.gbx_LiCrBHt = New System.Windows.Forms.GroupBox()
        Me.radbtn_CrwnFuelBHt = New System.Windows.Forms.RadioButton()
        Me.radbtn_LiveCrwnBHt = New System.Windows.Forms.RadioButton()
        Me.gbx_FuelCalc_SeedSap = New System.Windows.Forms.GroupBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.cbo_FuelCalc_Units = New System.Windows.Forms.ComboBox()
        Me.txt_FuelCalc_MaxDBH = New System.Windows.Forms.TextBox()
        Me.lbl_FuelCalc_MaxDBH = New System.Windows.Forms.Label()
        Me.chkbox_FuelCalc_MinDBH = New System.Windows.Forms.Label()
        Me.txt_FuelCalc_MinDBH = New System.Windows.Forms.TextBox()
        Me.chkbox_FuelCalc_Seedlings = New System.Windows.Forms.CheckBox()
        Me.btnFuelCalcExport = New System.Windows.Forms.Button()
        Me.btnFuelCalcFilename = New System.Windows.Forms.Button()
        Me.lblFuelCalcFilename = New System.Windows.Forms.Label()
        Me.txtFuelCalcFilename = New System.Windows.Forms.TextBox()
        Me.SaveFileDialogAccessDB = New System.Windows.Forms.SaveFileDialog()
        Me.OpenFileDialog = New System.Windows.Forms.OpenFileDialog()
        Me.ProjectUnitBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.MonitoringStatusBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.SaveFileDialogFuelcalc = New System.Windows.Forms.SaveFileDialog()
        Dim gbxPlotStandOptions As System.Windows.Forms.GroupBox = New System.Windows.Forms.GroupBox()
        gbxPlotStandOptions.SuspendLayout()
        Me.hdcStrata.SuspendLayout()
        Me.pnlName.SuspendLayout()
        Me.tabcReportsAnalysis.SuspendLayout()
        Me.tabReports.SuspendLayout()
        Me.pnlSummaryReports.SuspendLayout()
        Me.tabAnalysis.SuspendLayout()
        Me.pnlAnalysisSettingsBase.SuspendLayout()
        Me.gbxOutput.SuspendLayout()
        Me.gbxAnalysisAttributes.SuspendLayout()
        Me.pnlAnalysisSpecies.SuspendLayout()
        Me.pnlAnalysisAttribute.SuspendLayout()
        Me.pnlAnalysisReport.SuspendLayout()
        Me.gbxAnalysisDecPrec.SuspendLayout()
        Me.gbxAnalysisAlpha.SuspendLayout()
        Me.gbxAnalysisOptions.SuspendLayout()
        Me.pnlStatisticsType.SuspendLayout()
        Me.pnlReportType.SuspendLayout()
        Me.tabMonitoringStatusInclusion.SuspendLayout()
        Me.pnlMonitoringStatusSelectButtons.SuspendLayout()
        Me.spltMonitoringStatusSelectButtons.Panel1.SuspendLayout()
        Me.spltMonitoringStatusSelectButtons.Panel2.SuspendLayout()
        Me.spltMonitoringStatusSelectButtons.SuspendLayout()
        Me.tabMacroplotInclusion.SuspendLayout()
        Me.pnlMacroplotSelectButtons.SuspendLayout()
        Me.spltMacroplotSelectButtons.Panel1.SuspendLayout()
        Me.spltMacroplotSelectButtons.Panel2.SuspendLayout()
        Me.spltMacroplotSelectButtons.SuspendLayout()
        Me.tabcMonitoringStatusAssignmentAndSettingsTabs.SuspendLayout()
        Me.tabMonitoringStatusAssignment.SuspendLayout()
        Me.tabSettings.SuspendLayout()
        Me.spltStrata_Settings.Panel1.SuspendLayout()
        Me.spltStrata_Settings.Panel2.SuspendLayout()
        Me.spltStrata_Settings.SuspendLayout()
        Me.hdrSettings.SuspendLayout()
        Me.gbxReportUnits.SuspendLayout()
        Me.SizeClassReport.SuspendLayout()
        Me.gbx_MacroplotOptions.SuspendLayout()
        Me.gp_Species.SuspendLayout()
        CType(Me.dgv_Seedling, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        Me.gp_Calculation.SuspendLayout()
        CType(Me.dgv_Sapling, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgv_SizeClass, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabFVS.SuspendLayout()
        Me.pnlExport.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        Me.pnl_FVS_LANDFIRE.SuspendLayout()
        Me.pnlFVSFile.SuspendLayout()
        Me.pnlAccessDB.SuspendLayout()
        Me.spltFileExportButtons.Panel1.SuspendLayout()
        Me.spltFileExportButtons.SuspendLayout()
        Me.pnlPlotStandOptions.SuspendLayout()
        Me.pnl_DGMeas.SuspendLayout()
        Me.pnlFVSHabitatType.SuspendLayout()
        Me.pnlFVSVariantLocation.SuspendLayout()
        Me.sltVariantForest.Panel1.SuspendLayout()
        Me.sltVariantForest.Panel2.SuspendLayout()
        Me.sltVariantForest.SuspendLayout()
        Me.spltForestCompartment.Panel1.SuspendLayout()
        Me.spltForestCompartment.Panel2.SuspendLayout()
        Me.spltForestCompartment.SuspendLayout()
        Me.TabFuelCalc.SuspendLayout()
        Me.gbx_LiCrBHt.SuspendLayout()
        Me.gbx_FuelCalc_SeedSap.SuspendLayout()
        CType(Me.ProjectUnitBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MonitoringStatusBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'gbxPlotStandOptions
        '
        gbxPlotStandOptions.Controls.Add(Me.radFVSStrata)
        gbxPlotStandOptions.Controls.Add(Me.radFVSOneStand)
        gbxPlotStandOptions.Controls.Add(Me.radFVSOnePlotperStand)
        gbxPlotStandOptions.Dock = System.Windows.Forms.DockStyle.Fill
        gbxPlotStandOptions.Location = New System.Drawing.Point(5, 5)
        gbxPlotStandOptions.Name = "gbxPlotStandOptions"
        gbxPlotStandOptions.Padding = New System.Windows.Forms.Padding(5)
        gbxPlotStandOptions.Size = New System.Drawing.Size(1023, 46)
        gbxPlotStandOptions.TabIndex = 0
        gbxPlotStandOptions.TabStop = False
        '
        'radFVSStrata
        '
        Me.radFVSStrata.AutoSize = True
        Me.radFVSStrata.Dock = System.Windows.Forms.DockStyle.Left
        Me.radFVSStrata.Location = New System.Drawing.Point(339, 18)
        Me.radFVSStrata.Name = "radFVSStrata"
        Me.radFVSStrata.Padding = New System.Windows.Forms.Padding(0, 0, 15, 0)
        Me.radFVSStrata.Size = New System.Drawing.Size(140, 23)
        Me.radFVSStrata.TabIndex = 2
        Me.radFVSStrata.TabStop = True
        Me.radFVSStrata.Text = "One Stand per Strata"
        Me.radFVSStrata.UseVisualStyleBackColor = True
        '
        'radFVSOneStand
        '
        Me.radFVSOneStand.AutoSize = True
        Me.radFVSOneStand.Dock = System.Windows.Forms.DockStyle.Left
        Me.radFVSOneStand.Location = New System.Drawing.Point(164, 18)
        Me.radFVSOneStand.Name = "radFVSOneStand"
        Me.radFVSOneStand.Padding = New System.Windows.Forms.Padding(0, 0, 15, 0)
        Me.radFVSOneStand.Size = New System.Drawing.Size(175, 23)
        Me.radFVSOneStand.TabIndex = 1
        Me.radFVSOneStand.TabStop = True
        Me.radFVSOneStand.Text = "One Stand for All Macroplots"
        Me.radFVSOneStand.UseVisualStyleBackColor = True
        '
        'radFVSOnePlotperStand
        '
        Me.radFVSOnePlotperStand.AutoSize = True
        Me.radFVSOnePlotperStand.Checked = True
        Me.radFVSOnePlotperStand.Dock = System.Windows.Forms.DockStyle.Left
        Me.radFVSOnePlotperStand.Location = New System.Drawing.Point(5, 18)
        Me.radFVSOnePlotperStand.Name = "radFVSOnePlotperStand"
        Me.radFVSOnePlotperStand.Padding = New System.Windows.Forms.Padding(0, 0, 15, 0)
        Me.radFVSOnePlotperStand.Size = New System.Drawing.Size(159, 23)
        Me.radFVSOnePlotperStand.TabIndex = 0
        Me.radFVSOnePlotperStand.TabStop = True
        Me.radFVSOnePlotperStand.Text = "One Stand per Macroplot"
        Me.radFVSOnePlotperStand.UseVisualStyleBackColor = True
        '
        'hdcStrata
        '
        Me.hdcStrata.BackColor = System.Drawing.Color.White
        Me.hdcStrata.Controls.Add(Me.lstStatification)
        Me.hdcStrata.Controls.Add(Me.pnlName)
        Me.hdcStrata.Dock = System.Windows.Forms.DockStyle.Fill
        Me.hdcStrata.HeaderFont = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold)
        Me.hdcStrata.HeaderStyle = CType(1, TD.Eyefinder.HeaderStyle)
        Me.hdcStrata.Location = New System.Drawing.Point(0, 0)
        Me.hdcStrata.Name = "hdcStrata"
        Me.hdcStrata.Size = New System.Drawing.Size(608, 726)
        Me.hdcStrata.TabIndex = 0
        Me.hdcStrata.Text = "Macroplot Stratification"
        '
        'lstStatification
        '
        Me.lstStatification.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.colhPlot, Me.colhPurpose, Me.colhComment})
        Me.lstStatification.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lstStatification.Location = New System.Drawing.Point(0, 43)
        Me.lstStatification.Name = "lstStatification"
        Me.lstStatification.Size = New System.Drawing.Size(608, 683)
        Me.lstStatification.Sorting = System.Windows.Forms.SortOrder.Ascending
        Me.lstStatification.TabIndex = 1
        Me.lstStatification.UseCompatibleStateImageBehavior = False
        Me.lstStatification.View = System.Windows.Forms.View.Details
        '
        'colhPlot
        '
        Me.colhPlot.Text = "Macroplot"
        Me.colhPlot.Width = 156
        '
        'colhPurpose
        '
        Me.colhPurpose.Text = "Purpose"
        Me.colhPurpose.Width = 167
        '
        'colhComment
        '
        Me.colhComment.Text = "Comment"
        Me.colhComment.Width = 226
        '
        'pnlName
        '
        Me.pnlName.Controls.Add(Me.cboStratification)
        Me.pnlName.Controls.Add(Me.lblStratifyBy)
        Me.pnlName.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlName.Location = New System.Drawing.Point(0, 19)
        Me.pnlName.Name = "pnlName"
        Me.pnlName.Padding = New System.Windows.Forms.Padding(2, 2, 17, 2)
        Me.pnlName.Size = New System.Drawing.Size(608, 24)
        Me.pnlName.TabIndex = 0
        '
        'cboStratification
        '
        Me.cboStratification.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cboStratification.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboStratification.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cboStratification.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboStratification.FormattingEnabled = True
        Me.cboStratification.IntegralHeight = False
        Me.cboStratification.Items.AddRange(New Object() {"No Stratification", "Plot Type", "Plot Purpose", "All Selected Macroplots", "UV 1", "UV 2", "UV 3", "UV 4", "UV 5", "UV 6", "UV 7", "UV 8"})
        Me.cboStratification.Location = New System.Drawing.Point(65, 2)
        Me.cboStratification.MaxDropDownItems = 12
        Me.cboStratification.Name = "cboStratification"
        Me.cboStratification.Size = New System.Drawing.Size(526, 21)
        Me.cboStratification.TabIndex = 1
        '
        'lblStratifyBy
        '
        Me.lblStratifyBy.Dock = System.Windows.Forms.DockStyle.Left
        Me.lblStratifyBy.Location = New System.Drawing.Point(2, 2)
        Me.lblStratifyBy.Name = "lblStratifyBy"
        Me.lblStratifyBy.Size = New System.Drawing.Size(63, 20)
        Me.lblStratifyBy.TabIndex = 0
        Me.lblStratifyBy.Text = "Stratify by:"
        Me.lblStratifyBy.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'tabcReportsAnalysis
        '
        Me.tabcReportsAnalysis.Controls.Add(Me.tabReports)
        Me.tabcReportsAnalysis.Controls.Add(Me.tabAnalysis)
        Me.tabcReportsAnalysis.Controls.Add(Me.tabMonitoringStatusInclusion)
        Me.tabcReportsAnalysis.Controls.Add(Me.tabMacroplotInclusion)
        Me.tabcReportsAnalysis.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tabcReportsAnalysis.ItemSize = New System.Drawing.Size(97, 22)
        Me.tabcReportsAnalysis.Location = New System.Drawing.Point(0, 58)
        Me.tabcReportsAnalysis.Multiline = True
        Me.tabcReportsAnalysis.Name = "tabcReportsAnalysis"
        Me.tabcReportsAnalysis.SelectedIndex = 0
        Me.tabcReportsAnalysis.Size = New System.Drawing.Size(421, 668)
        Me.tabcReportsAnalysis.SizeMode = System.Windows.Forms.TabSizeMode.FillToRight
        Me.tabcReportsAnalysis.TabIndex = 4
        '
        'tabReports
        '
        Me.tabReports.BackColor = System.Drawing.Color.White
        Me.tabReports.Controls.Add(Me.pnlSummaryReports)
        Me.tabReports.Location = New System.Drawing.Point(4, 48)
        Me.tabReports.Name = "tabReports"
        Me.tabReports.Size = New System.Drawing.Size(413, 616)
        Me.tabReports.TabIndex = 0
        Me.tabReports.Text = "Report Settings"
        Me.tabReports.UseVisualStyleBackColor = True
        '
        'pnlSummaryReports
        '
        Me.pnlSummaryReports.AutoScroll = True
        Me.pnlSummaryReports.AutoScrollMinSize = New System.Drawing.Size(150, 324)
        Me.pnlSummaryReports.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pnlSummaryReports.Controls.Add(Me.chkBoxFuelConstantsFALogs)
        Me.pnlSummaryReports.Controls.Add(Me.chkBoxFuelConstantsSFVeg)
        Me.pnlSummaryReports.Controls.Add(Me.chkBoxFuelConstantsSFAK)
        Me.pnlSummaryReports.Controls.Add(Me.chkBoxFuelConstantsSF)
        Me.pnlSummaryReports.Controls.Add(Me.chkBoxTreesVariableRadiusbySpp)
        Me.pnlSummaryReports.Controls.Add(Me.chkBoxTreesVariableRadius)
        Me.pnlSummaryReports.Controls.Add(Me.chkBoxTreesSeedSapbySpp)
        Me.pnlSummaryReports.Controls.Add(Me.chkBoxTreesSeedSap)
        Me.pnlSummaryReports.Controls.Add(Me.chkBoxTreesFireEffectsbySpp)
        Me.pnlSummaryReports.Controls.Add(Me.chkBoxTreesFireEffects)
        Me.pnlSummaryReports.Controls.Add(Me.chkBoxTreesbySpp)
        Me.pnlSummaryReports.Controls.Add(Me.chkBoxTrees)
        Me.pnlSummaryReports.Controls.Add(Me.chkBoxSurfaceFuelsVegetation)
        Me.pnlSummaryReports.Controls.Add(Me.chkBoxSurfaceFuelsPiles)
        Me.pnlSummaryReports.Controls.Add(Me.chkBoxSurfaceFuelsAK)
        Me.pnlSummaryReports.Controls.Add(Me.chkBoxSurfaceFuels)
        Me.pnlSummaryReports.Controls.Add(Me.chkBoxRarePlants)
        Me.pnlSummaryReports.Controls.Add(Me.chkBoxPostBurnSeverity)
        Me.pnlSummaryReports.Controls.Add(Me.chkBoxPlotDescription)
        Me.pnlSummaryReports.Controls.Add(Me.chkBoxPilotSampling)
        Me.pnlSummaryReports.Controls.Add(Me.chkBoxPhotoLoad)
        Me.pnlSummaryReports.Controls.Add(Me.chkBoxFALogs)
        Me.pnlSummaryReports.Controls.Add(Me.chkBoxFireBehavior)
        Me.pnlSummaryReports.Controls.Add(Me.chkBoxDisturbanceHistory)
        Me.pnlSummaryReports.Controls.Add(Me.chkBoxDensityQuadrats)
        Me.pnlSummaryReports.Controls.Add(Me.chkBoxDensityBelts)
        Me.pnlSummaryReports.Controls.Add(Me.chkBoxCoverFrequency)
        Me.pnlSummaryReports.Controls.Add(Me.chkBoxCoverSpeciesComposition)
        Me.pnlSummaryReports.Controls.Add(Me.chkBoxCoverPointsbyTransect)
        Me.pnlSummaryReports.Controls.Add(Me.chkBoxCoverPointsLayer)
        Me.pnlSummaryReports.Controls.Add(Me.chkBoxCoverPoints)
        Me.pnlSummaryReports.Controls.Add(Me.chkBoxCoverLineIntercept)
        Me.pnlSummaryReports.Controls.Add(Me.chkBoxCBI)
        Me.pnlSummaryReports.Controls.Add(Me.chkBoxDensiometer)
        Me.pnlSummaryReports.Controls.Add(Me.chkBoxBiomassPlants)
        Me.pnlSummaryReports.Controls.Add(Me.chkBoxBiomassFuels)
        Me.pnlSummaryReports.Controls.Add(Me.chkBoxARSCoverPoints)
        Me.pnlSummaryReports.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlSummaryReports.Location = New System.Drawing.Point(0, 0)
        Me.pnlSummaryReports.Name = "pnlSummaryReports"
        Me.pnlSummaryReports.Padding = New System.Windows.Forms.Padding(3)
        Me.pnlSummaryReports.Size = New System.Drawing.Size(413, 616)
        Me.pnlSummaryReports.TabIndex = 20
        '
        'chkBoxFuelConstantsFALogs
        '
        Me.chkBoxFuelConstantsFALogs.AutoSize = True
        Me.chkBoxFuelConstantsFALogs.Dock = System.Windows.Forms.DockStyle.Top
        Me.chkBoxFuelConstantsFALogs.Location = New System.Drawing.Point(3, 615)
        Me.chkBoxFuelConstantsFALogs.Name = "chkBoxFuelConstantsFALogs"
        Me.chkBoxFuelConstantsFALogs.Size = New System.Drawing.Size(386, 17)
        Me.chkBoxFuelConstantsFALogs.TabIndex = 64
        Me.chkBoxFuelConstantsFALogs.Text = "Fuel Constants: Fixed Area Logs"
        Me.chkBoxFuelConstantsFALogs.UseVisualStyleBackColor = True
        '
        'chkBoxFuelConstantsSFVeg
        '
        Me.chkBoxFuelConstantsSFVeg.AutoSize = True
        Me.chkBoxFuelConstantsSFVeg.Dock = System.Windows.Forms.DockStyle.Top
        Me.chkBoxFuelConstantsSFVeg.Location = New System.Drawing.Point(3, 598)
        Me.chkBoxFuelConstantsSFVeg.Name = "chkBoxFuelConstantsSFVeg"
        Me.chkBoxFuelConstantsSFVeg.Size = New System.Drawing.Size(386, 17)
        Me.chkBoxFuelConstantsSFVeg.TabIndex = 47
        Me.chkBoxFuelConstantsSFVeg.Text = "Fuel Constants: Surface Fuels - Vegetation"
        Me.chkBoxFuelConstantsSFVeg.UseVisualStyleBackColor = True
        '
        'chkBoxFuelConstantsSFAK
        '
        Me.chkBoxFuelConstantsSFAK.AutoSize = True
        Me.chkBoxFuelConstantsSFAK.Dock = System.Windows.Forms.DockStyle.Top
        Me.chkBoxFuelConstantsSFAK.Location = New System.Drawing.Point(3, 581)
        Me.chkBoxFuelConstantsSFAK.Name = "chkBoxFuelConstantsSFAK"
        Me.chkBoxFuelConstantsSFAK.Size = New System.Drawing.Size(386, 17)
        Me.chkBoxFuelConstantsSFAK.TabIndex = 46
        Me.chkBoxFuelConstantsSFAK.Text = "Fuel Constants: Surface Fuels - Alaska Duff/Litter"
        Me.chkBoxFuelConstantsSFAK.UseVisualStyleBackColor = True
        '
        'chkBoxFuelConstantsSF
        '
        Me.chkBoxFuelConstantsSF.AutoSize = True
        Me.chkBoxFuelConstantsSF.Dock = System.Windows.Forms.DockStyle.Top
        Me.chkBoxFuelConstantsSF.Location = New System.Drawing.Point(3, 564)
        Me.chkBoxFuelConstantsSF.Name = "chkBoxFuelConstantsSF"
        Me.chkBoxFuelConstantsSF.Size = New System.Drawing.Size(386, 17)
        Me.chkBoxFuelConstantsSF.TabIndex = 45
        Me.chkBoxFuelConstantsSF.Text = "Fuel Constants: Surface Fuels"
        Me.chkBoxFuelConstantsSF.UseVisualStyleBackColor = True
        '
        'chkBoxTreesVariableRadiusbySpp
        '
        Me.chkBoxTreesVariableRadiusbySpp.AutoSize = True
        Me.chkBoxTreesVariableRadiusbySpp.Dock = System.Windows.Forms.DockStyle.Top
        Me.chkBoxTreesVariableRadiusbySpp.Location = New System.Drawing.Point(3, 547)
        Me.chkBoxTreesVariableRadiusbySpp.Name = "chkBoxTreesVariableRadiusbySpp"
        Me.chkBoxTreesVariableRadiusbySpp.Size = New System.Drawing.Size(386, 17)
        Me.chkBoxTreesVariableRadiusbySpp.TabIndex = 59
        Me.chkBoxTreesVariableRadiusbySpp.Text = "Trees - Variable Radius (by Species)"
        Me.chkBoxTreesVariableRadiusbySpp.UseVisualStyleBackColor = True
        '
        'chkBoxTreesVariableRadius
        '
        Me.chkBoxTreesVariableRadius.AutoSize = True
        Me.chkBoxTreesVariableRadius.Dock = System.Windows.Forms.DockStyle.Top
        Me.chkBoxTreesVariableRadius.Location = New System.Drawing.Point(3, 530)
        Me.chkBoxTreesVariableRadius.Name = "chkBoxTreesVariableRadius"
        Me.chkBoxTreesVariableRadius.Size = New System.Drawing.Size(386, 17)
        Me.chkBoxTreesVariableRadius.TabIndex = 58
        Me.chkBoxTreesVariableRadius.Text = "Trees - Variable Radius"
        Me.chkBoxTreesVariableRadius.UseVisualStyleBackColor = True
        '
        'chkBoxTreesSeedSapbySpp
        '
        Me.chkBoxTreesSeedSapbySpp.AutoSize = True
        Me.chkBoxTreesSeedSapbySpp.Dock = System.Windows.Forms.DockStyle.Top
        Me.chkBoxTreesSeedSapbySpp.Location = New System.Drawing.Point(3, 513)
        Me.chkBoxTreesSeedSapbySpp.Name = "chkBoxTreesSeedSapbySpp"
        Me.chkBoxTreesSeedSapbySpp.Size = New System.Drawing.Size(386, 17)
        Me.chkBoxTreesSeedSapbySpp.TabIndex = 57
        Me.chkBoxTreesSeedSapbySpp.Text = "Trees - Seedlings, Saplings (by Species)"
        Me.chkBoxTreesSeedSapbySpp.UseVisualStyleBackColor = True
        '
        'chkBoxTreesSeedSap
        '
        Me.chkBoxTreesSeedSap.AutoSize = True
        Me.chkBoxTreesSeedSap.Dock = System.Windows.Forms.DockStyle.Top
        Me.chkBoxTreesSeedSap.Location = New System.Drawing.Point(3, 496)
        Me.chkBoxTreesSeedSap.Name = "chkBoxTreesSeedSap"
        Me.chkBoxTreesSeedSap.Size = New System.Drawing.Size(386, 17)
        Me.chkBoxTreesSeedSap.TabIndex = 56
        Me.chkBoxTreesSeedSap.Text = "Trees - Seedlings, Saplings"
        Me.chkBoxTreesSeedSap.UseVisualStyleBackColor = True
        '
        'chkBoxTreesFireEffectsbySpp
        '
        Me.chkBoxTreesFireEffectsbySpp.AutoSize = True
        Me.chkBoxTreesFireEffectsbySpp.Dock = System.Windows.Forms.DockStyle.Top
        Me.chkBoxTreesFireEffectsbySpp.Location = New System.Drawing.Point(3, 479)
        Me.chkBoxTreesFireEffectsbySpp.Name = "chkBoxTreesFireEffectsbySpp"
        Me.chkBoxTreesFireEffectsbySpp.Size = New System.Drawing.Size(386, 17)
        Me.chkBoxTreesFireEffectsbySpp.TabIndex = 55
        Me.chkBoxTreesFireEffectsbySpp.Text = "Trees - Fire Effects (by Species)"
        Me.chkBoxTreesFireEffectsbySpp.UseVisualStyleBackColor = True
        '
        'chkBoxTreesFireEffects
        '
        Me.chkBoxTreesFireEffects.AutoSize = True
        Me.chkBoxTreesFireEffects.Dock = System.Windows.Forms.DockStyle.Top
        Me.chkBoxTreesFireEffects.Location = New System.Drawing.Point(3, 462)
        Me.chkBoxTreesFireEffects.Name = "chkBoxTreesFireEffects"
        Me.chkBoxTreesFireEffects.Size = New System.Drawing.Size(386, 17)
        Me.chkBoxTreesFireEffects.TabIndex = 54
        Me.chkBoxTreesFireEffects.Text = "Trees - Fire Effects"
        Me.chkBoxTreesFireEffects.UseVisualStyleBackColor = True
        '
        'chkBoxTreesbySpp
        '
        Me.chkBoxTreesbySpp.AutoSize = True
        Me.chkBoxTreesbySpp.Dock = System.Windows.Forms.DockStyle.Top
        Me.chkBoxTreesbySpp.Location = New System.Drawing.Point(3, 445)
        Me.chkBoxTreesbySpp.Name = "chkBoxTreesbySpp"
        Me.chkBoxTreesbySpp.Size = New System.Drawing.Size(386, 17)
        Me.chkBoxTreesbySpp.TabIndex = 33
        Me.chkBoxTreesbySpp.Text = "Trees (by Species)"
        Me.chkBoxTreesbySpp.UseVisualStyleBackColor = True
        '
        'chkBoxTrees
        '
        Me.chkBoxTrees.AutoSize = True
        Me.chkBoxTrees.Dock = System.Windows.Forms.DockStyle.Top
        Me.chkBoxTrees.Location = New System.Drawing.Point(3, 428)
        Me.chkBoxTrees.Name = "chkBoxTrees"
        Me.chkBoxTrees.Size = New System.Drawing.Size(386, 17)
        Me.chkBoxTrees.TabIndex = 30
        Me.chkBoxTrees.Text = "Trees"
        Me.chkBoxTrees.UseVisualStyleBackColor = True
        '
        'chkBoxSurfaceFuelsVegetation
        '
        Me.chkBoxSurfaceFuelsVegetation.AutoSize = True
        Me.chkBoxSurfaceFuelsVegetation.Dock = System.Windows.Forms.DockStyle.Top
        Me.chkBoxSurfaceFuelsVegetation.Location = New System.Drawing.Point(3, 411)
        Me.chkBoxSurfaceFuelsVegetation.Name = "chkBoxSurfaceFuelsVegetation"
        Me.chkBoxSurfaceFuelsVegetation.Size = New System.Drawing.Size(386, 17)
        Me.chkBoxSurfaceFuelsVegetation.TabIndex = 53
        Me.chkBoxSurfaceFuelsVegetation.Text = "Surface Fuels - Vegetation"
        Me.chkBoxSurfaceFuelsVegetation.UseVisualStyleBackColor = True
        '
        'chkBoxSurfaceFuelsPiles
        '
        Me.chkBoxSurfaceFuelsPiles.AutoSize = True
        Me.chkBoxSurfaceFuelsPiles.Dock = System.Windows.Forms.DockStyle.Top
        Me.chkBoxSurfaceFuelsPiles.Location = New System.Drawing.Point(3, 394)
        Me.chkBoxSurfaceFuelsPiles.Name = "chkBoxSurfaceFuelsPiles"
        Me.chkBoxSurfaceFuelsPiles.Size = New System.Drawing.Size(386, 17)
        Me.chkBoxSurfaceFuelsPiles.TabIndex = 52
        Me.chkBoxSurfaceFuelsPiles.Text = "Surface Fuels - Piles"
        Me.chkBoxSurfaceFuelsPiles.UseVisualStyleBackColor = True
        '
        'chkBoxSurfaceFuelsAK
        '
        Me.chkBoxSurfaceFuelsAK.AutoSize = True
        Me.chkBoxSurfaceFuelsAK.Dock = System.Windows.Forms.DockStyle.Top
        Me.chkBoxSurfaceFuelsAK.Location = New System.Drawing.Point(3, 377)
        Me.chkBoxSurfaceFuelsAK.Name = "chkBoxSurfaceFuelsAK"
        Me.chkBoxSurfaceFuelsAK.Size = New System.Drawing.Size(386, 17)
        Me.chkBoxSurfaceFuelsAK.TabIndex = 51
        Me.chkBoxSurfaceFuelsAK.Text = "Surface Fuels - Alaska Duff/Litter"
        Me.chkBoxSurfaceFuelsAK.UseVisualStyleBackColor = True
        '
        'chkBoxSurfaceFuels
        '
        Me.chkBoxSurfaceFuels.AutoSize = True
        Me.chkBoxSurfaceFuels.Dock = System.Windows.Forms.DockStyle.Top
        Me.chkBoxSurfaceFuels.Location = New System.Drawing.Point(3, 360)
        Me.chkBoxSurfaceFuels.Name = "chkBoxSurfaceFuels"
        Me.chkBoxSurfaceFuels.Size = New System.Drawing.Size(386, 17)
        Me.chkBoxSurfaceFuels.TabIndex = 50
        Me.chkBoxSurfaceFuels.Text = "Surface Fuels"
        Me.chkBoxSurfaceFuels.UseVisualStyleBackColor = True
        '
        'chkBoxRarePlants
        '
        Me.chkBoxRarePlants.AutoSize = True
        Me.chkBoxRarePlants.Dock = System.Windows.Forms.DockStyle.Top
        Me.chkBoxRarePlants.Location = New System.Drawing.Point(3, 343)
        Me.chkBoxRarePlants.Name = "chkBoxRarePlants"
        Me.chkBoxRarePlants.Size = New System.Drawing.Size(386, 17)
        Me.chkBoxRarePlants.TabIndex = 67
        Me.chkBoxRarePlants.Text = "Rare Plants (CSV export only)"
        Me.chkBoxRarePlants.UseVisualStyleBackColor = True
        '
        'chkBoxPostBurnSeverity
        '
        Me.chkBoxPostBurnSeverity.AutoSize = True
        Me.chkBoxPostBurnSeverity.Dock = System.Windows.Forms.DockStyle.Top
        Me.chkBoxPostBurnSeverity.Location = New System.Drawing.Point(3, 326)
        Me.chkBoxPostBurnSeverity.Name = "chkBoxPostBurnSeverity"
        Me.chkBoxPostBurnSeverity.Size = New System.Drawing.Size(386, 17)
        Me.chkBoxPostBurnSeverity.TabIndex = 49
        Me.chkBoxPostBurnSeverity.Text = "Post Burn Severity"
        Me.chkBoxPostBurnSeverity.UseVisualStyleBackColor = True
        '
        'chkBoxPlotDescription
        '
        Me.chkBoxPlotDescription.AutoSize = True
        Me.chkBoxPlotDescription.Dock = System.Windows.Forms.DockStyle.Top
        Me.chkBoxPlotDescription.Location = New System.Drawing.Point(3, 309)
        Me.chkBoxPlotDescription.Name = "chkBoxPlotDescription"
        Me.chkBoxPlotDescription.Size = New System.Drawing.Size(386, 17)
        Me.chkBoxPlotDescription.TabIndex = 31
        Me.chkBoxPlotDescription.Text = "Plot Description (CSV export only)"
        Me.chkBoxPlotDescription.UseVisualStyleBackColor = True
        '
        'chkBoxPilotSampling
        '
        Me.chkBoxPilotSampling.AutoSize = True
        Me.chkBoxPilotSampling.Dock = System.Windows.Forms.DockStyle.Top
        Me.chkBoxPilotSampling.Location = New System.Drawing.Point(3, 292)
        Me.chkBoxPilotSampling.Name = "chkBoxPilotSampling"
        Me.chkBoxPilotSampling.Size = New System.Drawing.Size(386, 17)
        Me.chkBoxPilotSampling.TabIndex = 48
        Me.chkBoxPilotSampling.Text = "Pilot Sampling"
        Me.chkBoxPilotSampling.UseVisualStyleBackColor = True
        '
        'chkBoxPhotoLoad
        '
        Me.chkBoxPhotoLoad.AutoSize = True
        Me.chkBoxPhotoLoad.Dock = System.Windows.Forms.DockStyle.Top
        Me.chkBoxPhotoLoad.Location = New System.Drawing.Point(3, 275)
        Me.chkBoxPhotoLoad.Name = "chkBoxPhotoLoad"
        Me.chkBoxPhotoLoad.Size = New System.Drawing.Size(386, 17)
        Me.chkBoxPhotoLoad.TabIndex = 62
        Me.chkBoxPhotoLoad.Text = "Photoload"
        Me.chkBoxPhotoLoad.UseVisualStyleBackColor = True
        '
        'chkBoxFALogs
        '
        Me.chkBoxFALogs.AutoSize = True
        Me.chkBoxFALogs.Dock = System.Windows.Forms.DockStyle.Top
        Me.chkBoxFALogs.Location = New System.Drawing.Point(3, 258)
        Me.chkBoxFALogs.Name = "chkBoxFALogs"
        Me.chkBoxFALogs.Size = New System.Drawing.Size(386, 17)
        Me.chkBoxFALogs.TabIndex = 63
        Me.chkBoxFALogs.Text = "Logs - Fixed Area"
        Me.chkBoxFALogs.UseVisualStyleBackColor = True
        '
        'chkBoxFireBehavior
        '
        Me.chkBoxFireBehavior.AutoSize = True
        Me.chkBoxFireBehavior.Dock = System.Windows.Forms.DockStyle.Top
        Me.chkBoxFireBehavior.Location = New System.Drawing.Point(3, 241)
        Me.chkBoxFireBehavior.Name = "chkBoxFireBehavior"
        Me.chkBoxFireBehavior.Size = New System.Drawing.Size(386, 17)
        Me.chkBoxFireBehavior.TabIndex = 32
        Me.chkBoxFireBehavior.Text = "Fire Behavior (CSV export only)"
        Me.chkBoxFireBehavior.UseVisualStyleBackColor = True
        '
        'chkBoxDisturbanceHistory
        '
        Me.chkBoxDisturbanceHistory.AutoSize = True
        Me.chkBoxDisturbanceHistory.Dock = System.Windows.Forms.DockStyle.Top
        Me.chkBoxDisturbanceHistory.Location = New System.Drawing.Point(3, 224)
        Me.chkBoxDisturbanceHistory.Name = "chkBoxDisturbanceHistory"
        Me.chkBoxDisturbanceHistory.Size = New System.Drawing.Size(386, 17)
        Me.chkBoxDisturbanceHistory.TabIndex = 44
        Me.chkBoxDisturbanceHistory.Text = "Disturbance History"
        Me.chkBoxDisturbanceHistory.UseVisualStyleBackColor = True
        '
        'chkBoxDensityQuadrats
        '
        Me.chkBoxDensityQuadrats.AutoSize = True
        Me.chkBoxDensityQuadrats.Dock = System.Windows.Forms.DockStyle.Top
        Me.chkBoxDensityQuadrats.Location = New System.Drawing.Point(3, 207)
        Me.chkBoxDensityQuadrats.Name = "chkBoxDensityQuadrats"
        Me.chkBoxDensityQuadrats.Size = New System.Drawing.Size(386, 17)
        Me.chkBoxDensityQuadrats.TabIndex = 43
        Me.chkBoxDensityQuadrats.Text = "Density - Quadrats"
        Me.chkBoxDensityQuadrats.UseVisualStyleBackColor = True
        '
        'chkBoxDensityBelts
        '
        Me.chkBoxDensityBelts.AutoSize = True
        Me.chkBoxDensityBelts.Dock = System.Windows.Forms.DockStyle.Top
        Me.chkBoxDensityBelts.Location = New System.Drawing.Point(3, 190)
        Me.chkBoxDensityBelts.Name = "chkBoxDensityBelts"
        Me.chkBoxDensityBelts.Size = New System.Drawing.Size(386, 17)
        Me.chkBoxDensityBelts.TabIndex = 42
        Me.chkBoxDensityBelts.Text = "Density - Belts"
        Me.chkBoxDensityBelts.UseVisualStyleBackColor = True
        '
        'chkBoxCoverFrequency
        '
        Me.chkBoxCoverFrequency.AutoSize = True
        Me.chkBoxCoverFrequency.Dock = System.Windows.Forms.DockStyle.Top
        Me.chkBoxCoverFrequency.Location = New System.Drawing.Point(3, 173)
        Me.chkBoxCoverFrequency.Name = "chkBoxCoverFrequency"
        Me.chkBoxCoverFrequency.Size = New System.Drawing.Size(386, 17)
        Me.chkBoxCoverFrequency.TabIndex = 41
        Me.chkBoxCoverFrequency.Text = "Cover/Frequency"
        Me.chkBoxCoverFrequency.UseVisualStyleBackColor = True
        '
        'chkBoxCoverSpeciesComposition
        '
        Me.chkBoxCoverSpeciesComposition.AutoSize = True
        Me.chkBoxCoverSpeciesComposition.Dock = System.Windows.Forms.DockStyle.Top
        Me.chkBoxCoverSpeciesComposition.Location = New System.Drawing.Point(3, 156)
        Me.chkBoxCoverSpeciesComposition.Name = "chkBoxCoverSpeciesComposition"
        Me.chkBoxCoverSpeciesComposition.Size = New System.Drawing.Size(386, 17)
        Me.chkBoxCoverSpeciesComposition.TabIndex = 40
        Me.chkBoxCoverSpeciesComposition.Text = "Cover - Species Compostion"
        Me.chkBoxCoverSpeciesComposition.UseVisualStyleBackColor = True
        '
        'chkBoxCoverPointsbyTransect
        '
        Me.chkBoxCoverPointsbyTransect.AutoSize = True
        Me.chkBoxCoverPointsbyTransect.Dock = System.Windows.Forms.DockStyle.Top
        Me.chkBoxCoverPointsbyTransect.Location = New System.Drawing.Point(3, 139)
        Me.chkBoxCoverPointsbyTransect.Name = "chkBoxCoverPointsbyTransect"
        Me.chkBoxCoverPointsbyTransect.Size = New System.Drawing.Size(386, 17)
        Me.chkBoxCoverPointsbyTransect.TabIndex = 39
        Me.chkBoxCoverPointsbyTransect.Text = "Cover - Points by Transect"
        Me.chkBoxCoverPointsbyTransect.UseVisualStyleBackColor = True
        '
        'chkBoxCoverPointsLayer
        '
        Me.chkBoxCoverPointsLayer.AutoSize = True
        Me.chkBoxCoverPointsLayer.Dock = System.Windows.Forms.DockStyle.Top
        Me.chkBoxCoverPointsLayer.Location = New System.Drawing.Point(3, 122)
        Me.chkBoxCoverPointsLayer.Name = "chkBoxCoverPointsLayer"
        Me.chkBoxCoverPointsLayer.Size = New System.Drawing.Size(386, 17)
        Me.chkBoxCoverPointsLayer.TabIndex = 66
        Me.chkBoxCoverPointsLayer.Text = "Cover - Points by Layer"
        Me.chkBoxCoverPointsLayer.UseVisualStyleBackColor = True
        '
        'chkBoxCoverPoints
        '
        Me.chkBoxCoverPoints.AutoSize = True
        Me.chkBoxCoverPoints.Dock = System.Windows.Forms.DockStyle.Top
        Me.chkBoxCoverPoints.Location = New System.Drawing.Point(3, 105)
        Me.chkBoxCoverPoints.Name = "chkBoxCoverPoints"
        Me.chkBoxCoverPoints.Size = New System.Drawing.Size(386, 17)
        Me.chkBoxCoverPoints.TabIndex = 38
        Me.chkBoxCoverPoints.Text = "Cover - Points"
        Me.chkBoxCoverPoints.UseVisualStyleBackColor = True
        '
        'chkBoxCoverLineIntercept
        '
        Me.chkBoxCoverLineIntercept.AutoSize = True
        Me.chkBoxCoverLineIntercept.Dock = System.Windows.Forms.DockStyle.Top
        Me.chkBoxCoverLineIntercept.Location = New System.Drawing.Point(3, 88)
        Me.chkBoxCoverLineIntercept.Name = "chkBoxCoverLineIntercept"
        Me.chkBoxCoverLineIntercept.Size = New System.Drawing.Size(386, 17)
        Me.chkBoxCoverLineIntercept.TabIndex = 37
        Me.chkBoxCoverLineIntercept.Text = "Cover - Line Intercept"
        Me.chkBoxCoverLineIntercept.UseVisualStyleBackColor = True
        '
        'chkBoxCBI
        '
        Me.chkBoxCBI.AutoSize = True
        Me.chkBoxCBI.Dock = System.Windows.Forms.DockStyle.Top
        Me.chkBoxCBI.Location = New System.Drawing.Point(3, 71)
        Me.chkBoxCBI.Name = "chkBoxCBI"
        Me.chkBoxCBI.Size = New System.Drawing.Size(386, 17)
        Me.chkBoxCBI.TabIndex = 36
        Me.chkBoxCBI.Text = "CBI"
        Me.chkBoxCBI.UseVisualStyleBackColor = True
        '
        'chkBoxDensiometer
        '
        Me.chkBoxDensiometer.AutoSize = True
        Me.chkBoxDensiometer.BackColor = System.Drawing.Color.White
        Me.chkBoxDensiometer.Dock = System.Windows.Forms.DockStyle.Top
        Me.chkBoxDensiometer.Location = New System.Drawing.Point(3, 54)
        Me.chkBoxDensiometer.Name = "chkBoxDensiometer"
        Me.chkBoxDensiometer.Size = New System.Drawing.Size(386, 17)
        Me.chkBoxDensiometer.TabIndex = 65
        Me.chkBoxDensiometer.Text = "Canopy - Densiometer"
        Me.chkBoxDensiometer.UseVisualStyleBackColor = False
        '
        'chkBoxBiomassPlants
        '
        Me.chkBoxBiomassPlants.AutoSize = True
        Me.chkBoxBiomassPlants.Dock = System.Windows.Forms.DockStyle.Top
        Me.chkBoxBiomassPlants.Location = New System.Drawing.Point(3, 37)
        Me.chkBoxBiomassPlants.Name = "chkBoxBiomassPlants"
        Me.chkBoxBiomassPlants.Size = New System.Drawing.Size(386, 17)
        Me.chkBoxBiomassPlants.TabIndex = 35
        Me.chkBoxBiomassPlants.Text = "Biomass - Plants"
        Me.chkBoxBiomassPlants.UseVisualStyleBackColor = True
        '
        'chkBoxBiomassFuels
        '
        Me.chkBoxBiomassFuels.AutoSize = True
        Me.chkBoxBiomassFuels.Dock = System.Windows.Forms.DockStyle.Top
        Me.chkBoxBiomassFuels.Location = New System.Drawing.Point(3, 20)
        Me.chkBoxBiomassFuels.Name = "chkBoxBiomassFuels"
        Me.chkBoxBiomassFuels.Size = New System.Drawing.Size(386, 17)
        Me.chkBoxBiomassFuels.TabIndex = 60
        Me.chkBoxBiomassFuels.Text = "Biomass - Fuels (CSV export only)"
        Me.chkBoxBiomassFuels.UseVisualStyleBackColor = True
        '
        'chkBoxARSCoverPoints
        '
        Me.chkBoxARSCoverPoints.AutoSize = True
        Me.chkBoxARSCoverPoints.Dock = System.Windows.Forms.DockStyle.Top
        Me.chkBoxARSCoverPoints.Location = New System.Drawing.Point(3, 3)
        Me.chkBoxARSCoverPoints.Name = "chkBoxARSCoverPoints"
        Me.chkBoxARSCoverPoints.Size = New System.Drawing.Size(386, 17)
        Me.chkBoxARSCoverPoints.TabIndex = 34
        Me.chkBoxARSCoverPoints.Text = "ARS Cover - Points"
        Me.chkBoxARSCoverPoints.UseVisualStyleBackColor = True
        '
        'tabAnalysis
        '
        Me.tabAnalysis.AutoScroll = True
        Me.tabAnalysis.BackColor = System.Drawing.Color.White
        Me.tabAnalysis.Controls.Add(Me.pnlAnalysisSettingsBase)
        Me.tabAnalysis.Location = New System.Drawing.Point(4, 48)
        Me.tabAnalysis.Name = "tabAnalysis"
        Me.tabAnalysis.Size = New System.Drawing.Size(413, 616)
        Me.tabAnalysis.TabIndex = 1
        Me.tabAnalysis.Text = "Analysis Settings"
        Me.tabAnalysis.UseVisualStyleBackColor = True
        '
        'pnlAnalysisSettingsBase
        '
        Me.pnlAnalysisSettingsBase.AutoScroll = True
        Me.pnlAnalysisSettingsBase.AutoScrollMinSize = New System.Drawing.Size(0, 424)
        Me.pnlAnalysisSettingsBase.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pnlAnalysisSettingsBase.Controls.Add(Me.gbxOutput)
        Me.pnlAnalysisSettingsBase.Controls.Add(Me.gbxAnalysisAttributes)
        Me.pnlAnalysisSettingsBase.Controls.Add(Me.gbxAnalysisDecPrec)
        Me.pnlAnalysisSettingsBase.Controls.Add(Me.gbxAnalysisAlpha)
        Me.pnlAnalysisSettingsBase.Controls.Add(Me.gbxAnalysisOptions)
        Me.pnlAnalysisSettingsBase.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlAnalysisSettingsBase.Location = New System.Drawing.Point(0, 0)
        Me.pnlAnalysisSettingsBase.Name = "pnlAnalysisSettingsBase"
        Me.pnlAnalysisSettingsBase.Padding = New System.Windows.Forms.Padding(4)
        Me.pnlAnalysisSettingsBase.Size = New System.Drawing.Size(413, 616)
        Me.pnlAnalysisSettingsBase.TabIndex = 2
        '
        'gbxOutput
        '
        Me.gbxOutput.Controls.Add(Me.radOutputCSVFile)
        Me.gbxOutput.Controls.Add(Me.radOutputReportViewer)
        Me.gbxOutput.Dock = System.Windows.Forms.DockStyle.Top
        Me.gbxOutput.Location = New System.Drawing.Point(4, 368)
        Me.gbxOutput.Name = "gbxOutput"
        Me.gbxOutput.Size = New System.Drawing.Size(401, 71)
        Me.gbxOutput.TabIndex = 4
        Me.gbxOutput.TabStop = False
        Me.gbxOutput.Text = "Output Options"
        Me.gbxOutput.Visible = False
        '
        'radOutputCSVFile
        '
        Me.radOutputCSVFile.AutoSize = True
        Me.radOutputCSVFile.Location = New System.Drawing.Point(8, 43)
        Me.radOutputCSVFile.Name = "radOutputCSVFile"
        Me.radOutputCSVFile.Size = New System.Drawing.Size(65, 17)
        Me.radOutputCSVFile.TabIndex = 1
        Me.radOutputCSVFile.Text = "CSV File"
        Me.radOutputCSVFile.UseVisualStyleBackColor = True
        '
        'radOutputReportViewer
        '
        Me.radOutputReportViewer.AutoSize = True
        Me.radOutputReportViewer.Checked = True
        Me.radOutputReportViewer.Location = New System.Drawing.Point(8, 19)
        Me.radOutputReportViewer.Name = "radOutputReportViewer"
        Me.radOutputReportViewer.Size = New System.Drawing.Size(92, 17)
        Me.radOutputReportViewer.TabIndex = 0
        Me.radOutputReportViewer.TabStop = True
        Me.radOutputReportViewer.Text = "Report Viewer"
        Me.radOutputReportViewer.UseVisualStyleBackColor = True
        '
        'gbxAnalysisAttributes
        '
        Me.gbxAnalysisAttributes.Controls.Add(Me.pnlAnalysisSpecies)
        Me.gbxAnalysisAttributes.Controls.Add(Me.pnlAnalysisAttribute)
        Me.gbxAnalysisAttributes.Controls.Add(Me.pnlAnalysisReport)
        Me.gbxAnalysisAttributes.Dock = System.Windows.Forms.DockStyle.Top
        Me.gbxAnalysisAttributes.Location = New System.Drawing.Point(4, 202)
        Me.gbxAnalysisAttributes.Name = "gbxAnalysisAttributes"
        Me.gbxAnalysisAttributes.Size = New System.Drawing.Size(401, 166)
        Me.gbxAnalysisAttributes.TabIndex = 3
        Me.gbxAnalysisAttributes.TabStop = False
        Me.gbxAnalysisAttributes.Text = "Summary Report Attributes"
        '
        'pnlAnalysisSpecies
        '
        Me.pnlAnalysisSpecies.Controls.Add(Me.cboAnalysisSpecies)
        Me.pnlAnalysisSpecies.Controls.Add(Me.lblAnalysisSpecies)
        Me.pnlAnalysisSpecies.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlAnalysisSpecies.Location = New System.Drawing.Point(3, 114)
        Me.pnlAnalysisSpecies.Name = "pnlAnalysisSpecies"
        Me.pnlAnalysisSpecies.Padding = New System.Windows.Forms.Padding(2, 5, 17, 5)
        Me.pnlAnalysisSpecies.Size = New System.Drawing.Size(395, 50)
        Me.pnlAnalysisSpecies.TabIndex = 5
        '
        'cboAnalysisSpecies
        '
        Me.cboAnalysisSpecies.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.cboAnalysisSpecies.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboAnalysisSpecies.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cboAnalysisSpecies.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboAnalysisSpecies.FormattingEnabled = True
        Me.cboAnalysisSpecies.IntegralHeight = False
        Me.cboAnalysisSpecies.Location = New System.Drawing.Point(2, 25)
        Me.cboAnalysisSpecies.MaxDropDownItems = 15
        Me.cboAnalysisSpecies.Name = "cboAnalysisSpecies"
        Me.cboAnalysisSpecies.Size = New System.Drawing.Size(376, 21)
        Me.cboAnalysisSpecies.TabIndex = 1
        '
        'lblAnalysisSpecies
        '
        Me.lblAnalysisSpecies.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblAnalysisSpecies.Enabled = False
        Me.lblAnalysisSpecies.Location = New System.Drawing.Point(2, 5)
        Me.lblAnalysisSpecies.Name = "lblAnalysisSpecies"
        Me.lblAnalysisSpecies.Size = New System.Drawing.Size(376, 20)
        Me.lblAnalysisSpecies.TabIndex = 0
        Me.lblAnalysisSpecies.Text = "Species:"
        Me.lblAnalysisSpecies.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'pnlAnalysisAttribute
        '
        Me.pnlAnalysisAttribute.Controls.Add(Me.cboAnalysisAttribute)
        Me.pnlAnalysisAttribute.Controls.Add(Me.lblAnalysisAttribute)
        Me.pnlAnalysisAttribute.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlAnalysisAttribute.Location = New System.Drawing.Point(3, 65)
        Me.pnlAnalysisAttribute.Name = "pnlAnalysisAttribute"
        Me.pnlAnalysisAttribute.Padding = New System.Windows.Forms.Padding(2, 5, 17, 5)
        Me.pnlAnalysisAttribute.Size = New System.Drawing.Size(395, 49)
        Me.pnlAnalysisAttribute.TabIndex = 4
        '
        'cboAnalysisAttribute
        '
        Me.cboAnalysisAttribute.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.cboAnalysisAttribute.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboAnalysisAttribute.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cboAnalysisAttribute.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboAnalysisAttribute.FormattingEnabled = True
        Me.cboAnalysisAttribute.IntegralHeight = False
        Me.cboAnalysisAttribute.Location = New System.Drawing.Point(2, 25)
        Me.cboAnalysisAttribute.MaxDropDownItems = 15
        Me.cboAnalysisAttribute.Name = "cboAnalysisAttribute"
        Me.cboAnalysisAttribute.Size = New System.Drawing.Size(376, 21)
        Me.cboAnalysisAttribute.TabIndex = 1
        '
        'lblAnalysisAttribute
        '
        Me.lblAnalysisAttribute.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblAnalysisAttribute.Location = New System.Drawing.Point(2, 5)
        Me.lblAnalysisAttribute.Name = "lblAnalysisAttribute"
        Me.lblAnalysisAttribute.Size = New System.Drawing.Size(376, 20)
        Me.lblAnalysisAttribute.TabIndex = 0
        Me.lblAnalysisAttribute.Text = "Report Attribute"
        Me.lblAnalysisAttribute.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'pnlAnalysisReport
        '
        Me.pnlAnalysisReport.Controls.Add(Me.cboAnalysisReport)
        Me.pnlAnalysisReport.Controls.Add(Me.lblAnalysisReport)
        Me.pnlAnalysisReport.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlAnalysisReport.Location = New System.Drawing.Point(3, 16)
        Me.pnlAnalysisReport.Name = "pnlAnalysisReport"
        Me.pnlAnalysisReport.Padding = New System.Windows.Forms.Padding(2, 5, 17, 5)
        Me.pnlAnalysisReport.Size = New System.Drawing.Size(395, 49)
        Me.pnlAnalysisReport.TabIndex = 3
        '
        'cboAnalysisReport
        '
        Me.cboAnalysisReport.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.cboAnalysisReport.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboAnalysisReport.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cboAnalysisReport.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboAnalysisReport.FormattingEnabled = True
        Me.cboAnalysisReport.IntegralHeight = False
        Me.cboAnalysisReport.Location = New System.Drawing.Point(2, 25)
        Me.cboAnalysisReport.MaxDropDownItems = 15
        Me.cboAnalysisReport.Name = "cboAnalysisReport"
        Me.cboAnalysisReport.Size = New System.Drawing.Size(376, 21)
        Me.cboAnalysisReport.Sorted = True
        Me.cboAnalysisReport.TabIndex = 1
        '
        'lblAnalysisReport
        '
        Me.lblAnalysisReport.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblAnalysisReport.Location = New System.Drawing.Point(2, 5)
        Me.lblAnalysisReport.Name = "lblAnalysisReport"
        Me.lblAnalysisReport.Size = New System.Drawing.Size(376, 20)
        Me.lblAnalysisReport.TabIndex = 0
        Me.lblAnalysisReport.Text = "Summary Report"
        Me.lblAnalysisReport.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'gbxAnalysisDecPrec
        '
        Me.gbxAnalysisDecPrec.Controls.Add(Me.radAnalysisDecPrec2)
        Me.gbxAnalysisDecPrec.Controls.Add(Me.radAnalysisDecPrec1)
        Me.gbxAnalysisDecPrec.Controls.Add(Me.radAnalysisDecPrec0)
        Me.gbxAnalysisDecPrec.Dock = System.Windows.Forms.DockStyle.Top
        Me.gbxAnalysisDecPrec.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gbxAnalysisDecPrec.Location = New System.Drawing.Point(4, 160)
        Me.gbxAnalysisDecPrec.Name = "gbxAnalysisDecPrec"
        Me.gbxAnalysisDecPrec.Padding = New System.Windows.Forms.Padding(0)
        Me.gbxAnalysisDecPrec.Size = New System.Drawing.Size(401, 42)
        Me.gbxAnalysisDecPrec.TabIndex = 2
        Me.gbxAnalysisDecPrec.TabStop = False
        Me.gbxAnalysisDecPrec.Text = "Precision"
        '
        'radAnalysisDecPrec2
        '
        Me.radAnalysisDecPrec2.AutoSize = True
        Me.radAnalysisDecPrec2.Location = New System.Drawing.Point(112, 16)
        Me.radAnalysisDecPrec2.Name = "radAnalysisDecPrec2"
        Me.radAnalysisDecPrec2.Size = New System.Drawing.Size(46, 17)
        Me.radAnalysisDecPrec2.TabIndex = 2
        Me.radAnalysisDecPrec2.Text = "1.00"
        Me.radAnalysisDecPrec2.UseVisualStyleBackColor = True
        '
        'radAnalysisDecPrec1
        '
        Me.radAnalysisDecPrec1.AutoSize = True
        Me.radAnalysisDecPrec1.Checked = True
        Me.radAnalysisDecPrec1.Location = New System.Drawing.Point(56, 16)
        Me.radAnalysisDecPrec1.Name = "radAnalysisDecPrec1"
        Me.radAnalysisDecPrec1.Size = New System.Drawing.Size(40, 17)
        Me.radAnalysisDecPrec1.TabIndex = 1
        Me.radAnalysisDecPrec1.TabStop = True
        Me.radAnalysisDecPrec1.Text = "1.0"
        Me.radAnalysisDecPrec1.UseVisualStyleBackColor = True
        '
        'radAnalysisDecPrec0
        '
        Me.radAnalysisDecPrec0.AutoSize = True
        Me.radAnalysisDecPrec0.Location = New System.Drawing.Point(8, 16)
        Me.radAnalysisDecPrec0.Name = "radAnalysisDecPrec0"
        Me.radAnalysisDecPrec0.Size = New System.Drawing.Size(31, 17)
        Me.radAnalysisDecPrec0.TabIndex = 0
        Me.radAnalysisDecPrec0.Text = "1"
        Me.radAnalysisDecPrec0.UseVisualStyleBackColor = True
        '
        'gbxAnalysisAlpha
        '
        Me.gbxAnalysisAlpha.BackColor = System.Drawing.Color.Transparent
        Me.gbxAnalysisAlpha.Controls.Add(Me.radAnalysisAlpha20)
        Me.gbxAnalysisAlpha.Controls.Add(Me.radAnalysisAlpha10)
        Me.gbxAnalysisAlpha.Controls.Add(Me.radAnalysisAlpha05)
        Me.gbxAnalysisAlpha.Dock = System.Windows.Forms.DockStyle.Top
        Me.gbxAnalysisAlpha.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gbxAnalysisAlpha.Location = New System.Drawing.Point(4, 113)
        Me.gbxAnalysisAlpha.Name = "gbxAnalysisAlpha"
        Me.gbxAnalysisAlpha.Padding = New System.Windows.Forms.Padding(0)
        Me.gbxAnalysisAlpha.Size = New System.Drawing.Size(401, 47)
        Me.gbxAnalysisAlpha.TabIndex = 1
        Me.gbxAnalysisAlpha.TabStop = False
        Me.gbxAnalysisAlpha.Text = "Alpha Value"
        '
        'radAnalysisAlpha20
        '
        Me.radAnalysisAlpha20.AutoSize = True
        Me.radAnalysisAlpha20.Dock = System.Windows.Forms.DockStyle.Left
        Me.radAnalysisAlpha20.Location = New System.Drawing.Point(112, 13)
        Me.radAnalysisAlpha20.Name = "radAnalysisAlpha20"
        Me.radAnalysisAlpha20.Padding = New System.Windows.Forms.Padding(8, 6, 8, 0)
        Me.radAnalysisAlpha20.Size = New System.Drawing.Size(56, 34)
        Me.radAnalysisAlpha20.TabIndex = 3
        Me.radAnalysisAlpha20.Text = ".20"
        Me.radAnalysisAlpha20.UseVisualStyleBackColor = True
        '
        'radAnalysisAlpha10
        '
        Me.radAnalysisAlpha10.AutoSize = True
        Me.radAnalysisAlpha10.Dock = System.Windows.Forms.DockStyle.Left
        Me.radAnalysisAlpha10.Location = New System.Drawing.Point(56, 13)
        Me.radAnalysisAlpha10.Name = "radAnalysisAlpha10"
        Me.radAnalysisAlpha10.Padding = New System.Windows.Forms.Padding(8, 6, 8, 0)
        Me.radAnalysisAlpha10.Size = New System.Drawing.Size(56, 34)
        Me.radAnalysisAlpha10.TabIndex = 2
        Me.radAnalysisAlpha10.Text = ".10"
        Me.radAnalysisAlpha10.UseVisualStyleBackColor = True
        '
        'radAnalysisAlpha05
        '
        Me.radAnalysisAlpha05.AutoSize = True
        Me.radAnalysisAlpha05.Checked = True
        Me.radAnalysisAlpha05.Dock = System.Windows.Forms.DockStyle.Left
        Me.radAnalysisAlpha05.Location = New System.Drawing.Point(0, 13)
        Me.radAnalysisAlpha05.Name = "radAnalysisAlpha05"
        Me.radAnalysisAlpha05.Padding = New System.Windows.Forms.Padding(8, 6, 8, 0)
        Me.radAnalysisAlpha05.Size = New System.Drawing.Size(56, 34)
        Me.radAnalysisAlpha05.TabIndex = 1
        Me.radAnalysisAlpha05.TabStop = True
        Me.radAnalysisAlpha05.Text = ".05"
        Me.radAnalysisAlpha05.UseVisualStyleBackColor = True
        '
        'gbxAnalysisOptions
        '
        Me.gbxAnalysisOptions.Controls.Add(Me.pnlStatisticsType)
        Me.gbxAnalysisOptions.Controls.Add(Me.pnlReportType)
        Me.gbxAnalysisOptions.Dock = System.Windows.Forms.DockStyle.Top
        Me.gbxAnalysisOptions.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gbxAnalysisOptions.Location = New System.Drawing.Point(4, 4)
        Me.gbxAnalysisOptions.Name = "gbxAnalysisOptions"
        Me.gbxAnalysisOptions.Size = New System.Drawing.Size(401, 109)
        Me.gbxAnalysisOptions.TabIndex = 0
        Me.gbxAnalysisOptions.TabStop = False
        Me.gbxAnalysisOptions.Text = "Statistics Options"
        '
        'pnlStatisticsType
        '
        Me.pnlStatisticsType.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pnlStatisticsType.Controls.Add(Me.radAnalysisNonParametric)
        Me.pnlStatisticsType.Controls.Add(Me.radAnalysisParametric)
        Me.pnlStatisticsType.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlStatisticsType.Location = New System.Drawing.Point(3, 59)
        Me.pnlStatisticsType.Name = "pnlStatisticsType"
        Me.pnlStatisticsType.Padding = New System.Windows.Forms.Padding(10, 3, 3, 3)
        Me.pnlStatisticsType.Size = New System.Drawing.Size(395, 45)
        Me.pnlStatisticsType.TabIndex = 9
        '
        'radAnalysisNonParametric
        '
        Me.radAnalysisNonParametric.AutoSize = True
        Me.radAnalysisNonParametric.Dock = System.Windows.Forms.DockStyle.Top
        Me.radAnalysisNonParametric.Location = New System.Drawing.Point(10, 20)
        Me.radAnalysisNonParametric.Name = "radAnalysisNonParametric"
        Me.radAnalysisNonParametric.Size = New System.Drawing.Size(378, 17)
        Me.radAnalysisNonParametric.TabIndex = 4
        Me.radAnalysisNonParametric.TabStop = True
        Me.radAnalysisNonParametric.Text = "Nonparametric"
        Me.radAnalysisNonParametric.UseVisualStyleBackColor = True
        '
        'radAnalysisParametric
        '
        Me.radAnalysisParametric.AutoSize = True
        Me.radAnalysisParametric.Checked = True
        Me.radAnalysisParametric.Dock = System.Windows.Forms.DockStyle.Top
        Me.radAnalysisParametric.Location = New System.Drawing.Point(10, 3)
        Me.radAnalysisParametric.Name = "radAnalysisParametric"
        Me.radAnalysisParametric.Size = New System.Drawing.Size(378, 17)
        Me.radAnalysisParametric.TabIndex = 3
        Me.radAnalysisParametric.TabStop = True
        Me.radAnalysisParametric.Text = "Parametric"
        Me.radAnalysisParametric.UseVisualStyleBackColor = True
        '
        'pnlReportType
        '
        Me.pnlReportType.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pnlReportType.Controls.Add(Me.radAnalysisStatistical)
        Me.pnlReportType.Controls.Add(Me.radAnalysisDescriptive)
        Me.pnlReportType.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlReportType.Location = New System.Drawing.Point(3, 16)
        Me.pnlReportType.Name = "pnlReportType"
        Me.pnlReportType.Padding = New System.Windows.Forms.Padding(10, 3, 3, 3)
        Me.pnlReportType.Size = New System.Drawing.Size(395, 43)
        Me.pnlReportType.TabIndex = 8
        '
        'radAnalysisStatistical
        '
        Me.radAnalysisStatistical.AutoSize = True
        Me.radAnalysisStatistical.Dock = System.Windows.Forms.DockStyle.Top
        Me.radAnalysisStatistical.Location = New System.Drawing.Point(10, 20)
        Me.radAnalysisStatistical.Name = "radAnalysisStatistical"
        Me.radAnalysisStatistical.Size = New System.Drawing.Size(378, 17)
        Me.radAnalysisStatistical.TabIndex = 2
        Me.radAnalysisStatistical.TabStop = True
        Me.radAnalysisStatistical.Text = "Statistical Analysis"
        Me.radAnalysisStatistical.UseVisualStyleBackColor = True
        '
        'radAnalysisDescriptive
        '
        Me.radAnalysisDescriptive.AutoSize = True
        Me.radAnalysisDescriptive.Checked = True
        Me.radAnalysisDescriptive.Dock = System.Windows.Forms.DockStyle.Top
        Me.radAnalysisDescriptive.Location = New System.Drawing.Point(10, 3)
        Me.radAnalysisDescriptive.Name = "radAnalysisDescriptive"
        Me.radAnalysisDescriptive.Size = New System.Drawing.Size(378, 17)
        Me.radAnalysisDescriptive.TabIndex = 5
        Me.radAnalysisDescriptive.TabStop = True
        Me.radAnalysisDescriptive.Text = "Descriptive Statistics"
        Me.radAnalysisDescriptive.UseVisualStyleBackColor = True
        '
        'tabMonitoringStatusInclusion
        '
        Me.tabMonitoringStatusInclusion.Controls.Add(Me.pnlMonitoringStatusSelector)
        Me.tabMonitoringStatusInclusion.Controls.Add(Me.pnlMonitoringStatusSelectButtons)
        Me.tabMonitoringStatusInclusion.Location = New System.Drawing.Point(4, 48)
        Me.tabMonitoringStatusInclusion.Name = "tabMonitoringStatusInclusion"
        Me.tabMonitoringStatusInclusion.Padding = New System.Windows.Forms.Padding(3)
        Me.tabMonitoringStatusInclusion.Size = New System.Drawing.Size(413, 616)
        Me.tabMonitoringStatusInclusion.TabIndex = 2
        Me.tabMonitoringStatusInclusion.Text = "Included Monitoring Statuses"
        Me.tabMonitoringStatusInclusion.UseVisualStyleBackColor = True
        '
        'pnlMonitoringStatusSelector
        '
        Me.pnlMonitoringStatusSelector.AutoScroll = True
        Me.pnlMonitoringStatusSelector.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pnlMonitoringStatusSelector.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlMonitoringStatusSelector.Location = New System.Drawing.Point(3, 28)
        Me.pnlMonitoringStatusSelector.Name = "pnlMonitoringStatusSelector"
        Me.pnlMonitoringStatusSelector.Size = New System.Drawing.Size(407, 585)
        Me.pnlMonitoringStatusSelector.TabIndex = 0
        '
        'pnlMonitoringStatusSelectButtons
        '
        Me.pnlMonitoringStatusSelectButtons.Controls.Add(Me.spltMonitoringStatusSelectButtons)
        Me.pnlMonitoringStatusSelectButtons.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlMonitoringStatusSelectButtons.Location = New System.Drawing.Point(3, 3)
        Me.pnlMonitoringStatusSelectButtons.Name = "pnlMonitoringStatusSelectButtons"
        Me.pnlMonitoringStatusSelectButtons.Size = New System.Drawing.Size(407, 25)
        Me.pnlMonitoringStatusSelectButtons.TabIndex = 1
        '
        'spltMonitoringStatusSelectButtons
        '
        Me.spltMonitoringStatusSelectButtons.Dock = System.Windows.Forms.DockStyle.Fill
        Me.spltMonitoringStatusSelectButtons.Location = New System.Drawing.Point(0, 0)
        Me.spltMonitoringStatusSelectButtons.Name = "spltMonitoringStatusSelectButtons"
        '
        'spltMonitoringStatusSelectButtons.Panel1
        '
        Me.spltMonitoringStatusSelectButtons.Panel1.Controls.Add(Me.btnMonitoringStatusSelectAll)
        '
        'spltMonitoringStatusSelectButtons.Panel2
        '
        Me.spltMonitoringStatusSelectButtons.Panel2.Controls.Add(Me.btnMonitoringStatusUnselectAll)
        Me.spltMonitoringStatusSelectButtons.Size = New System.Drawing.Size(407, 25)
        Me.spltMonitoringStatusSelectButtons.SplitterDistance = 191
        Me.spltMonitoringStatusSelectButtons.TabIndex = 3
        '
        'btnMonitoringStatusSelectAll
        '
        Me.btnMonitoringStatusSelectAll.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnMonitoringStatusSelectAll.Location = New System.Drawing.Point(0, 0)
        Me.btnMonitoringStatusSelectAll.Name = "btnMonitoringStatusSelectAll"
        Me.btnMonitoringStatusSelectAll.Size = New System.Drawing.Size(191, 25)
        Me.btnMonitoringStatusSelectAll.TabIndex = 1
        Me.btnMonitoringStatusSelectAll.Text = "Select All"
        Me.btnMonitoringStatusSelectAll.UseVisualStyleBackColor = True
        '
        'btnMonitoringStatusUnselectAll
        '
        Me.btnMonitoringStatusUnselectAll.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnMonitoringStatusUnselectAll.Location = New System.Drawing.Point(0, 0)
        Me.btnMonitoringStatusUnselectAll.Name = "btnMonitoringStatusUnselectAll"
        Me.btnMonitoringStatusUnselectAll.Size = New System.Drawing.Size(212, 25)
        Me.btnMonitoringStatusUnselectAll.TabIndex = 1
        Me.btnMonitoringStatusUnselectAll.Text = "Unselect All"
        Me.btnMonitoringStatusUnselectAll.UseVisualStyleBackColor = True
        '
        'tabMacroplotInclusion
        '
        Me.tabMacroplotInclusion.Controls.Add(Me.pnlMacroplotSelector)
        Me.tabMacroplotInclusion.Controls.Add(Me.pnlMacroplotSelectButtons)
        Me.tabMacroplotInclusion.Location = New System.Drawing.Point(4, 48)
        Me.tabMacroplotInclusion.Name = "tabMacroplotInclusion"
        Me.tabMacroplotInclusion.Padding = New System.Windows.Forms.Padding(3)
        Me.tabMacroplotInclusion.Size = New System.Drawing.Size(413, 616)
        Me.tabMacroplotInclusion.TabIndex = 3
        Me.tabMacroplotInclusion.Text = "Included Macroplots"
        Me.tabMacroplotInclusion.UseVisualStyleBackColor = True
        '
        'pnlMacroplotSelector
        '
        Me.pnlMacroplotSelector.AutoScroll = True
        Me.pnlMacroplotSelector.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pnlMacroplotSelector.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlMacroplotSelector.Location = New System.Drawing.Point(3, 29)
        Me.pnlMacroplotSelector.Name = "pnlMacroplotSelector"
        Me.pnlMacroplotSelector.Padding = New System.Windows.Forms.Padding(0, 0, 0, 10)
        Me.pnlMacroplotSelector.Size = New System.Drawing.Size(407, 584)
        Me.pnlMacroplotSelector.TabIndex = 0
        '
        'pnlMacroplotSelectButtons
        '
        Me.pnlMacroplotSelectButtons.Controls.Add(Me.spltMacroplotSelectButtons)
        Me.pnlMacroplotSelectButtons.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlMacroplotSelectButtons.Location = New System.Drawing.Point(3, 3)
        Me.pnlMacroplotSelectButtons.Name = "pnlMacroplotSelectButtons"
        Me.pnlMacroplotSelectButtons.Padding = New System.Windows.Forms.Padding(5, 0, 5, 5)
        Me.pnlMacroplotSelectButtons.Size = New System.Drawing.Size(407, 26)
        Me.pnlMacroplotSelectButtons.TabIndex = 1
        '
        'spltMacroplotSelectButtons
        '
        Me.spltMacroplotSelectButtons.Dock = System.Windows.Forms.DockStyle.Fill
        Me.spltMacroplotSelectButtons.Location = New System.Drawing.Point(5, 0)
        Me.spltMacroplotSelectButtons.Name = "spltMacroplotSelectButtons"
        '
        'spltMacroplotSelectButtons.Panel1
        '
        Me.spltMacroplotSelectButtons.Panel1.Controls.Add(Me.btnMacroplotSelectAll)
        '
        'spltMacroplotSelectButtons.Panel2
        '
        Me.spltMacroplotSelectButtons.Panel2.Controls.Add(Me.btnMacroplotsUnselectAll)
        Me.spltMacroplotSelectButtons.Size = New System.Drawing.Size(397, 21)
        Me.spltMacroplotSelectButtons.SplitterDistance = 187
        Me.spltMacroplotSelectButtons.TabIndex = 0
        Me.spltMacroplotSelectButtons.TabStop = False
        '
        'btnMacroplotSelectAll
        '
        Me.btnMacroplotSelectAll.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnMacroplotSelectAll.Location = New System.Drawing.Point(0, 0)
        Me.btnMacroplotSelectAll.Name = "btnMacroplotSelectAll"
        Me.btnMacroplotSelectAll.Size = New System.Drawing.Size(187, 21)
        Me.btnMacroplotSelectAll.TabIndex = 0
        Me.btnMacroplotSelectAll.Text = "Select All"
        Me.btnMacroplotSelectAll.UseVisualStyleBackColor = True
        '
        'btnMacroplotsUnselectAll
        '
        Me.btnMacroplotsUnselectAll.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnMacroplotsUnselectAll.Location = New System.Drawing.Point(0, 0)
        Me.btnMacroplotsUnselectAll.Name = "btnMacroplotsUnselectAll"
        Me.btnMacroplotsUnselectAll.Size = New System.Drawing.Size(206, 21)
        Me.btnMacroplotsUnselectAll.TabIndex = 0
        Me.btnMacroplotsUnselectAll.Text = "Unselect All"
        Me.btnMacroplotsUnselectAll.UseVisualStyleBackColor = True
        '
        'tabcMonitoringStatusAssignmentAndSettingsTabs
        '
        Me.tabcMonitoringStatusAssignmentAndSettingsTabs.Controls.Add(Me.tabMonitoringStatusAssignment)
        Me.tabcMonitoringStatusAssignmentAndSettingsTabs.Controls.Add(Me.tabSettings)
        Me.tabcMonitoringStatusAssignmentAndSettingsTabs.Controls.Add(Me.SizeClassReport)
        Me.tabcMonitoringStatusAssignmentAndSettingsTabs.Controls.Add(Me.tabFVS)
        Me.tabcMonitoringStatusAssignmentAndSettingsTabs.Controls.Add(Me.TabFuelCalc)
        Me.tabcMonitoringStatusAssignmentAndSettingsTabs.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tabcMonitoringStatusAssignmentAndSettingsTabs.Location = New System.Drawing.Point(0, 0)
        Me.tabcMonitoringStatusAssignmentAndSettingsTabs.Name = "tabcMonitoringStatusAssignmentAndSettingsTabs"
        Me.tabcMonitoringStatusAssignmentAndSettingsTabs.SelectedIndex = 0
        Me.tabcMonitoringStatusAssignmentAndSettingsTabs.Size = New System.Drawing.Size(1047, 758)
        Me.tabcMonitoringStatusAssignmentAndSettingsTabs.TabIndex = 1
        '
        'tabMonitoringStatusAssignment
        '
        Me.tabMonitoringStatusAssignment.Controls.Add(Me.pnlMonitoringStatusAssignmentBase)
        Me.tabMonitoringStatusAssignment.Controls.Add(Me.tbrMonitoringStatusAssignment)
        Me.tabMonitoringStatusAssignment.Location = New System.Drawing.Point(4, 22)
        Me.tabMonitoringStatusAssignment.Name = "tabMonitoringStatusAssignment"
        Me.tabMonitoringStatusAssignment.Padding = New System.Windows.Forms.Padding(3)
        Me.tabMonitoringStatusAssignment.Size = New System.Drawing.Size(1039, 732)
        Me.tabMonitoringStatusAssignment.TabIndex = 0
        Me.tabMonitoringStatusAssignment.Text = "Monitoring Status Assignment"
        Me.tabMonitoringStatusAssignment.UseVisualStyleBackColor = True
        '
        'pnlMonitoringStatusAssignmentBase
        '
        Me.pnlMonitoringStatusAssignmentBase.AutoScroll = True
        Me.pnlMonitoringStatusAssignmentBase.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pnlMonitoringStatusAssignmentBase.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlMonitoringStatusAssignmentBase.Location = New System.Drawing.Point(3, 3)
        Me.pnlMonitoringStatusAssignmentBase.Name = "pnlMonitoringStatusAssignmentBase"
        Me.pnlMonitoringStatusAssignmentBase.Size = New System.Drawing.Size(1033, 726)
        Me.pnlMonitoringStatusAssignmentBase.TabIndex = 0
        '
        'tbrMonitoringStatusAssignment
        '
        Me.tbrMonitoringStatusAssignment.Guid = New System.Guid("0e401de7-e3ed-4be1-946a-061121f9f305")
        Me.tbrMonitoringStatusAssignment.Items.AddRange(New TD.SandBar.ToolbarItemBase() {Me.mnbMonitoringStatusAssingment_Save, Me.mnbMonitoringStatusAssingment_Cancel})
        Me.tbrMonitoringStatusAssignment.Location = New System.Drawing.Point(3, 3)
        Me.tbrMonitoringStatusAssignment.Name = "tbrMonitoringStatusAssignment"
        Me.tbrMonitoringStatusAssignment.Renderer = New TD.SandBar.WhidbeyRenderer()
        Me.tbrMonitoringStatusAssignment.Size = New System.Drawing.Size(1033, 21)
        Me.tbrMonitoringStatusAssignment.TabIndex = 1
        Me.tbrMonitoringStatusAssignment.Text = ""
        '
        'mnbMonitoringStatusAssingment_Save
        '
        Me.mnbMonitoringStatusAssingment_Save.Text = "Save"
        Me.mnbMonitoringStatusAssingment_Save.ToolTipText = "Save changes made to monitoring status assignments."
        '
        'mnbMonitoringStatusAssingment_Cancel
        '
        Me.mnbMonitoringStatusAssingment_Cancel.Text = "Cancel"
        '
        'tabSettings
        '
        Me.tabSettings.Controls.Add(Me.spltStrata_Settings)
        Me.tabSettings.Location = New System.Drawing.Point(4, 22)
        Me.tabSettings.Name = "tabSettings"
        Me.tabSettings.Padding = New System.Windows.Forms.Padding(3)
        Me.tabSettings.Size = New System.Drawing.Size(1039, 732)
        Me.tabSettings.TabIndex = 1
        Me.tabSettings.Text = "Settings"
        Me.tabSettings.UseVisualStyleBackColor = True
        '
        'spltStrata_Settings
        '
        Me.spltStrata_Settings.Dock = System.Windows.Forms.DockStyle.Fill
        Me.spltStrata_Settings.Location = New System.Drawing.Point(3, 3)
        Me.spltStrata_Settings.Name = "spltStrata_Settings"
        '
        'spltStrata_Settings.Panel1
        '
        Me.spltStrata_Settings.Panel1.Controls.Add(Me.hdcStrata)
        '
        'spltStrata_Settings.Panel2
        '
        Me.spltStrata_Settings.Panel2.Controls.Add(Me.hdrSettings)
        Me.spltStrata_Settings.Size = New System.Drawing.Size(1033, 726)
        Me.spltStrata_Settings.SplitterDistance = 608
        Me.spltStrata_Settings.TabIndex = 1
        Me.spltStrata_Settings.TabStop = False
        '
        'hdrSettings
        '
        Me.hdrSettings.BackColor = System.Drawing.Color.White
        Me.hdrSettings.Controls.Add(Me.tabcReportsAnalysis)
        Me.hdrSettings.Controls.Add(Me.gbxReportUnits)
        Me.hdrSettings.Dock = System.Windows.Forms.DockStyle.Fill
        Me.hdrSettings.HeaderFont = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold)
        Me.hdrSettings.HeaderStyle = CType(1, TD.Eyefinder.HeaderStyle)
        Me.hdrSettings.Location = New System.Drawing.Point(0, 0)
        Me.hdrSettings.Name = "hdrSettings"
        Me.hdrSettings.Size = New System.Drawing.Size(421, 726)
        Me.hdrSettings.TabIndex = 0
        Me.hdrSettings.Text = "Settings"
        '
        'gbxReportUnits
        '
        Me.gbxReportUnits.Controls.Add(Me.radMetric)
        Me.gbxReportUnits.Controls.Add(Me.radEnglish)
        Me.gbxReportUnits.Dock = System.Windows.Forms.DockStyle.Top
        Me.gbxReportUnits.Location = New System.Drawing.Point(0, 19)
        Me.gbxReportUnits.Name = "gbxReportUnits"
        Me.gbxReportUnits.Size = New System.Drawing.Size(421, 39)
        Me.gbxReportUnits.TabIndex = 3
        Me.gbxReportUnits.TabStop = False
        Me.gbxReportUnits.Text = "Report Units"
        '
        'radMetric
        '
        Me.radMetric.AutoSize = True
        Me.radMetric.Dock = System.Windows.Forms.DockStyle.Left
        Me.radMetric.Location = New System.Drawing.Point(88, 16)
        Me.radMetric.Name = "radMetric"
        Me.radMetric.Padding = New System.Windows.Forms.Padding(13, 0, 13, 0)
        Me.radMetric.Size = New System.Drawing.Size(80, 20)
        Me.radMetric.TabIndex = 1
        Me.radMetric.Text = "Metric"
        Me.radMetric.UseVisualStyleBackColor = True
        '
        'radEnglish
        '
        Me.radEnglish.AutoSize = True
        Me.radEnglish.Checked = True
        Me.radEnglish.Dock = System.Windows.Forms.DockStyle.Left
        Me.radEnglish.Location = New System.Drawing.Point(3, 16)
        Me.radEnglish.Name = "radEnglish"
        Me.radEnglish.Padding = New System.Windows.Forms.Padding(13, 0, 13, 0)
        Me.radEnglish.Size = New System.Drawing.Size(85, 20)
        Me.radEnglish.TabIndex = 0
        Me.radEnglish.TabStop = True
        Me.radEnglish.Text = "English"
        Me.radEnglish.UseVisualStyleBackColor = True
        '
        'SizeClassReport
        '
        Me.SizeClassReport.AutoScroll = True
        Me.SizeClassReport.Controls.Add(Me.gbx_MacroplotOptions)
        Me.SizeClassReport.Controls.Add(Me.gp_Species)
        Me.SizeClassReport.Controls.Add(Me.Label7)
        Me.SizeClassReport.Controls.Add(Me.Label6)
        Me.SizeClassReport.Controls.Add(Me.Label5)
        Me.SizeClassReport.Controls.Add(Me.Label4)
        Me.SizeClassReport.Controls.Add(Me.cb_UnitsSeedling)
        Me.SizeClassReport.Controls.Add(Me.ch_IncludeSeedling)
        Me.SizeClassReport.Controls.Add(Me.Label2)
        Me.SizeClassReport.Controls.Add(Me.dgv_Seedling)
        Me.SizeClassReport.Controls.Add(Me.cb_UnitsSapling)
        Me.SizeClassReport.Controls.Add(Me.cb_UnitsMature)
        Me.SizeClassReport.Controls.Add(Me.GroupBox1)
        Me.SizeClassReport.Controls.Add(Me.gp_Calculation)
        Me.SizeClassReport.Controls.Add(Me.ch_IncludeSapling)
        Me.SizeClassReport.Controls.Add(Me.ch_IncludeMatureReport)
        Me.SizeClassReport.Controls.Add(Me.Label1)
        Me.SizeClassReport.Controls.Add(Me.dgv_Sapling)
        Me.SizeClassReport.Controls.Add(Me.bt_LoadDefault)
        Me.SizeClassReport.Controls.Add(Me.dgv_SizeClass)
        Me.SizeClassReport.Location = New System.Drawing.Point(4, 22)
        Me.SizeClassReport.Name = "SizeClassReport"
        Me.SizeClassReport.Padding = New System.Windows.Forms.Padding(3)
        Me.SizeClassReport.Size = New System.Drawing.Size(1039, 732)
        Me.SizeClassReport.TabIndex = 3
        Me.SizeClassReport.Text = "Custom Tree Report"
        Me.SizeClassReport.UseVisualStyleBackColor = True
        '
        'gbx_MacroplotOptions
        '
        Me.gbx_MacroplotOptions.Controls.Add(Me.rb_GroupMacroplots)
        Me.gbx_MacroplotOptions.Controls.Add(Me.rb_IndMacroplots)
        Me.gbx_MacroplotOptions.Location = New System.Drawing.Point(26, 262)
        Me.gbx_MacroplotOptions.Name = "gbx_MacroplotOptions"
        Me.gbx_MacroplotOptions.Size = New System.Drawing.Size(195, 107)
        Me.gbx_MacroplotOptions.TabIndex = 48
        Me.gbx_MacroplotOptions.TabStop = False
        Me.gbx_MacroplotOptions.Text = "Macroplot Report Options"
        '
        'rb_GroupMacroplots
        '
        Me.rb_GroupMacroplots.AutoSize = True
        Me.rb_GroupMacroplots.Location = New System.Drawing.Point(17, 68)
        Me.rb_GroupMacroplots.Name = "rb_GroupMacroplots"
        Me.rb_GroupMacroplots.Size = New System.Drawing.Size(158, 17)
        Me.rb_GroupMacroplots.TabIndex = 1
        Me.rb_GroupMacroplots.Text = "Avg All Selected Macroplots"
        Me.rb_GroupMacroplots.UseVisualStyleBackColor = True
        '
        'rb_IndMacroplots
        '
        Me.rb_IndMacroplots.AutoSize = True
        Me.rb_IndMacroplots.Checked = True
        Me.rb_IndMacroplots.Location = New System.Drawing.Point(17, 28)
        Me.rb_IndMacroplots.Name = "rb_IndMacroplots"
        Me.rb_IndMacroplots.Size = New System.Drawing.Size(140, 17)
        Me.rb_IndMacroplots.TabIndex = 0
        Me.rb_IndMacroplots.TabStop = True
        Me.rb_IndMacroplots.Text = "Row for Each Macroplot"
        Me.rb_IndMacroplots.UseVisualStyleBackColor = True
        '
        'gp_Species
        '
        Me.gp_Species.Controls.Add(Me.rb_GroupSpecies)
        Me.gp_Species.Controls.Add(Me.rb_IndSpecies)
        Me.gp_Species.Location = New System.Drawing.Point(24, 142)
        Me.gp_Species.Name = "gp_Species"
        Me.gp_Species.Size = New System.Drawing.Size(198, 96)
        Me.gp_Species.TabIndex = 47
        Me.gp_Species.TabStop = False
        Me.gp_Species.Text = "Report Species Options"
        '
        'rb_GroupSpecies
        '
        Me.rb_GroupSpecies.AutoSize = True
        Me.rb_GroupSpecies.Enabled = False
        Me.rb_GroupSpecies.Location = New System.Drawing.Point(19, 61)
        Me.rb_GroupSpecies.Name = "rb_GroupSpecies"
        Me.rb_GroupSpecies.Size = New System.Drawing.Size(144, 17)
        Me.rb_GroupSpecies.TabIndex = 2
        Me.rb_GroupSpecies.Text = "Avg All Selected Species"
        Me.rb_GroupSpecies.UseVisualStyleBackColor = True
        '
        'rb_IndSpecies
        '
        Me.rb_IndSpecies.AutoSize = True
        Me.rb_IndSpecies.Checked = True
        Me.rb_IndSpecies.Enabled = False
        Me.rb_IndSpecies.Location = New System.Drawing.Point(19, 28)
        Me.rb_IndSpecies.Name = "rb_IndSpecies"
        Me.rb_IndSpecies.Size = New System.Drawing.Size(131, 17)
        Me.rb_IndSpecies.TabIndex = 1
        Me.rb_IndSpecies.TabStop = True
        Me.rb_IndSpecies.Text = "Row for Each Species"
        Me.rb_IndSpecies.UseVisualStyleBackColor = True
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(648, 620)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(59, 13)
        Me.Label7.TabIndex = 46
        Me.Label7.Text = "Class Units"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(648, 395)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(59, 13)
        Me.Label6.TabIndex = 45
        Me.Label6.Text = "Class Units"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(648, 16)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(59, 13)
        Me.Label5.TabIndex = 44
        Me.Label5.Text = "Class Units"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(260, 395)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(197, 15)
        Me.Label4.TabIndex = 43
        Me.Label4.Text = "Saplings - Trees by Diameter "
        '
        'cb_UnitsSeedling
        '
        Me.cb_UnitsSeedling.FormattingEnabled = True
        Me.cb_UnitsSeedling.Items.AddRange(New Object() {"English", "metric"})
        Me.cb_UnitsSeedling.Location = New System.Drawing.Point(582, 615)
        Me.cb_UnitsSeedling.Name = "cb_UnitsSeedling"
        Me.cb_UnitsSeedling.Size = New System.Drawing.Size(60, 21)
        Me.cb_UnitsSeedling.TabIndex = 42
        '
        'ch_IncludeSeedling
        '
        Me.ch_IncludeSeedling.AutoSize = True
        Me.ch_IncludeSeedling.Location = New System.Drawing.Point(467, 620)
        Me.ch_IncludeSeedling.Name = "ch_IncludeSeedling"
        Me.ch_IncludeSeedling.Size = New System.Drawing.Size(107, 17)
        Me.ch_IncludeSeedling.TabIndex = 41
        Me.ch_IncludeSeedling.Text = "Include in Report"
        Me.ch_IncludeSeedling.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(260, 620)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(188, 15)
        Me.Label2.TabIndex = 40
        Me.Label2.Text = "Seedlings - Trees by Height "
        '
        'dgv_Seedling
        '
        Me.dgv_Seedling.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgv_Seedling.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn1, Me.DataGridViewTextBoxColumn2, Me.DataGridViewTextBoxColumn3, Me.DataGridViewComboBoxColumn1, Me.DataGridViewComboBoxColumn2, Me.DataGridViewCheckBoxColumn1})
        Me.dgv_Seedling.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnEnter
        Me.dgv_Seedling.Location = New System.Drawing.Point(271, 640)
        Me.dgv_Seedling.Name = "dgv_Seedling"
        Me.dgv_Seedling.Size = New System.Drawing.Size(620, 178)
        Me.dgv_Seedling.TabIndex = 39
        '
        'DataGridViewTextBoxColumn1
        '
        Me.DataGridViewTextBoxColumn1.HeaderText = "Min >="
        Me.DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
        Me.DataGridViewTextBoxColumn1.Width = 65
        '
        'DataGridViewTextBoxColumn2
        '
        Me.DataGridViewTextBoxColumn2.HeaderText = "Max < "
        Me.DataGridViewTextBoxColumn2.Name = "DataGridViewTextBoxColumn2"
        Me.DataGridViewTextBoxColumn2.Width = 65
        '
        'DataGridViewTextBoxColumn3
        '
        Me.DataGridViewTextBoxColumn3.HeaderText = "Class Name"
        Me.DataGridViewTextBoxColumn3.Name = "DataGridViewTextBoxColumn3"
        Me.DataGridViewTextBoxColumn3.Width = 140
        '
        'DataGridViewComboBoxColumn1
        '
        Me.DataGridViewComboBoxColumn1.HeaderText = "Status"
        Me.DataGridViewComboBoxColumn1.Name = "DataGridViewComboBoxColumn1"
        Me.DataGridViewComboBoxColumn1.Width = 115
        '
        'DataGridViewComboBoxColumn2
        '
        Me.DataGridViewComboBoxColumn2.HeaderText = "Age Class"
        Me.DataGridViewComboBoxColumn2.Name = "DataGridViewComboBoxColumn2"
        Me.DataGridViewComboBoxColumn2.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewComboBoxColumn2.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.DataGridViewComboBoxColumn2.Width = 115
        '
        'DataGridViewCheckBoxColumn1
        '
        Me.DataGridViewCheckBoxColumn1.HeaderText = "Include"
        Me.DataGridViewCheckBoxColumn1.Name = "DataGridViewCheckBoxColumn1"
        Me.DataGridViewCheckBoxColumn1.Width = 50
        '
        'cb_UnitsSapling
        '
        Me.cb_UnitsSapling.FormattingEnabled = True
        Me.cb_UnitsSapling.Items.AddRange(New Object() {"English", "metric"})
        Me.cb_UnitsSapling.Location = New System.Drawing.Point(582, 390)
        Me.cb_UnitsSapling.Name = "cb_UnitsSapling"
        Me.cb_UnitsSapling.Size = New System.Drawing.Size(60, 21)
        Me.cb_UnitsSapling.TabIndex = 38
        '
        'cb_UnitsMature
        '
        Me.cb_UnitsMature.FormattingEnabled = True
        Me.cb_UnitsMature.Items.AddRange(New Object() {"English", "metric"})
        Me.cb_UnitsMature.Location = New System.Drawing.Point(582, 10)
        Me.cb_UnitsMature.Name = "cb_UnitsMature"
        Me.cb_UnitsMature.Size = New System.Drawing.Size(60, 21)
        Me.cb_UnitsMature.TabIndex = 37
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Label8)
        Me.GroupBox1.Controls.Add(Me.cb_SpeciesPickLists)
        Me.GroupBox1.Controls.Add(Me.chkBox_AllSpecies)
        Me.GroupBox1.Controls.Add(Me.bt_SpeciesReload)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.bt_SpeMas_All)
        Me.GroupBox1.Controls.Add(Me.bt_SpeSel_lAll)
        Me.GroupBox1.Controls.Add(Me.bt_Remove)
        Me.GroupBox1.Controls.Add(Me.lb_SpeciesSelected)
        Me.GroupBox1.Controls.Add(Me.bt_Selected)
        Me.GroupBox1.Controls.Add(Me.lb_SpeciesMaster)
        Me.GroupBox1.Location = New System.Drawing.Point(24, 395)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(230, 380)
        Me.GroupBox1.TabIndex = 36
        Me.GroupBox1.TabStop = False
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(16, 79)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(93, 13)
        Me.Label8.TabIndex = 49
        Me.Label8.Text = "Species Pick Lists"
        '
        'cb_SpeciesPickLists
        '
        Me.cb_SpeciesPickLists.FormattingEnabled = True
        Me.cb_SpeciesPickLists.Location = New System.Drawing.Point(16, 95)
        Me.cb_SpeciesPickLists.Name = "cb_SpeciesPickLists"
        Me.cb_SpeciesPickLists.Size = New System.Drawing.Size(198, 21)
        Me.cb_SpeciesPickLists.TabIndex = 48
        '
        'chkBox_AllSpecies
        '
        Me.chkBox_AllSpecies.AutoSize = True
        Me.chkBox_AllSpecies.Checked = True
        Me.chkBox_AllSpecies.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkBox_AllSpecies.Enabled = False
        Me.chkBox_AllSpecies.Location = New System.Drawing.Point(10, 354)
        Me.chkBox_AllSpecies.Name = "chkBox_AllSpecies"
        Me.chkBox_AllSpecies.Size = New System.Drawing.Size(181, 17)
        Me.chkBox_AllSpecies.TabIndex = 28
        Me.chkBox_AllSpecies.Text = "Include Species Codes in Report"
        Me.chkBox_AllSpecies.UseVisualStyleBackColor = True
        '
        'bt_SpeciesReload
        '
        Me.bt_SpeciesReload.Location = New System.Drawing.Point(81, 35)
        Me.bt_SpeciesReload.Name = "bt_SpeciesReload"
        Me.bt_SpeciesReload.Size = New System.Drawing.Size(50, 22)
        Me.bt_SpeciesReload.TabIndex = 27
        Me.bt_SpeciesReload.Text = "Reset"
        Me.bt_SpeciesReload.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(78, 16)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(58, 16)
        Me.Label3.TabIndex = 25
        Me.Label3.Text = "Species"
        '
        'bt_SpeMas_All
        '
        Me.bt_SpeMas_All.Location = New System.Drawing.Point(10, 134)
        Me.bt_SpeMas_All.Name = "bt_SpeMas_All"
        Me.bt_SpeMas_All.Size = New System.Drawing.Size(79, 23)
        Me.bt_SpeMas_All.TabIndex = 18
        Me.bt_SpeMas_All.Text = "Select All"
        Me.bt_SpeMas_All.UseVisualStyleBackColor = True
        '
        'bt_SpeSel_lAll
        '
        Me.bt_SpeSel_lAll.Location = New System.Drawing.Point(140, 130)
        Me.bt_SpeSel_lAll.Name = "bt_SpeSel_lAll"
        Me.bt_SpeSel_lAll.Size = New System.Drawing.Size(79, 25)
        Me.bt_SpeSel_lAll.TabIndex = 17
        Me.bt_SpeSel_lAll.Text = "Unselect All"
        Me.bt_SpeSel_lAll.UseVisualStyleBackColor = True
        '
        'bt_Remove
        '
        Me.bt_Remove.Location = New System.Drawing.Point(100, 221)
        Me.bt_Remove.Name = "bt_Remove"
        Me.bt_Remove.Size = New System.Drawing.Size(29, 26)
        Me.bt_Remove.TabIndex = 9
        Me.bt_Remove.Text = "<<"
        Me.bt_Remove.UseVisualStyleBackColor = True
        '
        'lb_SpeciesSelected
        '
        Me.lb_SpeciesSelected.FormattingEnabled = True
        Me.lb_SpeciesSelected.Location = New System.Drawing.Point(140, 161)
        Me.lb_SpeciesSelected.Name = "lb_SpeciesSelected"
        Me.lb_SpeciesSelected.Size = New System.Drawing.Size(79, 173)
        Me.lb_SpeciesSelected.TabIndex = 5
        '
        'bt_Selected
        '
        Me.bt_Selected.Location = New System.Drawing.Point(100, 173)
        Me.bt_Selected.Name = "bt_Selected"
        Me.bt_Selected.Size = New System.Drawing.Size(30, 24)
        Me.bt_Selected.TabIndex = 4
        Me.bt_Selected.Text = ">>"
        Me.bt_Selected.UseVisualStyleBackColor = True
        '
        'lb_SpeciesMaster
        '
        Me.lb_SpeciesMaster.FormattingEnabled = True
        Me.lb_SpeciesMaster.Location = New System.Drawing.Point(10, 163)
        Me.lb_SpeciesMaster.Name = "lb_SpeciesMaster"
        Me.lb_SpeciesMaster.Size = New System.Drawing.Size(79, 173)
        Me.lb_SpeciesMaster.TabIndex = 0
        '
        'gp_Calculation
        '
        Me.gp_Calculation.Controls.Add(Me.rb_RowEach)
        Me.gp_Calculation.Controls.Add(Me.rb_AvgAll)
        Me.gp_Calculation.Location = New System.Drawing.Point(24, 37)
        Me.gp_Calculation.Name = "gp_Calculation"
        Me.gp_Calculation.Size = New System.Drawing.Size(178, 87)
        Me.gp_Calculation.TabIndex = 35
        Me.gp_Calculation.TabStop = False
        Me.gp_Calculation.Text = "Report Calculation Options"
        '
        'rb_RowEach
        '
        Me.rb_RowEach.AutoSize = True
        Me.rb_RowEach.Checked = True
        Me.rb_RowEach.Location = New System.Drawing.Point(19, 19)
        Me.rb_RowEach.Name = "rb_RowEach"
        Me.rb_RowEach.Size = New System.Drawing.Size(121, 17)
        Me.rb_RowEach.TabIndex = 1
        Me.rb_RowEach.TabStop = True
        Me.rb_RowEach.Text = "Row For Each Class"
        Me.rb_RowEach.UseVisualStyleBackColor = True
        '
        'rb_AvgAll
        '
        Me.rb_AvgAll.Location = New System.Drawing.Point(19, 51)
        Me.rb_AvgAll.Name = "rb_AvgAll"
        Me.rb_AvgAll.Size = New System.Drawing.Size(145, 17)
        Me.rb_AvgAll.TabIndex = 0
        Me.rb_AvgAll.Text = "Avg All Selected Classes "
        Me.rb_AvgAll.UseVisualStyleBackColor = True
        '
        'ch_IncludeSapling
        '
        Me.ch_IncludeSapling.AutoSize = True
        Me.ch_IncludeSapling.Location = New System.Drawing.Point(467, 395)
        Me.ch_IncludeSapling.Name = "ch_IncludeSapling"
        Me.ch_IncludeSapling.Size = New System.Drawing.Size(107, 17)
        Me.ch_IncludeSapling.TabIndex = 34
        Me.ch_IncludeSapling.Text = "Include in Report"
        Me.ch_IncludeSapling.UseVisualStyleBackColor = True
        '
        'ch_IncludeMatureReport
        '
        Me.ch_IncludeMatureReport.AutoSize = True
        Me.ch_IncludeMatureReport.Location = New System.Drawing.Point(467, 16)
        Me.ch_IncludeMatureReport.Name = "ch_IncludeMatureReport"
        Me.ch_IncludeMatureReport.Size = New System.Drawing.Size(107, 17)
        Me.ch_IncludeMatureReport.TabIndex = 33
        Me.ch_IncludeMatureReport.Text = "Include in Report"
        Me.ch_IncludeMatureReport.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(260, 16)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(113, 15)
        Me.Label1.TabIndex = 31
        Me.Label1.Text = "Individual Trees "
        '
        'dgv_Sapling
        '
        Me.dgv_Sapling.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgv_Sapling.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ss_Min, Me.ss_Max, Me.ss_ClassName, Me.ss_Status_LD, Me.ss_Include})
        Me.dgv_Sapling.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnEnter
        Me.dgv_Sapling.Location = New System.Drawing.Point(271, 415)
        Me.dgv_Sapling.Name = "dgv_Sapling"
        Me.dgv_Sapling.Size = New System.Drawing.Size(500, 178)
        Me.dgv_Sapling.TabIndex = 30
        '
        'ss_Min
        '
        Me.ss_Min.HeaderText = "Min >="
        Me.ss_Min.Name = "ss_Min"
        Me.ss_Min.Width = 65
        '
        'ss_Max
        '
        Me.ss_Max.HeaderText = "Max < "
        Me.ss_Max.Name = "ss_Max"
        Me.ss_Max.Width = 65
        '
        'ss_ClassName
        '
        Me.ss_ClassName.HeaderText = "Class Name"
        Me.ss_ClassName.Name = "ss_ClassName"
        Me.ss_ClassName.Width = 140
        '
        'ss_Status_LD
        '
        Me.ss_Status_LD.HeaderText = "Status"
        Me.ss_Status_LD.Name = "ss_Status_LD"
        Me.ss_Status_LD.Width = 115
        '
        'ss_Include
        '
        Me.ss_Include.HeaderText = "Include"
        Me.ss_Include.Name = "ss_Include"
        Me.ss_Include.Width = 50
        '
        'bt_LoadDefault
        '
        Me.bt_LoadDefault.Location = New System.Drawing.Point(904, 640)
        Me.bt_LoadDefault.Name = "bt_LoadDefault"
        Me.bt_LoadDefault.Size = New System.Drawing.Size(89, 29)
        Me.bt_LoadDefault.TabIndex = 29
        Me.bt_LoadDefault.Text = "Load Default"
        Me.bt_LoadDefault.UseVisualStyleBackColor = True
        Me.bt_LoadDefault.Visible = False
        '
        'dgv_SizeClass
        '
        Me.dgv_SizeClass.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgv_SizeClass.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.sc_DiaHgt, Me.Minimum, Me.Maximum, Me.ClassName, Me.StatusLD, Me.CrownClass, Me.Include})
        Me.dgv_SizeClass.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnEnter
        Me.dgv_SizeClass.Location = New System.Drawing.Point(271, 37)
        Me.dgv_SizeClass.Name = "dgv_SizeClass"
        Me.dgv_SizeClass.Size = New System.Drawing.Size(722, 333)
        Me.dgv_SizeClass.TabIndex = 28
        '
        'sc_DiaHgt
        '
        Me.sc_DiaHgt.HeaderText = "Dia/Ht"
        Me.sc_DiaHgt.Name = "sc_DiaHgt"
        Me.sc_DiaHgt.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.sc_DiaHgt.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.sc_DiaHgt.Width = 60
        '
        'Minimum
        '
        Me.Minimum.HeaderText = "Min >="
        Me.Minimum.Name = "Minimum"
        Me.Minimum.Width = 65
        '
        'Maximum
        '
        Me.Maximum.HeaderText = "Max < "
        Me.Maximum.Name = "Maximum"
        Me.Maximum.Width = 65
        '
        'ClassName
        '
        Me.ClassName.HeaderText = "Class Name"
        Me.ClassName.Name = "ClassName"
        Me.ClassName.Width = 140
        '
        'StatusLD
        '
        Me.StatusLD.HeaderText = "Status"
        Me.StatusLD.Name = "StatusLD"
        Me.StatusLD.Width = 115
        '
        'CrownClass
        '
        Me.CrownClass.HeaderText = "Crown Cls"
        Me.CrownClass.Name = "CrownClass"
        Me.CrownClass.Width = 154
        '
        'Include
        '
        Me.Include.FalseValue = "false"
        Me.Include.HeaderText = "Include"
        Me.Include.Name = "Include"
        Me.Include.TrueValue = "true"
        Me.Include.Width = 50
        '
        'tabFVS
        '
        Me.tabFVS.AutoScroll = True
        Me.tabFVS.Controls.Add(Me.pnlExport)
        Me.tabFVS.Controls.Add(Me.pnl_FVS_LANDFIRE)
        Me.tabFVS.Controls.Add(Me.pnlFVSFile)
        Me.tabFVS.Controls.Add(Me.pnlAccessDB)
        Me.tabFVS.Controls.Add(Me.pnlPlotStandOptions)
        Me.tabFVS.Controls.Add(Me.pnl_DGMeas)
        Me.tabFVS.Controls.Add(Me.pnlFVSHabitatType)
        Me.tabFVS.Controls.Add(Me.pnlFVSVariantLocation)
        Me.tabFVS.Location = New System.Drawing.Point(4, 22)
        Me.tabFVS.Name = "tabFVS"
        Me.tabFVS.Padding = New System.Windows.Forms.Padding(3)
        Me.tabFVS.Size = New System.Drawing.Size(1039, 732)
        Me.tabFVS.TabIndex = 2
        Me.tabFVS.Text = "FVS - Export"
        Me.tabFVS.UseVisualStyleBackColor = True
        '
        'pnlExport
        '
        Me.pnlExport.Controls.Add(Me.SplitContainer1)
        Me.pnlExport.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlExport.Location = New System.Drawing.Point(3, 353)
        Me.pnlExport.Name = "pnlExport"
        Me.pnlExport.Padding = New System.Windows.Forms.Padding(5, 15, 5, 10)
        Me.pnlExport.Size = New System.Drawing.Size(1033, 52)
        Me.pnlExport.TabIndex = 10
        '
        'SplitContainer1
        '
        Me.SplitContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer1.Location = New System.Drawing.Point(5, 15)
        Me.SplitContainer1.Name = "SplitContainer1"
        Me.SplitContainer1.Panel1Collapsed = True
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.btnFVSExport)
        Me.SplitContainer1.Size = New System.Drawing.Size(1023, 27)
        Me.SplitContainer1.SplitterDistance = 490
        Me.SplitContainer1.TabIndex = 0
        Me.SplitContainer1.TabStop = False
        '
        'btnFVSExport
        '
        Me.btnFVSExport.Location = New System.Drawing.Point(0, 0)
        Me.btnFVSExport.Name = "btnFVSExport"
        Me.btnFVSExport.Size = New System.Drawing.Size(490, 26)
        Me.btnFVSExport.TabIndex = 0
        Me.btnFVSExport.Text = "Export Files"
        Me.btnFVSExport.UseVisualStyleBackColor = True
        '
        'pnl_FVS_LANDFIRE
        '
        Me.pnl_FVS_LANDFIRE.Controls.Add(Me.radLandfire)
        Me.pnl_FVS_LANDFIRE.Controls.Add(Me.radFVS)
        Me.pnl_FVS_LANDFIRE.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnl_FVS_LANDFIRE.Location = New System.Drawing.Point(3, 301)
        Me.pnl_FVS_LANDFIRE.Name = "pnl_FVS_LANDFIRE"
        Me.pnl_FVS_LANDFIRE.Size = New System.Drawing.Size(1033, 52)
        Me.pnl_FVS_LANDFIRE.TabIndex = 9
        '
        'radLandfire
        '
        Me.radLandfire.AutoSize = True
        Me.radLandfire.Location = New System.Drawing.Point(169, 17)
        Me.radLandfire.Name = "radLandfire"
        Me.radLandfire.Size = New System.Drawing.Size(152, 17)
        Me.radLandfire.TabIndex = 1
        Me.radLandfire.TabStop = True
        Me.radLandfire.Text = "LANDFIRE - Tree List Only"
        Me.radLandfire.UseVisualStyleBackColor = True
        '
        'radFVS
        '
        Me.radFVS.AutoSize = True
        Me.radFVS.Location = New System.Drawing.Point(10, 17)
        Me.radFVS.Name = "radFVS"
        Me.radFVS.Size = New System.Drawing.Size(45, 17)
        Me.radFVS.TabIndex = 0
        Me.radFVS.TabStop = True
        Me.radFVS.Text = "FVS"
        Me.radFVS.UseVisualStyleBackColor = True
        '
        'pnlFVSFile
        '
        Me.pnlFVSFile.Controls.Add(Me.txtFileDirectory)
        Me.pnlFVSFile.Controls.Add(Me.lblFile)
        Me.pnlFVSFile.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlFVSFile.Location = New System.Drawing.Point(3, 255)
        Me.pnlFVSFile.Name = "pnlFVSFile"
        Me.pnlFVSFile.Padding = New System.Windows.Forms.Padding(5)
        Me.pnlFVSFile.Size = New System.Drawing.Size(1033, 46)
        Me.pnlFVSFile.TabIndex = 8
        '
        'txtFileDirectory
        '
        Me.txtFileDirectory.Dock = System.Windows.Forms.DockStyle.Top
        Me.txtFileDirectory.Location = New System.Drawing.Point(5, 18)
        Me.txtFileDirectory.Name = "txtFileDirectory"
        Me.txtFileDirectory.ReadOnly = True
        Me.txtFileDirectory.Size = New System.Drawing.Size(1023, 20)
        Me.txtFileDirectory.TabIndex = 1
        '
        'lblFile
        '
        Me.lblFile.AutoSize = True
        Me.lblFile.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblFile.Location = New System.Drawing.Point(5, 5)
        Me.lblFile.Name = "lblFile"
        Me.lblFile.Size = New System.Drawing.Size(262, 13)
        Me.lblFile.TabIndex = 0
        Me.lblFile.Text = "SQLite database name and directory path for FVS files"
        '
        'pnlAccessDB
        '
        Me.pnlAccessDB.Controls.Add(Me.spltFileExportButtons)
        Me.pnlAccessDB.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlAccessDB.Location = New System.Drawing.Point(3, 203)
        Me.pnlAccessDB.Name = "pnlAccessDB"
        Me.pnlAccessDB.Padding = New System.Windows.Forms.Padding(5, 15, 5, 10)
        Me.pnlAccessDB.Size = New System.Drawing.Size(1033, 52)
        Me.pnlAccessDB.TabIndex = 4
        '
        'spltFileExportButtons
        '
        Me.spltFileExportButtons.Dock = System.Windows.Forms.DockStyle.Fill
        Me.spltFileExportButtons.Location = New System.Drawing.Point(5, 15)
        Me.spltFileExportButtons.Name = "spltFileExportButtons"
        '
        'spltFileExportButtons.Panel1
        '
        Me.spltFileExportButtons.Panel1.Controls.Add(Me.btnFVSFileDirectory)
        Me.spltFileExportButtons.Panel2Collapsed = True
        Me.spltFileExportButtons.Size = New System.Drawing.Size(1023, 27)
        Me.spltFileExportButtons.SplitterDistance = 490
        Me.spltFileExportButtons.TabIndex = 0
        Me.spltFileExportButtons.TabStop = False
        '
        'btnFVSFileDirectory
        '
        Me.btnFVSFileDirectory.Location = New System.Drawing.Point(0, 0)
        Me.btnFVSFileDirectory.Name = "btnFVSFileDirectory"
        Me.btnFVSFileDirectory.Size = New System.Drawing.Size(490, 26)
        Me.btnFVSFileDirectory.TabIndex = 0
        Me.btnFVSFileDirectory.Text = "Select SQLite DB Name and File Directory"
        Me.btnFVSFileDirectory.UseVisualStyleBackColor = True
        '
        'pnlPlotStandOptions
        '
        Me.pnlPlotStandOptions.Controls.Add(gbxPlotStandOptions)
        Me.pnlPlotStandOptions.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlPlotStandOptions.Location = New System.Drawing.Point(3, 147)
        Me.pnlPlotStandOptions.Name = "pnlPlotStandOptions"
        Me.pnlPlotStandOptions.Padding = New System.Windows.Forms.Padding(5)
        Me.pnlPlotStandOptions.Size = New System.Drawing.Size(1033, 56)
        Me.pnlPlotStandOptions.TabIndex = 3
        '
        'pnl_DGMeas
        '
        Me.pnl_DGMeas.Controls.Add(Me.lblGrMeasNote)
        Me.pnl_DGMeas.Controls.Add(Me.lbl_DGMeas)
        Me.pnl_DGMeas.Controls.Add(Me.txtDiamGrowth)
        Me.pnl_DGMeas.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnl_DGMeas.Location = New System.Drawing.Point(3, 121)
        Me.pnl_DGMeas.Name = "pnl_DGMeas"
        Me.pnl_DGMeas.Size = New System.Drawing.Size(1033, 26)
        Me.pnl_DGMeas.TabIndex = 7
        '
        'lblGrMeasNote
        '
        Me.lblGrMeasNote.AutoSize = True
        Me.lblGrMeasNote.Location = New System.Drawing.Point(271, 6)
        Me.lblGrMeasNote.Name = "lblGrMeasNote"
        Me.lblGrMeasNote.Size = New System.Drawing.Size(355, 13)
        Me.lblGrMeasNote.TabIndex = 7
        Me.lblGrMeasNote.Text = "(Leave blank if you do not have Growth Rate data in the Trees protocols.)"
        '
        'lbl_DGMeas
        '
        Me.lbl_DGMeas.AutoSize = True
        Me.lbl_DGMeas.Location = New System.Drawing.Point(3, 6)
        Me.lbl_DGMeas.Name = "lbl_DGMeas"
        Me.lbl_DGMeas.Size = New System.Drawing.Size(183, 13)
        Me.lbl_DGMeas.TabIndex = 6
        Me.lbl_DGMeas.Text = "Years for Growth Increment Measure:"
        '
        'txtDiamGrowth
        '
        Me.txtDiamGrowth.Location = New System.Drawing.Point(186, 3)
        Me.txtDiamGrowth.Name = "txtDiamGrowth"
        Me.txtDiamGrowth.Size = New System.Drawing.Size(79, 20)
        Me.txtDiamGrowth.TabIndex = 5
        '
        'pnlFVSHabitatType
        '
        Me.pnlFVSHabitatType.Controls.Add(Me.cboHabitatType)
        Me.pnlFVSHabitatType.Controls.Add(Me.lblHT)
        Me.pnlFVSHabitatType.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlFVSHabitatType.Location = New System.Drawing.Point(3, 67)
        Me.pnlFVSHabitatType.Name = "pnlFVSHabitatType"
        Me.pnlFVSHabitatType.Padding = New System.Windows.Forms.Padding(5)
        Me.pnlFVSHabitatType.Size = New System.Drawing.Size(1033, 54)
        Me.pnlFVSHabitatType.TabIndex = 1
        '
        'cboHabitatType
        '
        Me.cboHabitatType.Dock = System.Windows.Forms.DockStyle.Top
        Me.cboHabitatType.FormattingEnabled = True
        Me.cboHabitatType.Location = New System.Drawing.Point(5, 18)
        Me.cboHabitatType.Name = "cboHabitatType"
        Me.cboHabitatType.Size = New System.Drawing.Size(1023, 21)
        Me.cboHabitatType.TabIndex = 1
        '
        'lblHT
        '
        Me.lblHT.AutoSize = True
        Me.lblHT.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblHT.Location = New System.Drawing.Point(5, 5)
        Me.lblHT.Name = "lblHT"
        Me.lblHT.Size = New System.Drawing.Size(68, 13)
        Me.lblHT.TabIndex = 0
        Me.lblHT.Text = "Habitat Type"
        '
        'pnlFVSVariantLocation
        '
        Me.pnlFVSVariantLocation.Controls.Add(Me.sltVariantForest)
        Me.pnlFVSVariantLocation.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlFVSVariantLocation.Location = New System.Drawing.Point(3, 3)
        Me.pnlFVSVariantLocation.Name = "pnlFVSVariantLocation"
        Me.pnlFVSVariantLocation.Padding = New System.Windows.Forms.Padding(5, 5, 5, 10)
        Me.pnlFVSVariantLocation.Size = New System.Drawing.Size(1033, 64)
        Me.pnlFVSVariantLocation.TabIndex = 0
        '
        'sltVariantForest
        '
        Me.sltVariantForest.Dock = System.Windows.Forms.DockStyle.Fill
        Me.sltVariantForest.Location = New System.Drawing.Point(5, 5)
        Me.sltVariantForest.Name = "sltVariantForest"
        '
        'sltVariantForest.Panel1
        '
        Me.sltVariantForest.Panel1.Controls.Add(Me.lblVariant)
        Me.sltVariantForest.Panel1.Controls.Add(Me.cboVariant)
        '
        'sltVariantForest.Panel2
        '
        Me.sltVariantForest.Panel2.Controls.Add(Me.spltForestCompartment)
        Me.sltVariantForest.Size = New System.Drawing.Size(1023, 49)
        Me.sltVariantForest.SplitterDistance = 177
        Me.sltVariantForest.TabIndex = 0
        Me.sltVariantForest.TabStop = False
        '
        'lblVariant
        '
        Me.lblVariant.AutoSize = True
        Me.lblVariant.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.lblVariant.Location = New System.Drawing.Point(0, 15)
        Me.lblVariant.Name = "lblVariant"
        Me.lblVariant.Size = New System.Drawing.Size(83, 13)
        Me.lblVariant.TabIndex = 0
        Me.lblVariant.Text = "Variant - Region"
        '
        'cboVariant
        '
        Me.cboVariant.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.cboVariant.FormattingEnabled = True
        Me.cboVariant.Location = New System.Drawing.Point(0, 28)
        Me.cboVariant.Name = "cboVariant"
        Me.cboVariant.Size = New System.Drawing.Size(177, 21)
        Me.cboVariant.TabIndex = 1
        '
        'spltForestCompartment
        '
        Me.spltForestCompartment.Dock = System.Windows.Forms.DockStyle.Fill
        Me.spltForestCompartment.Location = New System.Drawing.Point(0, 0)
        Me.spltForestCompartment.Name = "spltForestCompartment"
        '
        'spltForestCompartment.Panel1
        '
        Me.spltForestCompartment.Panel1.Controls.Add(Me.lblForest)
        Me.spltForestCompartment.Panel1.Controls.Add(Me.cboForest)
        '
        'spltForestCompartment.Panel2
        '
        Me.spltForestCompartment.Panel2.Controls.Add(Me.lblCompartment)
        Me.spltForestCompartment.Panel2.Controls.Add(Me.txtCompartment)
        Me.spltForestCompartment.Size = New System.Drawing.Size(842, 49)
        Me.spltForestCompartment.SplitterDistance = 680
        Me.spltForestCompartment.TabIndex = 0
        Me.spltForestCompartment.TabStop = False
        '
        'lblForest
        '
        Me.lblForest.AutoSize = True
        Me.lblForest.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.lblForest.Location = New System.Drawing.Point(0, 15)
        Me.lblForest.Name = "lblForest"
        Me.lblForest.Size = New System.Drawing.Size(79, 13)
        Me.lblForest.TabIndex = 0
        Me.lblForest.Text = "Forest / District"
        '
        'cboForest
        '
        Me.cboForest.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.cboForest.FormattingEnabled = True
        Me.cboForest.Location = New System.Drawing.Point(0, 28)
        Me.cboForest.Name = "cboForest"
        Me.cboForest.Size = New System.Drawing.Size(680, 21)
        Me.cboForest.TabIndex = 1
        '
        'lblCompartment
        '
        Me.lblCompartment.AutoSize = True
        Me.lblCompartment.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.lblCompartment.Enabled = False
        Me.lblCompartment.Location = New System.Drawing.Point(0, 3)
        Me.lblCompartment.Name = "lblCompartment"
        Me.lblCompartment.Size = New System.Drawing.Size(69, 26)
        Me.lblCompartment.TabIndex = 0
        Me.lblCompartment.Text = "Compartment" & vbCrLf & "   (3 Digits)"
        '
        'txtCompartment
        '
        Me.txtCompartment.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.txtCompartment.Enabled = False
        Me.txtCompartment.Location = New System.Drawing.Point(0, 29)
        Me.txtCompartment.Name = "txtCompartment"
        Me.txtCompartment.Size = New System.Drawing.Size(158, 20)
        Me.txtCompartment.TabIndex = 1
        '
        'TabFuelCalc
        '
        Me.TabFuelCalc.Controls.Add(Me.gbx_LiCrBHt)
        Me.TabFuelCalc.Controls.Add(Me.gbx_FuelCalc_SeedSap)
        Me.TabFuelCalc.Controls.Add(Me.btnFuelCalcExport)
        Me.TabFuelCalc.Controls.Add(Me.btnFuelCalcFilename)
        Me.TabFuelCalc.Controls.Add(Me.lblFuelCalcFilename)
        Me.TabFuelCalc.Controls.Add(Me.txtFuelCalcFilename)
        Me.TabFuelCalc.Location = New System.Drawing.Point(4, 22)
        Me.TabFuelCalc.Name = "TabFuelCalc"
        Me.TabFuelCalc.Size = New System.Drawing.Size(1039, 732)
        Me.TabFuelCalc.TabIndex = 4
        Me.TabFuelCalc.Text = "FuelCalc/FOFEM - Export"
        Me.TabFuelCalc.UseVisualStyleBackColor = True
        '
        'gbx_LiCrBHt
        '
        Me.gbx_LiCrBHt.Controls.Add(Me.radbtn_CrwnFuelBHt)
        Me.gbx_LiCrBHt.Controls.Add(Me.radbtn_LiveCrwnBHt)
        Me.gbx_LiCrBHt.Location = New System.Drawing.Point(15, 24)
        Me.gbx_LiCrBHt.Name = "gbx_LiCrBHt"
        Me.gbx_LiCrBHt.Size = New System.Drawing.Size(336, 62)
        Me.gbx_LiCrBHt.TabIndex = 5
        Me.gbx_LiCrBHt.TabStop = False
        Me.gbx_LiCrBHt.Text = "Export FuelCalc Canopy Base Height from"
        '
        'radbtn_CrwnFuelBHt
        '
        Me.radbtn_CrwnFuelBHt.AutoSize = True
        Me.radbtn_CrwnFuelBHt.Location = New System.Drawing.Point(189, 28)
        Me.radbtn_CrwnFuelBHt.Name = "radbtn_CrwnFuelBHt"
        Me.radbtn_CrwnFuelBHt.Size = New System.Drawing.Size(139, 17)
        Me.radbtn_CrwnFuelBHt.TabIndex = 1
        Me.radbtn_CrwnFuelBHt.Text = "Crown Fuel Base Height"
        Me.radbtn_CrwnFuelBHt.UseVisualStyleBackColor = True
        '
        'radbtn_LiveCrwnBHt
        '
        Me.radbtn_LiveCrwnBHt.AutoSize = True
        Me.radbtn_LiveCrwnBHt.Checked = True
        Me.radbtn_LiveCrwnBHt.Location = New System.Drawing.Point(11, 28)
        Me.radbtn_LiveCrwnBHt.Name = "radbtn_LiveCrwnBHt"
        Me.radbtn_LiveCrwnBHt.Size = New System.Drawing.Size(139, 17)
        Me.radbtn_LiveCrwnBHt.TabIndex = 0
        Me.radbtn_LiveCrwnBHt.TabStop = True
        Me.radbtn_LiveCrwnBHt.Text = "Live Crown Base Height"
        Me.radbtn_LiveCrwnBHt.UseVisualStyleBackColor = True
        '
        'gbx_FuelCalc_SeedSap
        '
        Me.gbx_FuelCalc_SeedSap.Controls.Add(Me.Label9)
        Me.gbx_FuelCalc_SeedSap.Controls.Add(Me.cbo_FuelCalc_Units)
        Me.gbx_FuelCalc_SeedSap.Controls.Add(Me.txt_FuelCalc_MaxDBH)
        Me.gbx_FuelCalc_SeedSap.Controls.Add(Me.lbl_FuelCalc_MaxDBH)
        Me.gbx_FuelCalc_SeedSap.Controls.Add(Me.chkbox_FuelCalc_MinDBH)
        Me.gbx_FuelCalc_SeedSap.Controls.Add(Me.txt_FuelCalc_MinDBH)
        Me.gbx_FuelCalc_SeedSap.Controls.Add(Me.chkbox_FuelCalc_Seedlings)
        Me.gbx_FuelCalc_SeedSap.Location = New System.Drawing.Point(13, 121)
        Me.gbx_FuelCalc_SeedSap.Name = "gbx_FuelCalc_SeedSap"
        Me.gbx_FuelCalc_SeedSap.Size = New System.Drawing.Size(462, 110)
        Me.gbx_FuelCalc_SeedSap.TabIndex = 4
        Me.gbx_FuelCalc_SeedSap.TabStop = False
        Me.gbx_FuelCalc_SeedSap.Text = "Exported Tree Data"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(264, 68)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(57, 13)
        Me.Label9.TabIndex = 6
        Me.Label9.Text = "DBH Units"
        '
        'cbo_FuelCalc_Units
        '
        Me.cbo_FuelCalc_Units.FormattingEnabled = True
        Me.cbo_FuelCalc_Units.Items.AddRange(New Object() {"English", "metric"})
        Me.cbo_FuelCalc_Units.Location = New System.Drawing.Point(327, 64)
        Me.cbo_FuelCalc_Units.Name = "cbo_FuelCalc_Units"
        Me.cbo_FuelCalc_Units.Size = New System.Drawing.Size(64, 21)
        Me.cbo_FuelCalc_Units.TabIndex = 5
        '
        'txt_FuelCalc_MaxDBH
        '
        Me.txt_FuelCalc_MaxDBH.Location = New System.Drawing.Point(191, 65)
        Me.txt_FuelCalc_MaxDBH.Name = "txt_FuelCalc_MaxDBH"
        Me.txt_FuelCalc_MaxDBH.Size = New System.Drawing.Size(44, 20)
        Me.txt_FuelCalc_MaxDBH.TabIndex = 4
        '
        'lbl_FuelCalc_MaxDBH
        '
        Me.lbl_FuelCalc_MaxDBH.AutoSize = True
        Me.lbl_FuelCalc_MaxDBH.Location = New System.Drawing.Point(129, 68)
        Me.lbl_FuelCalc_MaxDBH.Name = "lbl_FuelCalc_MaxDBH"
        Me.lbl_FuelCalc_MaxDBH.Size = New System.Drawing.Size(56, 13)
        Me.lbl_FuelCalc_MaxDBH.TabIndex = 3
        Me.lbl_FuelCalc_MaxDBH.Text = "Max. DBH"
        '
        'chkbox_FuelCalc_MinDBH
        '
        Me.chkbox_FuelCalc_MinDBH.AutoSize = True
        Me.chkbox_FuelCalc_MinDBH.Location = New System.Drawing.Point(10, 68)
        Me.chkbox_FuelCalc_MinDBH.Name = "chkbox_FuelCalc_MinDBH"
        Me.chkbox_FuelCalc_MinDBH.Size = New System.Drawing.Size(53, 13)
        Me.chkbox_FuelCalc_MinDBH.TabIndex = 2
        Me.chkbox_FuelCalc_MinDBH.Text = "Min. DBH"
        '
        'txt_FuelCalc_MinDBH
        '
        Me.txt_FuelCalc_MinDBH.Location = New System.Drawing.Point(74, 65)
        Me.txt_FuelCalc_MinDBH.Name = "txt_FuelCalc_MinDBH"
        Me.txt_FuelCalc_MinDBH.Size = New System.Drawing.Size(33, 20)
        Me.txt_FuelCalc_MinDBH.TabIndex = 1
        '
        'chkbox_FuelCalc_Seedlings
        '
        Me.chkbox_FuelCalc_Seedlings.AutoSize = True
        Me.chkbox_FuelCalc_Seedlings.Location = New System.Drawing.Point(13, 31)
        Me.chkbox_FuelCalc_Seedlings.Name = "chkbox_FuelCalc_Seedlings"
        Me.chkbox_FuelCalc_Seedlings.Size = New System.Drawing.Size(116, 17)
        Me.chkbox_FuelCalc_Seedlings.TabIndex = 0
        Me.chkbox_FuelCalc_Seedlings.Text = "Include Seedlings?"
        Me.chkbox_FuelCalc_Seedlings.UseVisualStyleBackColor = True
        '
        'btnFuelCalcExport
        '
        Me.btnFuelCalcExport.Location = New System.Drawing.Point(13, 383)
        Me.btnFuelCalcExport.Name = "btnFuelCalcExport"
        Me.btnFuelCalcExport.Size = New System.Drawing.Size(314, 29)
        Me.btnFuelCalcExport.TabIndex = 3
        Me.btnFuelCalcExport.Text = "Export FuelCalc/FOFEM files."
        Me.btnFuelCalcExport.UseVisualStyleBackColor = True
        '
        'btnFuelCalcFilename
        '
        Me.btnFuelCalcFilename.Location = New System.Drawing.Point(13, 272)
        Me.btnFuelCalcFilename.Name = "btnFuelCalcFilename"
        Me.btnFuelCalcFilename.Size = New System.Drawing.Size(314, 30)
        Me.btnFuelCalcFilename.TabIndex = 2
        Me.btnFuelCalcFilename.Text = "Select FuelCalc/FOFEM filename."
        Me.btnFuelCalcFilename.UseVisualStyleBackColor = True
        '
        'lblFuelCalcFilename
        '
        Me.lblFuelCalcFilename.AutoSize = True
        Me.lblFuelCalcFilename.Location = New System.Drawing.Point(10, 324)
        Me.lblFuelCalcFilename.Name = "lblFuelCalcFilename"
        Me.lblFuelCalcFilename.Size = New System.Drawing.Size(131, 13)
        Me.lblFuelCalcFilename.TabIndex = 1
        Me.lblFuelCalcFilename.Text = "FuelCalc/FOFEM filename"
        '
        'txtFuelCalcFilename
        '
        Me.txtFuelCalcFilename.Location = New System.Drawing.Point(13, 340)
        Me.txtFuelCalcFilename.Name = "txtFuelCalcFilename"
        Me.txtFuelCalcFilename.ReadOnly = True
        Me.txtFuelCalcFilename.Size = New System.Drawing.Size(1008, 20)
        Me.txtFuelCalcFilename.TabIndex = 0
        '
        'OpenFileDialog
        '
        Me.OpenFileDialog.FileName = "OpenFileDialog"
        '
        'Analysis_Builder
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.BackColor = System.Drawing.Color.White
        Me.Controls.Add(Me.tabcMonitoringStatusAssignmentAndSettingsTabs)
        Me.Name = "Analysis_Builder"
        Me.Size = New System.Drawing.Size(1047, 758)
        gbxPlotStandOptions.ResumeLayout(False)
        gbxPlotStandOptions.PerformLayout()
        Me.hdcStrata.ResumeLayout(False)
        Me.pnlName.ResumeLayout(False)
        Me.tabcReportsAnalysis.ResumeLayout(False)
        Me.tabReports.ResumeLayout(False)
        Me.pnlSummaryReports.ResumeLayout(False)
        Me.pnlSummaryReports.PerformLayout()
        Me.tabAnalysis.ResumeLayout(False)
        Me.pnlAnalysisSettingsBase.ResumeLayout(False)
        Me.gbxOutput.ResumeLayout(False)
        Me.gbxOutput.PerformLayout()
        Me.gbxAnalysisAttributes.ResumeLayout(False)
        Me.pnlAnalysisSpecies.ResumeLayout(False)
        Me.pnlAnalysisAttribute.ResumeLayout(False)
        Me.pnlAnalysisReport.ResumeLayout(False)
        Me.gbxAnalysisDecPrec.ResumeLayout(False)
        Me.gbxAnalysisDecPrec.PerformLayout()
        Me.gbxAnalysisAlpha.ResumeLayout(False)
        Me.gbxAnalysisAlpha.PerformLayout()
        Me.gbxAnalysisOptions.ResumeLayout(False)
        Me.pnlStatisticsType.ResumeLayout(False)
        Me.pnlStatisticsType.PerformLayout()
        Me.pnlReportType.ResumeLayout(False)
        Me.pnlReportType.PerformLayout()
        Me.tabMonitoringStatusInclusion.ResumeLayout(False)
        Me.pnlMonitoringStatusSelectButtons.ResumeLayout(False)
        Me.spltMonitoringStatusSelectButtons.Panel1.ResumeLayout(False)
        Me.spltMonitoringStatusSelectButtons.Panel2.ResumeLayout(False)
        Me.spltMonitoringStatusSelectButtons.ResumeLayout(False)
        Me.tabMacroplotInclusion.ResumeLayout(False)
        Me.pnlMacroplotSelectButtons.ResumeLayout(False)
        Me.spltMacroplotSelectButtons.Panel1.ResumeLayout(False)
        Me.spltMacroplotSelectButtons.Panel2.ResumeLayout(False)
        Me.spltMacroplotSelectButtons.ResumeLayout(False)
        Me.tabcMonitoringStatusAssignmentAndSettingsTabs.ResumeLayout(False)
        Me.tabMonitoringStatusAssignment.ResumeLayout(False)
        Me.tabSettings.ResumeLayout(False)
        Me.spltStrata_Settings.Panel1.ResumeLayout(False)
        Me.spltStrata_Settings.Panel2.ResumeLayout(False)
        Me.spltStrata_Settings.ResumeLayout(False)
        Me.hdrSettings.ResumeLayout(False)
        Me.gbxReportUnits.ResumeLayout(False)
        Me.gbxReportUnits.PerformLayout()
        Me.SizeClassReport.ResumeLayout(False)
        Me.SizeClassReport.PerformLayout()
        Me.gbx_MacroplotOptions.ResumeLayout(False)
        Me.gbx_MacroplotOptions.PerformLayout()
        Me.gp_Species.ResumeLayout(False)
        Me.gp_Species.PerformLayout()
        CType(Me.dgv_Seedling, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.gp_Calculation.ResumeLayout(False)
        Me.gp_Calculation.PerformLayout()
        CType(Me.dgv_Sapling, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgv_SizeClass, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabFVS.ResumeLayout(False)
        Me.pnlExport.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        Me.SplitContainer1.ResumeLayout(False)
        Me.pnl_FVS_LANDFIRE.ResumeLayout(False)
        Me.pnl_FVS_LANDFIRE.PerformLayout()
        Me.pnlFVSFile.ResumeLayout(False)
        Me.pnlFVSFile.PerformLayout()
        Me.pnlAccessDB.ResumeLayout(False)
        Me.spltFileExportButtons.Panel1.ResumeLayout(False)
        Me.spltFileExportButtons.ResumeLayout(False)
        Me.pnlPlotStandOptions.ResumeLayout(False)
        Me.pnl_DGMeas.ResumeLayout(False)
        Me.pnl_DGMeas.PerformLayout()
        Me.pnlFVSHabitatType.ResumeLayout(False)
        Me.pnlFVSHabitatType.PerformLayout()
        Me.pnlFVSVariantLocation.ResumeLayout(False)
        Me.sltVariantForest.Panel1.ResumeLayout(False)
        Me.sltVariantForest.Panel1.PerformLayout()
        Me.sltVariantForest.Panel2.ResumeLayout(False)
        Me.sltVariantForest.ResumeLayout(False)
        Me.spltForestCompartment.Panel1.ResumeLayout(False)
        Me.spltForestCompartment.Panel1.PerformLayout()
        Me.spltForestCompartment.Panel2.ResumeLayout(False)
        Me.spltForestCompartment.Panel2.PerformLayout()
        Me.spltForestCompartment.ResumeLayout(False)
        Me.TabFuelCalc.ResumeLayout(False)
        Me.TabFuelCalc.PerformLayout()
        Me.gbx_LiCrBHt.ResumeLayout(False)
        Me.gbx_LiCrBHt.PerformLayout()
        Me.gbx_FuelCalc_SeedSap.ResumeLayout(False)
        Me.gbx_FuelCalc_SeedSap.PerformLayout()
        CType(Me.ProjectUnitBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MonitoringStatusBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

	Friend WithEvents radFVSStrata As System.Windows.Forms.RadioButton
	Friend WithEvents radFVSOneStand As System.Windows.Forms.RadioButton
	Friend WithEvents radFVSOnePlotperStand As System.Windows.Forms.RadioButton
    Friend WithEvents hdcStrata As TD.Eyefinder.HeaderControl
    Friend WithEvents lstStatification As System.Windows.Forms.ListView
    Friend WithEvents colhPlot As System.Windows.Forms.ColumnHeader
    Friend WithEvents colhPurpose As System.Windows.Forms.ColumnHeader
    Friend WithEvents colhComment As System.Windows.Forms.ColumnHeader
    Friend WithEvents pnlName As System.Windows.Forms.Panel
    Friend WithEvents cboStratification As System.Windows.Forms.ComboBox
    Friend WithEvents lblStratifyBy As System.Windows.Forms.Label
    Friend WithEvents tabcReportsAnalysis As System.Windows.Forms.TabControl
    Friend WithEvents tabReports As System.Windows.Forms.TabPage
    Friend WithEvents pnlSummaryReports As System.Windows.Forms.Panel
    Friend WithEvents chkBoxFuelConstantsFALogs As System.Windows.Forms.CheckBox
    Friend WithEvents chkBoxFuelConstantsSFVeg As System.Windows.Forms.CheckBox
    Friend WithEvents chkBoxFuelConstantsSFAK As System.Windows.Forms.CheckBox
    Friend WithEvents chkBoxFuelConstantsSF As System.Windows.Forms.CheckBox
    Friend WithEvents chkBoxTreesVariableRadiusbySpp As System.Windows.Forms.CheckBox
    Friend WithEvents chkBoxTreesVariableRadius As System.Windows.Forms.CheckBox
    Friend WithEvents chkBoxTreesSeedSapbySpp As System.Windows.Forms.CheckBox
    Friend WithEvents chkBoxTreesSeedSap As System.Windows.Forms.CheckBox
    Friend WithEvents chkBoxTreesFireEffectsbySpp As System.Windows.Forms.CheckBox
    Friend WithEvents chkBoxTreesFireEffects As System.Windows.Forms.CheckBox
    Friend WithEvents chkBoxTreesbySpp As System.Windows.Forms.CheckBox
    Friend WithEvents chkBoxTrees As System.Windows.Forms.CheckBox
    Friend WithEvents chkBoxSurfaceFuelsVegetation As System.Windows.Forms.CheckBox
    Friend WithEvents chkBoxSurfaceFuelsPiles As System.Windows.Forms.CheckBox
    Friend WithEvents chkBoxSurfaceFuelsAK As System.Windows.Forms.CheckBox
    Friend WithEvents chkBoxSurfaceFuels As System.Windows.Forms.CheckBox
    Friend WithEvents chkBoxRarePlants As System.Windows.Forms.CheckBox
    Friend WithEvents chkBoxPostBurnSeverity As System.Windows.Forms.CheckBox
    Friend WithEvents chkBoxPlotDescription As System.Windows.Forms.CheckBox
    Friend WithEvents chkBoxPilotSampling As System.Windows.Forms.CheckBox
    Friend WithEvents chkBoxPhotoLoad As System.Windows.Forms.CheckBox
    Friend WithEvents chkBoxFALogs As System.Windows.Forms.CheckBox
    Friend WithEvents chkBoxFireBehavior As System.Windows.Forms.CheckBox
    Friend WithEvents chkBoxDisturbanceHistory As System.Windows.Forms.CheckBox
    Friend WithEvents chkBoxDensityQuadrats As System.Windows.Forms.CheckBox
    Friend WithEvents chkBoxDensityBelts As System.Windows.Forms.CheckBox
    Friend WithEvents chkBoxCoverFrequency As System.Windows.Forms.CheckBox
    Friend WithEvents chkBoxCoverSpeciesComposition As System.Windows.Forms.CheckBox
    Friend WithEvents chkBoxCoverPointsbyTransect As System.Windows.Forms.CheckBox
    Friend WithEvents chkBoxCoverPointsLayer As System.Windows.Forms.CheckBox
    Friend WithEvents chkBoxCoverPoints As System.Windows.Forms.CheckBox
    Friend WithEvents chkBoxCoverLineIntercept As System.Windows.Forms.CheckBox
    Friend WithEvents chkBoxCBI As System.Windows.Forms.CheckBox
    Friend WithEvents chkBoxDensiometer As System.Windows.Forms.CheckBox
    Friend WithEvents chkBoxBiomassPlants As System.Windows.Forms.CheckBox
    Friend WithEvents chkBoxBiomassFuels As System.Windows.Forms.CheckBox
    Friend WithEvents chkBoxARSCoverPoints As System.Windows.Forms.CheckBox
    Friend WithEvents tabAnalysis As System.Windows.Forms.TabPage
    Friend WithEvents pnlAnalysisSettingsBase As System.Windows.Forms.Panel
    Friend WithEvents gbxOutput As System.Windows.Forms.GroupBox
    Friend WithEvents radOutputCSVFile As System.Windows.Forms.RadioButton
    Friend WithEvents radOutputReportViewer As System.Windows.Forms.RadioButton
    Friend WithEvents gbxAnalysisAttributes As System.Windows.Forms.GroupBox
    Friend WithEvents pnlAnalysisSpecies As System.Windows.Forms.Panel
    Friend WithEvents cboAnalysisSpecies As System.Windows.Forms.ComboBox
    Friend WithEvents lblAnalysisSpecies As System.Windows.Forms.Label
    Friend WithEvents pnlAnalysisAttribute As System.Windows.Forms.Panel
    Friend WithEvents cboAnalysisAttribute As System.Windows.Forms.ComboBox
    Friend WithEvents lblAnalysisAttribute As System.Windows.Forms.Label
    Friend WithEvents pnlAnalysisReport As System.Windows.Forms.Panel
    Friend WithEvents cboAnalysisReport As System.Windows.Forms.ComboBox
    Friend WithEvents lblAnalysisReport As System.Windows.Forms.Label
    Friend WithEvents gbxAnalysisDecPrec As System.Windows.Forms.GroupBox
    Friend WithEvents radAnalysisDecPrec2 As System.Windows.Forms.RadioButton
    Friend WithEvents radAnalysisDecPrec1 As System.Windows.Forms.RadioButton
    Friend WithEvents radAnalysisDecPrec0 As System.Windows.Forms.RadioButton
    Friend WithEvents gbxAnalysisAlpha As System.Windows.Forms.GroupBox
    Friend WithEvents radAnalysisAlpha20 As System.Windows.Forms.RadioButton
    Friend WithEvents radAnalysisAlpha10 As System.Windows.Forms.RadioButton
    Friend WithEvents radAnalysisAlpha05 As System.Windows.Forms.RadioButton
    Friend WithEvents gbxAnalysisOptions As System.Windows.Forms.GroupBox
    Friend WithEvents pnlStatisticsType As System.Windows.Forms.Panel
    Friend WithEvents radAnalysisNonParametric As System.Windows.Forms.RadioButton
    Friend WithEvents radAnalysisParametric As System.Windows.Forms.RadioButton
    Friend WithEvents pnlReportType As System.Windows.Forms.Panel
    Friend WithEvents radAnalysisStatistical As System.Windows.Forms.RadioButton
    Friend WithEvents radAnalysisDescriptive As System.Windows.Forms.RadioButton
    Friend WithEvents tabMonitoringStatusInclusion As System.Windows.Forms.TabPage
    Friend WithEvents pnlMonitoringStatusSelector As System.Windows.Forms.Panel
    Friend WithEvents pnlMonitoringStatusSelectButtons As System.Windows.Forms.Panel
    Friend WithEvents spltMonitoringStatusSelectButtons As System.Windows.Forms.SplitContainer
    Friend WithEvents btnMonitoringStatusSelectAll As System.Windows.Forms.Button
    Friend WithEvents btnMonitoringStatusUnselectAll As System.Windows.Forms.Button
    Friend WithEvents tabMacroplotInclusion As System.Windows.Forms.TabPage
    Friend WithEvents pnlMacroplotSelector As System.Windows.Forms.Panel
    Friend WithEvents pnlMacroplotSelectButtons As System.Windows.Forms.Panel
    Friend WithEvents spltMacroplotSelectButtons As System.Windows.Forms.SplitContainer
    Friend WithEvents btnMacroplotSelectAll As System.Windows.Forms.Button
    Friend WithEvents btnMacroplotsUnselectAll As System.Windows.Forms.Button
    Friend WithEvents tabcMonitoringStatusAssignmentAndSettingsTabs As System.Windows.Forms.TabControl
    Friend WithEvents tabMonitoringStatusAssignment As System.Windows.Forms.TabPage
    Friend WithEvents pnlMonitoringStatusAssignmentBase As System.Windows.Forms.Panel
    Friend WithEvents mnbMonitoringStatusAssingment_Save As TD.SandBar.ButtonItem
    Friend WithEvents mnbMonitoringStatusAssingment_Cancel As TD.SandBar.ButtonItem
    Friend WithEvents tabSettings As System.Windows.Forms.TabPage
    Friend WithEvents spltStrata_Settings As System.Windows.Forms.SplitContainer
    Friend WithEvents hdrSettings As TD.Eyefinder.HeaderControl
    Friend WithEvents gbxReportUnits As System.Windows.Forms.GroupBox
    Friend WithEvents radMetric As System.Windows.Forms.RadioButton
    Friend WithEvents radEnglish As System.Windows.Forms.RadioButton
    Friend WithEvents SizeClassReport As System.Windows.Forms.TabPage
    Friend WithEvents gbx_MacroplotOptions As System.Windows.Forms.GroupBox
    Friend WithEvents rb_GroupMacroplots As System.Windows.Forms.RadioButton
    Friend WithEvents rb_IndMacroplots As System.Windows.Forms.RadioButton
    Friend WithEvents gp_Species As System.Windows.Forms.GroupBox
    Friend WithEvents rb_GroupSpecies As System.Windows.Forms.RadioButton
    Friend WithEvents rb_IndSpecies As System.Windows.Forms.RadioButton
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents cb_UnitsSeedling As System.Windows.Forms.ComboBox
    Friend WithEvents ch_IncludeSeedling As System.Windows.Forms.CheckBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents dgv_Seedling As System.Windows.Forms.DataGridView
    Friend WithEvents DataGridViewTextBoxColumn1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewComboBoxColumn1 As System.Windows.Forms.DataGridViewComboBoxColumn
    Friend WithEvents DataGridViewComboBoxColumn2 As System.Windows.Forms.DataGridViewComboBoxColumn
    Friend WithEvents DataGridViewCheckBoxColumn1 As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents cb_UnitsSapling As System.Windows.Forms.ComboBox
    Friend WithEvents cb_UnitsMature As System.Windows.Forms.ComboBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Public WithEvents Label8 As System.Windows.Forms.Label
    Public WithEvents cb_SpeciesPickLists As System.Windows.Forms.ComboBox
    Friend WithEvents chkBox_AllSpecies As System.Windows.Forms.CheckBox
    Friend WithEvents bt_SpeciesReload As System.Windows.Forms.Button
    Public WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents bt_SpeMas_All As System.Windows.Forms.Button
    Friend WithEvents bt_SpeSel_lAll As System.Windows.Forms.Button
    Friend WithEvents bt_Remove As System.Windows.Forms.Button
    Public WithEvents lb_SpeciesSelected As System.Windows.Forms.ListBox
    Friend WithEvents bt_Selected As System.Windows.Forms.Button
    Public WithEvents lb_SpeciesMaster As System.Windows.Forms.ListBox
    Friend WithEvents gp_Calculation As System.Windows.Forms.GroupBox
    Friend WithEvents rb_RowEach As System.Windows.Forms.RadioButton
    Friend WithEvents rb_AvgAll As System.Windows.Forms.RadioButton
    Friend WithEvents ch_IncludeSapling As System.Windows.Forms.CheckBox
    Friend WithEvents ch_IncludeMatureReport As System.Windows.Forms.CheckBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents dgv_Sapling As System.Windows.Forms.DataGridView
    Friend WithEvents ss_Min As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ss_Max As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ss_ClassName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ss_Status_LD As System.Windows.Forms.DataGridViewComboBoxColumn
    Friend WithEvents ss_Include As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents bt_LoadDefault As System.Windows.Forms.Button
    Friend WithEvents dgv_SizeClass As System.Windows.Forms.DataGridView
    Friend WithEvents sc_DiaHgt As System.Windows.Forms.DataGridViewComboBoxColumn
    Friend WithEvents Minimum As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Maximum As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ClassName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents StatusLD As System.Windows.Forms.DataGridViewComboBoxColumn
    Friend WithEvents CrownClass As System.Windows.Forms.DataGridViewComboBoxColumn
    Friend WithEvents Include As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents tabFVS As System.Windows.Forms.TabPage
    Friend WithEvents pnlExport As System.Windows.Forms.Panel
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    Friend WithEvents btnFVSExport As System.Windows.Forms.Button
    Friend WithEvents pnl_FVS_LANDFIRE As System.Windows.Forms.Panel
    Friend WithEvents radLandfire As System.Windows.Forms.RadioButton
    Friend WithEvents radFVS As System.Windows.Forms.RadioButton
    Friend WithEvents pnlFVSFile As System.Windows.Forms.Panel
    Friend WithEvents txtFileDirectory As System.Windows.Forms.TextBox
    Friend WithEvents lblFile As System.Windows.Forms.Label
    Friend WithEvents pnlAccessDB As System.Windows.Forms.Panel
    Friend WithEvents spltFileExportButtons As System.Windows.Forms.SplitContainer
    Friend WithEvents btnFVSFileDirectory As System.Windows.Forms.Button
    Friend WithEvents pnlPlotStandOptions As System.Windows.Forms.Panel
    Friend WithEvents pnl_DGMeas As System.Windows.Forms.Panel
    Friend WithEvents lblGrMeasNote As System.Windows.Forms.Label
    Friend WithEvents lbl_DGMeas As System.Windows.Forms.Label
    Friend WithEvents txtDiamGrowth As System.Windows.Forms.TextBox
    Friend WithEvents pnlFVSHabitatType As System.Windows.Forms.Panel
    Friend WithEvents cboHabitatType As System.Windows.Forms.ComboBox
    Friend WithEvents lblHT As System.Windows.Forms.Label
    Friend WithEvents pnlFVSVariantLocation As System.Windows.Forms.Panel
    Friend WithEvents sltVariantForest As System.Windows.Forms.SplitContainer
    Friend WithEvents lblVariant As System.Windows.Forms.Label
    Friend WithEvents cboVariant As System.Windows.Forms.ComboBox
    Friend WithEvents spltForestCompartment As System.Windows.Forms.SplitContainer
    Friend WithEvents lblForest As System.Windows.Forms.Label
    Friend WithEvents cboForest As System.Windows.Forms.ComboBox
    Friend WithEvents lblCompartment As System.Windows.Forms.Label
    Friend WithEvents txtCompartment As System.Windows.Forms.TextBox
    Friend WithEvents TabFuelCalc As System.Windows.Forms.TabPage
    Friend WithEvents gbx_LiCrBHt As System.Windows.Forms.GroupBox
    Friend WithEvents radbtn_CrwnFuelBHt As System.Windows.Forms.RadioButton
    Friend WithEvents radbtn_LiveCrwnBHt As System.Windows.Forms.RadioButton
    Friend WithEvents gbx_FuelCalc_SeedSap As System.Windows.Forms.GroupBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Public WithEvents cbo_FuelCalc_Units As System.Windows.Forms.ComboBox
    Friend WithEvents txt_FuelCalc_MaxDBH As System.Windows.Forms.TextBox
    Friend WithEvents lbl_FuelCalc_MaxDBH As System.Windows.Forms.Label
    Friend WithEvents chkbox_FuelCalc_MinDBH As System.Windows.Forms.Label
    Public WithEvents txt_FuelCalc_MinDBH As System.Windows.Forms.TextBox
    Public WithEvents chkbox_FuelCalc_Seedlings As System.Windows.Forms.CheckBox
    Friend WithEvents btnFuelCalcExport As System.Windows.Forms.Button
    Friend WithEvents btnFuelCalcFilename As System.Windows.Forms.Button
    Friend WithEvents lblFuelCalcFilename As System.Windows.Forms.Label
    Friend WithEvents txtFuelCalcFilename As System.Windows.Forms.TextBox
    Friend WithEvents SaveFileDialogAccessDB As System.Windows.Forms.SaveFileDialog
    Public WithEvents OpenFileDialog As System.Windows.Forms.OpenFileDialog
    Friend WithEvents ProjectUnitBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents MonitoringStatusBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents SaveFileDialogFuelcalc As System.Windows.Forms.SaveFileDialog

End Class
End Namespace
