Imports TD.Eyefinder

Namespace WinControls.Species
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class LocalSpecies_Builder
    Inherits PELTALIN.ClassLibrary.WinControls.AbstractBuilderControl   'UserControl

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.spltGrid_Detail = New System.Windows.Forms.SplitContainer
        Me.dtgLocalSpecies = New System.Windows.Forms.DataGridView
        Me.hdrSpeciesDetail = New TD.Eyefinder.HeaderControl
        Me.hdcProperties = New TD.Eyefinder.HeaderControl
        Me.pnlProperties = New System.Windows.Forms.Panel
        Me.gbxComment = New System.Windows.Forms.GroupBox
        Me.txtLocalComment = New System.Windows.Forms.TextBox
        Me.gbxDescription = New System.Windows.Forms.GroupBox
        Me.txtLocalDescription = New System.Windows.Forms.TextBox
        Me.gbxUserVariables = New System.Windows.Forms.GroupBox
        Me.pnlUV3 = New System.Windows.Forms.Panel
        Me.txtLocalUV3 = New System.Windows.Forms.TextBox
        Me.lblUV3 = New System.Windows.Forms.Label
        Me.pnlUV2 = New System.Windows.Forms.Panel
        Me.txtLocalUV2 = New System.Windows.Forms.TextBox
        Me.lblUV2 = New System.Windows.Forms.Label
        Me.pnlUV1 = New System.Windows.Forms.Panel
        Me.txtLocalUV1 = New System.Windows.Forms.TextBox
        Me.lblUV1 = New System.Windows.Forms.Label
        Me.gbxPLANTScharacteristics = New System.Windows.Forms.GroupBox
        Me.pnlPreferredName = New System.Windows.Forms.Panel
        Me.chkParentPreferredName = New System.Windows.Forms.CheckBox
        Me.lblPreferredName = New System.Windows.Forms.Label
        Me.pnlNotBiological = New System.Windows.Forms.Panel
        Me.chkParentNotBiological = New System.Windows.Forms.CheckBox
        Me.lblNotBiological = New System.Windows.Forms.Label
        Me.pnlNative = New System.Windows.Forms.Panel
        Me.chkParentNativity = New System.Windows.Forms.CheckBox
        Me.lblPLANTSNativity = New System.Windows.Forms.Label
        Me.pnlPLANTSlifecycle = New System.Windows.Forms.Panel
        Me.txtParentLifecycle = New System.Windows.Forms.TextBox
        Me.lblPLANTSlifecycle = New System.Windows.Forms.Label
        Me.pnlLifeform3 = New System.Windows.Forms.Panel
        Me.cboParentLifeform3 = New System.Windows.Forms.ComboBox
        Me.lblLifeform3 = New System.Windows.Forms.Label
        Me.pnlLifeform2 = New System.Windows.Forms.Panel
        Me.cboParentLifeform2 = New System.Windows.Forms.ComboBox
        Me.lblLifeform2 = New System.Windows.Forms.Label
        Me.pnlLifeform1 = New System.Windows.Forms.Panel
        Me.cboParentLifeform1 = New System.Windows.Forms.ComboBox
        Me.lblLifeform1 = New System.Windows.Forms.Label
        Me.pnlPLANTSsymbol = New System.Windows.Forms.Panel
        Me.txtParentSymbol = New System.Windows.Forms.TextBox
        Me.lblPLANTSsymbol = New System.Windows.Forms.Label
        Me.gbxLocalCharacteristics = New System.Windows.Forms.GroupBox
        Me.flpLocalCharacteristics = New System.Windows.Forms.FlowLayoutPanel
        Me.chkLocalUserAdded = New System.Windows.Forms.CheckBox
        Me.chkLocalInvasive = New System.Windows.Forms.CheckBox
        Me.chkLocaConcern = New System.Windows.Forms.CheckBox
        Me.chkLocaNativity = New System.Windows.Forms.CheckBox
        Me.chkLocaCultural = New System.Windows.Forms.CheckBox
        Me.chkLocaRetired = New System.Windows.Forms.CheckBox
        Me.pnlPreferredLifeform = New System.Windows.Forms.Panel
        Me.cboLocalPreferredLifeform = New System.Windows.Forms.ComboBox
        Me.lblPreferredLifeform = New System.Windows.Forms.Label
        Me.pnlLocalLifecycle = New System.Windows.Forms.Panel
        Me.cboLocalLifecycle = New System.Windows.Forms.ComboBox
        Me.lblLocalLifecycle = New System.Windows.Forms.Label
        Me.pnlLocalCommonName = New System.Windows.Forms.Panel
        Me.txtLocalCommonName = New System.Windows.Forms.TextBox
        Me.lblLocalCommonName = New System.Windows.Forms.Label
        Me.gbxTaxonomy = New System.Windows.Forms.GroupBox
        Me.pnlCommonName = New System.Windows.Forms.Panel
        Me.txtParentCommonName = New System.Windows.Forms.TextBox
        Me.lblCommonName = New System.Windows.Forms.Label
        Me.pnlGenus = New System.Windows.Forms.Panel
        Me.txtParentGenus = New System.Windows.Forms.TextBox
        Me.lblGenus = New System.Windows.Forms.Label
        Me.pnlFamily = New System.Windows.Forms.Panel
        Me.txtParentFamily = New System.Windows.Forms.TextBox
        Me.lblFamily = New System.Windows.Forms.Label
        Me.pnlScientificName = New System.Windows.Forms.Panel
        Me.txtParentScientificName = New System.Windows.Forms.TextBox
        Me.lblScientificName = New System.Windows.Forms.Label
        Me.hdcIndentity = New TD.Eyefinder.HeaderControl
        Me.gbxCodes = New System.Windows.Forms.GroupBox
        Me.pnlITIS_TSN = New System.Windows.Forms.Panel
        Me.txtParentITIS_TSN = New System.Windows.Forms.TextBox
        Me.lblITIS_TSN = New System.Windows.Forms.Label
        Me.pnlSymbol = New System.Windows.Forms.Panel
        Me.txtLocalSymbol = New System.Windows.Forms.TextBox
        Me.lblSymbol = New System.Windows.Forms.Label
        Me.LocalSpeciesBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.LocalSpeciesErrorProvider = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.AuxSpeciesBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.spltGrid_Detail.Panel1.SuspendLayout()
        Me.spltGrid_Detail.Panel2.SuspendLayout()
        Me.spltGrid_Detail.SuspendLayout()
        CType(Me.dtgLocalSpecies, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.hdrSpeciesDetail.SuspendLayout()
        Me.hdcProperties.SuspendLayout()
        Me.pnlProperties.SuspendLayout()
        Me.gbxComment.SuspendLayout()
        Me.gbxDescription.SuspendLayout()
        Me.gbxUserVariables.SuspendLayout()
        Me.pnlUV3.SuspendLayout()
        Me.pnlUV2.SuspendLayout()
        Me.pnlUV1.SuspendLayout()
        Me.gbxPLANTScharacteristics.SuspendLayout()
        Me.pnlPreferredName.SuspendLayout()
        Me.pnlNotBiological.SuspendLayout()
        Me.pnlNative.SuspendLayout()
        Me.pnlPLANTSlifecycle.SuspendLayout()
        Me.pnlLifeform3.SuspendLayout()
        Me.pnlLifeform2.SuspendLayout()
        Me.pnlLifeform1.SuspendLayout()
        Me.pnlPLANTSsymbol.SuspendLayout()
        Me.gbxLocalCharacteristics.SuspendLayout()
        Me.flpLocalCharacteristics.SuspendLayout()
        Me.pnlPreferredLifeform.SuspendLayout()
        Me.pnlLocalLifecycle.SuspendLayout()
        Me.pnlLocalCommonName.SuspendLayout()
        Me.gbxTaxonomy.SuspendLayout()
        Me.pnlCommonName.SuspendLayout()
        Me.pnlGenus.SuspendLayout()
        Me.pnlFamily.SuspendLayout()
        Me.pnlScientificName.SuspendLayout()
        Me.hdcIndentity.SuspendLayout()
        Me.gbxCodes.SuspendLayout()
        Me.pnlITIS_TSN.SuspendLayout()
        Me.pnlSymbol.SuspendLayout()
        CType(Me.LocalSpeciesBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LocalSpeciesErrorProvider, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.AuxSpeciesBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'spltGrid_Detail
        '
        Me.spltGrid_Detail.BackColor = System.Drawing.Color.White
        Me.spltGrid_Detail.Dock = System.Windows.Forms.DockStyle.Fill
        Me.spltGrid_Detail.Location = New System.Drawing.Point(0, 0)
        Me.spltGrid_Detail.Name = "spltGrid_Detail"
        '
        'spltGrid_Detail.Panel1
        '
        Me.spltGrid_Detail.Panel1.Controls.Add(Me.dtgLocalSpecies)
        '
        'spltGrid_Detail.Panel2
        '
        Me.spltGrid_Detail.Panel2.AutoScroll = True
        Me.spltGrid_Detail.Panel2.AutoScrollMinSize = New System.Drawing.Size(250, 0)
        Me.spltGrid_Detail.Panel2.Controls.Add(Me.hdrSpeciesDetail)
        Me.spltGrid_Detail.Size = New System.Drawing.Size(926, 1024)
        Me.spltGrid_Detail.SplitterDistance = 540
        Me.spltGrid_Detail.TabIndex = 0
        '
        'dtgLocalSpecies
        '
        Me.dtgLocalSpecies.AllowUserToAddRows = False
        Me.dtgLocalSpecies.AllowUserToDeleteRows = False
        Me.dtgLocalSpecies.AllowUserToOrderColumns = True
        Me.dtgLocalSpecies.AllowUserToResizeRows = False
        Me.dtgLocalSpecies.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dtgLocalSpecies.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dtgLocalSpecies.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.dtgLocalSpecies.Location = New System.Drawing.Point(0, 0)
        Me.dtgLocalSpecies.MultiSelect = False
        Me.dtgLocalSpecies.Name = "dtgLocalSpecies"
        Me.dtgLocalSpecies.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dtgLocalSpecies.Size = New System.Drawing.Size(540, 1024)
        Me.dtgLocalSpecies.TabIndex = 0
        Me.dtgLocalSpecies.TabStop = False
        '
        'hdrSpeciesDetail
        '
        Me.hdrSpeciesDetail.BackColor = System.Drawing.Color.White
        Me.hdrSpeciesDetail.Controls.Add(Me.hdcProperties)
        Me.hdrSpeciesDetail.Controls.Add(Me.hdcIndentity)
        Me.hdrSpeciesDetail.Dock = System.Windows.Forms.DockStyle.Fill
        Me.hdrSpeciesDetail.HeaderFont = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold)
        Me.hdrSpeciesDetail.HeaderStyle = TD.Eyefinder.HeaderStyle.Very_Big
        Me.hdrSpeciesDetail.Location = New System.Drawing.Point(0, 0)
        Me.hdrSpeciesDetail.Name = "hdrSpeciesDetail"
        Me.hdrSpeciesDetail.Size = New System.Drawing.Size(382, 1024)
        Me.hdrSpeciesDetail.TabIndex = 0
        Me.hdrSpeciesDetail.Text = "Species Details"
        '
        'hdcProperties
        '
        Me.hdcProperties.Controls.Add(Me.pnlProperties)
        Me.hdcProperties.Dock = System.Windows.Forms.DockStyle.Fill
        Me.hdcProperties.HeaderFont = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold)
        Me.hdcProperties.HeaderStyle = TD.Eyefinder.HeaderStyle.Very_Big
        Me.hdcProperties.Location = New System.Drawing.Point(0, 109)
        Me.hdcProperties.Name = "hdcProperties"
        Me.hdcProperties.Size = New System.Drawing.Size(382, 915)
        Me.hdcProperties.TabIndex = 1
        Me.hdcProperties.Text = "Properties"
        '
        'pnlProperties
        '
        Me.pnlProperties.AutoScroll = True
        Me.pnlProperties.AutoScrollMinSize = New System.Drawing.Size(0, 896)
        Me.pnlProperties.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pnlProperties.Controls.Add(Me.gbxComment)
        Me.pnlProperties.Controls.Add(Me.gbxDescription)
        Me.pnlProperties.Controls.Add(Me.gbxUserVariables)
        Me.pnlProperties.Controls.Add(Me.gbxPLANTScharacteristics)
        Me.pnlProperties.Controls.Add(Me.gbxLocalCharacteristics)
        Me.pnlProperties.Controls.Add(Me.gbxTaxonomy)
        Me.pnlProperties.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlProperties.Location = New System.Drawing.Point(0, 19)
        Me.pnlProperties.Name = "pnlProperties"
        Me.pnlProperties.Padding = New System.Windows.Forms.Padding(4)
        Me.pnlProperties.Size = New System.Drawing.Size(382, 896)
        Me.pnlProperties.TabIndex = 0
        '
        'gbxComment
        '
        Me.gbxComment.Controls.Add(Me.txtLocalComment)
        Me.gbxComment.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gbxComment.Location = New System.Drawing.Point(4, 728)
        Me.gbxComment.Name = "gbxComment"
        Me.gbxComment.Size = New System.Drawing.Size(353, 164)
        Me.gbxComment.TabIndex = 5
        Me.gbxComment.TabStop = False
        Me.gbxComment.Text = "Comment"
        '
        'txtLocalComment
        '
        Me.txtLocalComment.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtLocalComment.Location = New System.Drawing.Point(3, 16)
        Me.txtLocalComment.Multiline = True
        Me.txtLocalComment.Name = "txtLocalComment"
        Me.txtLocalComment.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtLocalComment.Size = New System.Drawing.Size(347, 145)
        Me.txtLocalComment.TabIndex = 0
        '
        'gbxDescription
        '
        Me.gbxDescription.Controls.Add(Me.txtLocalDescription)
        Me.gbxDescription.Dock = System.Windows.Forms.DockStyle.Top
        Me.gbxDescription.Location = New System.Drawing.Point(4, 581)
        Me.gbxDescription.Name = "gbxDescription"
        Me.gbxDescription.Size = New System.Drawing.Size(353, 147)
        Me.gbxDescription.TabIndex = 4
        Me.gbxDescription.TabStop = False
        Me.gbxDescription.Text = "Description"
        '
        'txtLocalDescription
        '
        Me.txtLocalDescription.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtLocalDescription.Location = New System.Drawing.Point(3, 16)
        Me.txtLocalDescription.Multiline = True
        Me.txtLocalDescription.Name = "txtLocalDescription"
        Me.txtLocalDescription.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtLocalDescription.Size = New System.Drawing.Size(347, 128)
        Me.txtLocalDescription.TabIndex = 0
        '
        'gbxUserVariables
        '
        Me.gbxUserVariables.Controls.Add(Me.pnlUV3)
        Me.gbxUserVariables.Controls.Add(Me.pnlUV2)
        Me.gbxUserVariables.Controls.Add(Me.pnlUV1)
        Me.gbxUserVariables.Dock = System.Windows.Forms.DockStyle.Top
        Me.gbxUserVariables.Location = New System.Drawing.Point(4, 491)
        Me.gbxUserVariables.Name = "gbxUserVariables"
        Me.gbxUserVariables.Size = New System.Drawing.Size(353, 90)
        Me.gbxUserVariables.TabIndex = 3
        Me.gbxUserVariables.TabStop = False
        Me.gbxUserVariables.Text = "User Variables"
        '
        'pnlUV3
        '
        Me.pnlUV3.Controls.Add(Me.txtLocalUV3)
        Me.pnlUV3.Controls.Add(Me.lblUV3)
        Me.pnlUV3.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlUV3.Location = New System.Drawing.Point(3, 64)
        Me.pnlUV3.Name = "pnlUV3"
        Me.pnlUV3.Padding = New System.Windows.Forms.Padding(2, 2, 17, 2)
        Me.pnlUV3.Size = New System.Drawing.Size(347, 24)
        Me.pnlUV3.TabIndex = 13
        '
        'txtLocalUV3
        '
        Me.txtLocalUV3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtLocalUV3.Location = New System.Drawing.Point(95, 2)
        Me.txtLocalUV3.Name = "txtLocalUV3"
        Me.txtLocalUV3.Size = New System.Drawing.Size(235, 20)
        Me.txtLocalUV3.TabIndex = 1
        '
        'lblUV3
        '
        Me.lblUV3.BackColor = System.Drawing.Color.White
        Me.lblUV3.Dock = System.Windows.Forms.DockStyle.Left
        Me.lblUV3.Location = New System.Drawing.Point(2, 2)
        Me.lblUV3.Name = "lblUV3"
        Me.lblUV3.Size = New System.Drawing.Size(93, 20)
        Me.lblUV3.TabIndex = 0
        Me.lblUV3.Text = "UV 3:"
        Me.lblUV3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'pnlUV2
        '
        Me.pnlUV2.Controls.Add(Me.txtLocalUV2)
        Me.pnlUV2.Controls.Add(Me.lblUV2)
        Me.pnlUV2.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlUV2.Location = New System.Drawing.Point(3, 40)
        Me.pnlUV2.Name = "pnlUV2"
        Me.pnlUV2.Padding = New System.Windows.Forms.Padding(2, 2, 17, 2)
        Me.pnlUV2.Size = New System.Drawing.Size(347, 24)
        Me.pnlUV2.TabIndex = 12
        '
        'txtLocalUV2
        '
        Me.txtLocalUV2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtLocalUV2.Location = New System.Drawing.Point(95, 2)
        Me.txtLocalUV2.Name = "txtLocalUV2"
        Me.txtLocalUV2.Size = New System.Drawing.Size(235, 20)
        Me.txtLocalUV2.TabIndex = 1
        '
        'lblUV2
        '
        Me.lblUV2.BackColor = System.Drawing.Color.White
        Me.lblUV2.Dock = System.Windows.Forms.DockStyle.Left
        Me.lblUV2.Location = New System.Drawing.Point(2, 2)
        Me.lblUV2.Name = "lblUV2"
        Me.lblUV2.Size = New System.Drawing.Size(93, 20)
        Me.lblUV2.TabIndex = 0
        Me.lblUV2.Text = "UV 2:"
        Me.lblUV2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'pnlUV1
        '
        Me.pnlUV1.Controls.Add(Me.txtLocalUV1)
        Me.pnlUV1.Controls.Add(Me.lblUV1)
        Me.pnlUV1.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlUV1.Location = New System.Drawing.Point(3, 16)
        Me.pnlUV1.Name = "pnlUV1"
        Me.pnlUV1.Padding = New System.Windows.Forms.Padding(2, 2, 17, 2)
        Me.pnlUV1.Size = New System.Drawing.Size(347, 24)
        Me.pnlUV1.TabIndex = 11
        '
        'txtLocalUV1
        '
        Me.txtLocalUV1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtLocalUV1.Location = New System.Drawing.Point(95, 2)
        Me.txtLocalUV1.Name = "txtLocalUV1"
        Me.txtLocalUV1.Size = New System.Drawing.Size(235, 20)
        Me.txtLocalUV1.TabIndex = 1
        '
        'lblUV1
        '
        Me.lblUV1.BackColor = System.Drawing.Color.White
        Me.lblUV1.Dock = System.Windows.Forms.DockStyle.Left
        Me.lblUV1.Location = New System.Drawing.Point(2, 2)
        Me.lblUV1.Name = "lblUV1"
        Me.lblUV1.Size = New System.Drawing.Size(93, 20)
        Me.lblUV1.TabIndex = 0
        Me.lblUV1.Text = "UV 1:"
        Me.lblUV1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'gbxPLANTScharacteristics
        '
        Me.gbxPLANTScharacteristics.Controls.Add(Me.pnlPreferredName)
        Me.gbxPLANTScharacteristics.Controls.Add(Me.pnlNotBiological)
        Me.gbxPLANTScharacteristics.Controls.Add(Me.pnlNative)
        Me.gbxPLANTScharacteristics.Controls.Add(Me.pnlPLANTSlifecycle)
        Me.gbxPLANTScharacteristics.Controls.Add(Me.pnlLifeform3)
        Me.gbxPLANTScharacteristics.Controls.Add(Me.pnlLifeform2)
        Me.gbxPLANTScharacteristics.Controls.Add(Me.pnlLifeform1)
        Me.gbxPLANTScharacteristics.Controls.Add(Me.pnlPLANTSsymbol)
        Me.gbxPLANTScharacteristics.Dock = System.Windows.Forms.DockStyle.Top
        Me.gbxPLANTScharacteristics.Location = New System.Drawing.Point(4, 281)
        Me.gbxPLANTScharacteristics.Name = "gbxPLANTScharacteristics"
        Me.gbxPLANTScharacteristics.Size = New System.Drawing.Size(353, 210)
        Me.gbxPLANTScharacteristics.TabIndex = 2
        Me.gbxPLANTScharacteristics.TabStop = False
        Me.gbxPLANTScharacteristics.Text = "PLANTS Characteristics"
        '
        'pnlPreferredName
        '
        Me.pnlPreferredName.Controls.Add(Me.chkParentPreferredName)
        Me.pnlPreferredName.Controls.Add(Me.lblPreferredName)
        Me.pnlPreferredName.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlPreferredName.Location = New System.Drawing.Point(3, 184)
        Me.pnlPreferredName.Name = "pnlPreferredName"
        Me.pnlPreferredName.Padding = New System.Windows.Forms.Padding(2, 2, 17, 2)
        Me.pnlPreferredName.Size = New System.Drawing.Size(347, 24)
        Me.pnlPreferredName.TabIndex = 7
        '
        'chkParentPreferredName
        '
        Me.chkParentPreferredName.Dock = System.Windows.Forms.DockStyle.Fill
        Me.chkParentPreferredName.Enabled = False
        Me.chkParentPreferredName.Location = New System.Drawing.Point(92, 2)
        Me.chkParentPreferredName.Name = "chkParentPreferredName"
        Me.chkParentPreferredName.Size = New System.Drawing.Size(238, 20)
        Me.chkParentPreferredName.TabIndex = 1
        Me.chkParentPreferredName.UseVisualStyleBackColor = True
        '
        'lblPreferredName
        '
        Me.lblPreferredName.Dock = System.Windows.Forms.DockStyle.Left
        Me.lblPreferredName.Location = New System.Drawing.Point(2, 2)
        Me.lblPreferredName.Name = "lblPreferredName"
        Me.lblPreferredName.Size = New System.Drawing.Size(90, 20)
        Me.lblPreferredName.TabIndex = 0
        Me.lblPreferredName.Text = "Preferred Name:"
        Me.lblPreferredName.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'pnlNotBiological
        '
        Me.pnlNotBiological.Controls.Add(Me.chkParentNotBiological)
        Me.pnlNotBiological.Controls.Add(Me.lblNotBiological)
        Me.pnlNotBiological.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlNotBiological.Location = New System.Drawing.Point(3, 160)
        Me.pnlNotBiological.Name = "pnlNotBiological"
        Me.pnlNotBiological.Padding = New System.Windows.Forms.Padding(2, 2, 17, 2)
        Me.pnlNotBiological.Size = New System.Drawing.Size(347, 24)
        Me.pnlNotBiological.TabIndex = 6
        '
        'chkParentNotBiological
        '
        Me.chkParentNotBiological.Dock = System.Windows.Forms.DockStyle.Fill
        Me.chkParentNotBiological.Enabled = False
        Me.chkParentNotBiological.Location = New System.Drawing.Point(92, 2)
        Me.chkParentNotBiological.Name = "chkParentNotBiological"
        Me.chkParentNotBiological.Size = New System.Drawing.Size(238, 20)
        Me.chkParentNotBiological.TabIndex = 1
        Me.chkParentNotBiological.UseVisualStyleBackColor = True
        '
        'lblNotBiological
        '
        Me.lblNotBiological.Dock = System.Windows.Forms.DockStyle.Left
        Me.lblNotBiological.Location = New System.Drawing.Point(2, 2)
        Me.lblNotBiological.Name = "lblNotBiological"
        Me.lblNotBiological.Size = New System.Drawing.Size(90, 20)
        Me.lblNotBiological.TabIndex = 0
        Me.lblNotBiological.Text = "Not Biological:"
        Me.lblNotBiological.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'pnlNative
        '
        Me.pnlNative.Controls.Add(Me.chkParentNativity)
        Me.pnlNative.Controls.Add(Me.lblPLANTSNativity)
        Me.pnlNative.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlNative.Location = New System.Drawing.Point(3, 136)
        Me.pnlNative.Name = "pnlNative"
        Me.pnlNative.Padding = New System.Windows.Forms.Padding(2, 2, 17, 2)
        Me.pnlNative.Size = New System.Drawing.Size(347, 24)
        Me.pnlNative.TabIndex = 5
        '
        'chkParentNativity
        '
        Me.chkParentNativity.Dock = System.Windows.Forms.DockStyle.Fill
        Me.chkParentNativity.Enabled = False
        Me.chkParentNativity.Location = New System.Drawing.Point(92, 2)
        Me.chkParentNativity.Name = "chkParentNativity"
        Me.chkParentNativity.Size = New System.Drawing.Size(238, 20)
        Me.chkParentNativity.TabIndex = 0
        Me.chkParentNativity.UseVisualStyleBackColor = True
        '
        'lblPLANTSNativity
        '
        Me.lblPLANTSNativity.Dock = System.Windows.Forms.DockStyle.Left
        Me.lblPLANTSNativity.Location = New System.Drawing.Point(2, 2)
        Me.lblPLANTSNativity.Name = "lblPLANTSNativity"
        Me.lblPLANTSNativity.Size = New System.Drawing.Size(90, 20)
        Me.lblPLANTSNativity.TabIndex = 0
        Me.lblPLANTSNativity.Text = "Native:"
        Me.lblPLANTSNativity.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'pnlPLANTSlifecycle
        '
        Me.pnlPLANTSlifecycle.Controls.Add(Me.txtParentLifecycle)
        Me.pnlPLANTSlifecycle.Controls.Add(Me.lblPLANTSlifecycle)
        Me.pnlPLANTSlifecycle.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlPLANTSlifecycle.Location = New System.Drawing.Point(3, 112)
        Me.pnlPLANTSlifecycle.Name = "pnlPLANTSlifecycle"
        Me.pnlPLANTSlifecycle.Padding = New System.Windows.Forms.Padding(2, 2, 17, 2)
        Me.pnlPLANTSlifecycle.Size = New System.Drawing.Size(347, 24)
        Me.pnlPLANTSlifecycle.TabIndex = 4
        '
        'txtParentLifecycle
        '
        Me.txtParentLifecycle.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtParentLifecycle.Enabled = False
        Me.txtParentLifecycle.Location = New System.Drawing.Point(95, 2)
        Me.txtParentLifecycle.Name = "txtParentLifecycle"
        Me.txtParentLifecycle.Size = New System.Drawing.Size(235, 20)
        Me.txtParentLifecycle.TabIndex = 2
        '
        'lblPLANTSlifecycle
        '
        Me.lblPLANTSlifecycle.Dock = System.Windows.Forms.DockStyle.Left
        Me.lblPLANTSlifecycle.Location = New System.Drawing.Point(2, 2)
        Me.lblPLANTSlifecycle.Name = "lblPLANTSlifecycle"
        Me.lblPLANTSlifecycle.Size = New System.Drawing.Size(93, 20)
        Me.lblPLANTSlifecycle.TabIndex = 0
        Me.lblPLANTSlifecycle.Text = "Lifecycle:"
        Me.lblPLANTSlifecycle.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'pnlLifeform3
        '
        Me.pnlLifeform3.Controls.Add(Me.cboParentLifeform3)
        Me.pnlLifeform3.Controls.Add(Me.lblLifeform3)
        Me.pnlLifeform3.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlLifeform3.Location = New System.Drawing.Point(3, 88)
        Me.pnlLifeform3.Name = "pnlLifeform3"
        Me.pnlLifeform3.Padding = New System.Windows.Forms.Padding(2, 2, 17, 2)
        Me.pnlLifeform3.Size = New System.Drawing.Size(347, 24)
        Me.pnlLifeform3.TabIndex = 3
        '
        'cboParentLifeform3
        '
        Me.cboParentLifeform3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cboParentLifeform3.Enabled = False
        Me.cboParentLifeform3.FormattingEnabled = True
        Me.cboParentLifeform3.Location = New System.Drawing.Point(95, 2)
        Me.cboParentLifeform3.Name = "cboParentLifeform3"
        Me.cboParentLifeform3.Size = New System.Drawing.Size(235, 21)
        Me.cboParentLifeform3.TabIndex = 1
        '
        'lblLifeform3
        '
        Me.lblLifeform3.Dock = System.Windows.Forms.DockStyle.Left
        Me.lblLifeform3.Location = New System.Drawing.Point(2, 2)
        Me.lblLifeform3.Name = "lblLifeform3"
        Me.lblLifeform3.Size = New System.Drawing.Size(93, 20)
        Me.lblLifeform3.TabIndex = 0
        Me.lblLifeform3.Text = "Lifeform 3:"
        Me.lblLifeform3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'pnlLifeform2
        '
        Me.pnlLifeform2.Controls.Add(Me.cboParentLifeform2)
        Me.pnlLifeform2.Controls.Add(Me.lblLifeform2)
        Me.pnlLifeform2.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlLifeform2.Location = New System.Drawing.Point(3, 64)
        Me.pnlLifeform2.Name = "pnlLifeform2"
        Me.pnlLifeform2.Padding = New System.Windows.Forms.Padding(2, 2, 17, 2)
        Me.pnlLifeform2.Size = New System.Drawing.Size(347, 24)
        Me.pnlLifeform2.TabIndex = 2
        '
        'cboParentLifeform2
        '
        Me.cboParentLifeform2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cboParentLifeform2.Enabled = False
        Me.cboParentLifeform2.FormattingEnabled = True
        Me.cboParentLifeform2.Location = New System.Drawing.Point(95, 2)
        Me.cboParentLifeform2.Name = "cboParentLifeform2"
        Me.cboParentLifeform2.Size = New System.Drawing.Size(235, 21)
        Me.cboParentLifeform2.TabIndex = 1
        '
        'lblLifeform2
        '
        Me.lblLifeform2.Dock = System.Windows.Forms.DockStyle.Left
        Me.lblLifeform2.Location = New System.Drawing.Point(2, 2)
        Me.lblLifeform2.Name = "lblLifeform2"
        Me.lblLifeform2.Size = New System.Drawing.Size(93, 20)
        Me.lblLifeform2.TabIndex = 0
        Me.lblLifeform2.Text = "Lifeform 2:"
        Me.lblLifeform2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'pnlLifeform1
        '
        Me.pnlLifeform1.Controls.Add(Me.cboParentLifeform1)
        Me.pnlLifeform1.Controls.Add(Me.lblLifeform1)
        Me.pnlLifeform1.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlLifeform1.Location = New System.Drawing.Point(3, 40)
        Me.pnlLifeform1.Name = "pnlLifeform1"
        Me.pnlLifeform1.Padding = New System.Windows.Forms.Padding(2, 2, 17, 2)
        Me.pnlLifeform1.Size = New System.Drawing.Size(347, 24)
        Me.pnlLifeform1.TabIndex = 1
        '
        'cboParentLifeform1
        '
        Me.cboParentLifeform1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cboParentLifeform1.Enabled = False
        Me.cboParentLifeform1.FormattingEnabled = True
        Me.cboParentLifeform1.Location = New System.Drawing.Point(95, 2)
        Me.cboParentLifeform1.Name = "cboParentLifeform1"
        Me.cboParentLifeform1.Size = New System.Drawing.Size(235, 21)
        Me.cboParentLifeform1.TabIndex = 1
        '
        'lblLifeform1
        '
        Me.lblLifeform1.Dock = System.Windows.Forms.DockStyle.Left
        Me.lblLifeform1.Location = New System.Drawing.Point(2, 2)
        Me.lblLifeform1.Name = "lblLifeform1"
        Me.lblLifeform1.Size = New System.Drawing.Size(93, 20)
        Me.lblLifeform1.TabIndex = 0
        Me.lblLifeform1.Text = "Lifeform 1:"
        Me.lblLifeform1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'pnlPLANTSsymbol
        '
        Me.pnlPLANTSsymbol.Controls.Add(Me.txtParentSymbol)
        Me.pnlPLANTSsymbol.Controls.Add(Me.lblPLANTSsymbol)
        Me.pnlPLANTSsymbol.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlPLANTSsymbol.Location = New System.Drawing.Point(3, 16)
        Me.pnlPLANTSsymbol.Name = "pnlPLANTSsymbol"
        Me.pnlPLANTSsymbol.Padding = New System.Windows.Forms.Padding(2, 2, 17, 2)
        Me.pnlPLANTSsymbol.Size = New System.Drawing.Size(347, 24)
        Me.pnlPLANTSsymbol.TabIndex = 0
        '
        'txtParentSymbol
        '
        Me.txtParentSymbol.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtParentSymbol.Enabled = False
        Me.txtParentSymbol.Location = New System.Drawing.Point(95, 2)
        Me.txtParentSymbol.Name = "txtParentSymbol"
        Me.txtParentSymbol.Size = New System.Drawing.Size(235, 20)
        Me.txtParentSymbol.TabIndex = 1
        '
        'lblPLANTSsymbol
        '
        Me.lblPLANTSsymbol.Dock = System.Windows.Forms.DockStyle.Left
        Me.lblPLANTSsymbol.Location = New System.Drawing.Point(2, 2)
        Me.lblPLANTSsymbol.Name = "lblPLANTSsymbol"
        Me.lblPLANTSsymbol.Size = New System.Drawing.Size(93, 20)
        Me.lblPLANTSsymbol.TabIndex = 0
        Me.lblPLANTSsymbol.Text = "Symbol:"
        Me.lblPLANTSsymbol.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'gbxLocalCharacteristics
        '
        Me.gbxLocalCharacteristics.Controls.Add(Me.flpLocalCharacteristics)
        Me.gbxLocalCharacteristics.Controls.Add(Me.pnlPreferredLifeform)
        Me.gbxLocalCharacteristics.Controls.Add(Me.pnlLocalLifecycle)
        Me.gbxLocalCharacteristics.Controls.Add(Me.pnlLocalCommonName)
        Me.gbxLocalCharacteristics.Dock = System.Windows.Forms.DockStyle.Top
        Me.gbxLocalCharacteristics.Location = New System.Drawing.Point(4, 120)
        Me.gbxLocalCharacteristics.Name = "gbxLocalCharacteristics"
        Me.gbxLocalCharacteristics.Size = New System.Drawing.Size(353, 161)
        Me.gbxLocalCharacteristics.TabIndex = 1
        Me.gbxLocalCharacteristics.TabStop = False
        Me.gbxLocalCharacteristics.Text = "Local Characteristics"
        '
        'flpLocalCharacteristics
        '
        Me.flpLocalCharacteristics.BackColor = System.Drawing.Color.White
        Me.flpLocalCharacteristics.Controls.Add(Me.chkLocalUserAdded)
        Me.flpLocalCharacteristics.Controls.Add(Me.chkLocalInvasive)
        Me.flpLocalCharacteristics.Controls.Add(Me.chkLocaConcern)
        Me.flpLocalCharacteristics.Controls.Add(Me.chkLocaNativity)
        Me.flpLocalCharacteristics.Controls.Add(Me.chkLocaCultural)
        Me.flpLocalCharacteristics.Controls.Add(Me.chkLocaRetired)
        Me.flpLocalCharacteristics.Dock = System.Windows.Forms.DockStyle.Fill
        Me.flpLocalCharacteristics.Location = New System.Drawing.Point(3, 88)
        Me.flpLocalCharacteristics.Name = "flpLocalCharacteristics"
        Me.flpLocalCharacteristics.Size = New System.Drawing.Size(347, 70)
        Me.flpLocalCharacteristics.TabIndex = 3
        '
        'chkLocalUserAdded
        '
        Me.chkLocalUserAdded.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.chkLocalUserAdded.Enabled = False
        Me.chkLocalUserAdded.Location = New System.Drawing.Point(3, 3)
        Me.chkLocalUserAdded.Name = "chkLocalUserAdded"
        Me.chkLocalUserAdded.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.chkLocalUserAdded.Size = New System.Drawing.Size(85, 16)
        Me.chkLocalUserAdded.TabIndex = 0
        Me.chkLocalUserAdded.Text = "User Added:"
        Me.chkLocalUserAdded.UseVisualStyleBackColor = True
        '
        'chkLocalInvasive
        '
        Me.chkLocalInvasive.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.chkLocalInvasive.Location = New System.Drawing.Point(94, 3)
        Me.chkLocalInvasive.Name = "chkLocalInvasive"
        Me.chkLocalInvasive.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.chkLocalInvasive.Size = New System.Drawing.Size(85, 16)
        Me.chkLocalInvasive.TabIndex = 1
        Me.chkLocalInvasive.Text = "Invasive:"
        Me.chkLocalInvasive.UseVisualStyleBackColor = True
        '
        'chkLocaConcern
        '
        Me.chkLocaConcern.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.chkLocaConcern.Location = New System.Drawing.Point(185, 3)
        Me.chkLocaConcern.Name = "chkLocaConcern"
        Me.chkLocaConcern.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.chkLocaConcern.Size = New System.Drawing.Size(85, 16)
        Me.chkLocaConcern.TabIndex = 2
        Me.chkLocaConcern.Text = "Of Concern:"
        Me.chkLocaConcern.UseVisualStyleBackColor = True
        '
        'chkLocaNativity
        '
        Me.chkLocaNativity.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.chkLocaNativity.Location = New System.Drawing.Point(3, 25)
        Me.chkLocaNativity.Name = "chkLocaNativity"
        Me.chkLocaNativity.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.chkLocaNativity.Size = New System.Drawing.Size(85, 16)
        Me.chkLocaNativity.TabIndex = 3
        Me.chkLocaNativity.Text = "Native:"
        Me.chkLocaNativity.UseVisualStyleBackColor = True
        '
        'chkLocaCultural
        '
        Me.chkLocaCultural.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.chkLocaCultural.Location = New System.Drawing.Point(94, 25)
        Me.chkLocaCultural.Name = "chkLocaCultural"
        Me.chkLocaCultural.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.chkLocaCultural.Size = New System.Drawing.Size(85, 16)
        Me.chkLocaCultural.TabIndex = 4
        Me.chkLocaCultural.Text = "Cultural:"
        Me.chkLocaCultural.UseVisualStyleBackColor = True
        '
        'chkLocaRetired
        '
        Me.chkLocaRetired.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.chkLocaRetired.Enabled = False
        Me.chkLocaRetired.Location = New System.Drawing.Point(185, 25)
        Me.chkLocaRetired.Name = "chkLocaRetired"
        Me.chkLocaRetired.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.chkLocaRetired.Size = New System.Drawing.Size(85, 16)
        Me.chkLocaRetired.TabIndex = 5
        Me.chkLocaRetired.Text = "Retired:"
        Me.chkLocaRetired.UseVisualStyleBackColor = True
        '
        'pnlPreferredLifeform
        '
        Me.pnlPreferredLifeform.Controls.Add(Me.cboLocalPreferredLifeform)
        Me.pnlPreferredLifeform.Controls.Add(Me.lblPreferredLifeform)
        Me.pnlPreferredLifeform.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlPreferredLifeform.Location = New System.Drawing.Point(3, 64)
        Me.pnlPreferredLifeform.Name = "pnlPreferredLifeform"
        Me.pnlPreferredLifeform.Padding = New System.Windows.Forms.Padding(2, 2, 17, 2)
        Me.pnlPreferredLifeform.Size = New System.Drawing.Size(347, 24)
        Me.pnlPreferredLifeform.TabIndex = 2
        '
        'cboLocalPreferredLifeform
        '
        Me.cboLocalPreferredLifeform.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cboLocalPreferredLifeform.FormattingEnabled = True
        Me.cboLocalPreferredLifeform.Location = New System.Drawing.Point(95, 2)
        Me.cboLocalPreferredLifeform.Name = "cboLocalPreferredLifeform"
        Me.cboLocalPreferredLifeform.Size = New System.Drawing.Size(235, 21)
        Me.cboLocalPreferredLifeform.TabIndex = 0
        '
        'lblPreferredLifeform
        '
        Me.lblPreferredLifeform.Dock = System.Windows.Forms.DockStyle.Left
        Me.lblPreferredLifeform.Location = New System.Drawing.Point(2, 2)
        Me.lblPreferredLifeform.Name = "lblPreferredLifeform"
        Me.lblPreferredLifeform.Size = New System.Drawing.Size(93, 20)
        Me.lblPreferredLifeform.TabIndex = 0
        Me.lblPreferredLifeform.Text = "Preferred Lifeform:"
        Me.lblPreferredLifeform.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'pnlLocalLifecycle
        '
        Me.pnlLocalLifecycle.Controls.Add(Me.cboLocalLifecycle)
        Me.pnlLocalLifecycle.Controls.Add(Me.lblLocalLifecycle)
        Me.pnlLocalLifecycle.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlLocalLifecycle.Location = New System.Drawing.Point(3, 40)
        Me.pnlLocalLifecycle.Name = "pnlLocalLifecycle"
        Me.pnlLocalLifecycle.Padding = New System.Windows.Forms.Padding(2, 2, 17, 2)
        Me.pnlLocalLifecycle.Size = New System.Drawing.Size(347, 24)
        Me.pnlLocalLifecycle.TabIndex = 1
        '
        'cboLocalLifecycle
        '
        Me.cboLocalLifecycle.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cboLocalLifecycle.FormattingEnabled = True
        Me.cboLocalLifecycle.Location = New System.Drawing.Point(95, 2)
        Me.cboLocalLifecycle.Name = "cboLocalLifecycle"
        Me.cboLocalLifecycle.Size = New System.Drawing.Size(235, 21)
        Me.cboLocalLifecycle.TabIndex = 0
        '
        'lblLocalLifecycle
        '
        Me.lblLocalLifecycle.Dock = System.Windows.Forms.DockStyle.Left
        Me.lblLocalLifecycle.Location = New System.Drawing.Point(2, 2)
        Me.lblLocalLifecycle.Name = "lblLocalLifecycle"
        Me.lblLocalLifecycle.Size = New System.Drawing.Size(93, 20)
        Me.lblLocalLifecycle.TabIndex = 0
        Me.lblLocalLifecycle.Text = "Lifecycle:"
        Me.lblLocalLifecycle.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'pnlLocalCommonName
        '
        Me.pnlLocalCommonName.Controls.Add(Me.txtLocalCommonName)
        Me.pnlLocalCommonName.Controls.Add(Me.lblLocalCommonName)
        Me.pnlLocalCommonName.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlLocalCommonName.Location = New System.Drawing.Point(3, 16)
        Me.pnlLocalCommonName.Name = "pnlLocalCommonName"
        Me.pnlLocalCommonName.Padding = New System.Windows.Forms.Padding(2, 2, 17, 2)
        Me.pnlLocalCommonName.Size = New System.Drawing.Size(347, 24)
        Me.pnlLocalCommonName.TabIndex = 0
        '
        'txtLocalCommonName
        '
        Me.txtLocalCommonName.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtLocalCommonName.Location = New System.Drawing.Point(95, 2)
        Me.txtLocalCommonName.Name = "txtLocalCommonName"
        Me.txtLocalCommonName.Size = New System.Drawing.Size(235, 20)
        Me.txtLocalCommonName.TabIndex = 0
        '
        'lblLocalCommonName
        '
        Me.lblLocalCommonName.Dock = System.Windows.Forms.DockStyle.Left
        Me.lblLocalCommonName.Location = New System.Drawing.Point(2, 2)
        Me.lblLocalCommonName.Name = "lblLocalCommonName"
        Me.lblLocalCommonName.Size = New System.Drawing.Size(93, 20)
        Me.lblLocalCommonName.TabIndex = 0
        Me.lblLocalCommonName.Text = "Common Name:"
        Me.lblLocalCommonName.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'gbxTaxonomy
        '
        Me.gbxTaxonomy.Controls.Add(Me.pnlCommonName)
        Me.gbxTaxonomy.Controls.Add(Me.pnlGenus)
        Me.gbxTaxonomy.Controls.Add(Me.pnlFamily)
        Me.gbxTaxonomy.Controls.Add(Me.pnlScientificName)
        Me.gbxTaxonomy.Dock = System.Windows.Forms.DockStyle.Top
        Me.gbxTaxonomy.Location = New System.Drawing.Point(4, 4)
        Me.gbxTaxonomy.Name = "gbxTaxonomy"
        Me.gbxTaxonomy.Size = New System.Drawing.Size(353, 116)
        Me.gbxTaxonomy.TabIndex = 0
        Me.gbxTaxonomy.TabStop = False
        Me.gbxTaxonomy.Text = "Taxonomy"
        '
        'pnlCommonName
        '
        Me.pnlCommonName.Controls.Add(Me.txtParentCommonName)
        Me.pnlCommonName.Controls.Add(Me.lblCommonName)
        Me.pnlCommonName.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlCommonName.Location = New System.Drawing.Point(3, 88)
        Me.pnlCommonName.Name = "pnlCommonName"
        Me.pnlCommonName.Padding = New System.Windows.Forms.Padding(2, 2, 17, 2)
        Me.pnlCommonName.Size = New System.Drawing.Size(347, 24)
        Me.pnlCommonName.TabIndex = 3
        '
        'txtParentCommonName
        '
        Me.txtParentCommonName.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtParentCommonName.Enabled = False
        Me.txtParentCommonName.Location = New System.Drawing.Point(95, 2)
        Me.txtParentCommonName.Name = "txtParentCommonName"
        Me.txtParentCommonName.Size = New System.Drawing.Size(235, 20)
        Me.txtParentCommonName.TabIndex = 2
        '
        'lblCommonName
        '
        Me.lblCommonName.Dock = System.Windows.Forms.DockStyle.Left
        Me.lblCommonName.Location = New System.Drawing.Point(2, 2)
        Me.lblCommonName.Name = "lblCommonName"
        Me.lblCommonName.Size = New System.Drawing.Size(93, 20)
        Me.lblCommonName.TabIndex = 0
        Me.lblCommonName.Text = "Common Name:"
        Me.lblCommonName.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'pnlGenus
        '
        Me.pnlGenus.Controls.Add(Me.txtParentGenus)
        Me.pnlGenus.Controls.Add(Me.lblGenus)
        Me.pnlGenus.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlGenus.Location = New System.Drawing.Point(3, 64)
        Me.pnlGenus.Name = "pnlGenus"
        Me.pnlGenus.Padding = New System.Windows.Forms.Padding(2, 2, 17, 2)
        Me.pnlGenus.Size = New System.Drawing.Size(347, 24)
        Me.pnlGenus.TabIndex = 2
        '
        'txtParentGenus
        '
        Me.txtParentGenus.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtParentGenus.Enabled = False
        Me.txtParentGenus.Location = New System.Drawing.Point(95, 2)
        Me.txtParentGenus.Name = "txtParentGenus"
        Me.txtParentGenus.Size = New System.Drawing.Size(235, 20)
        Me.txtParentGenus.TabIndex = 1
        '
        'lblGenus
        '
        Me.lblGenus.Dock = System.Windows.Forms.DockStyle.Left
        Me.lblGenus.Location = New System.Drawing.Point(2, 2)
        Me.lblGenus.Name = "lblGenus"
        Me.lblGenus.Size = New System.Drawing.Size(93, 20)
        Me.lblGenus.TabIndex = 0
        Me.lblGenus.Text = "Genus:"
        Me.lblGenus.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'pnlFamily
        '
        Me.pnlFamily.Controls.Add(Me.txtParentFamily)
        Me.pnlFamily.Controls.Add(Me.lblFamily)
        Me.pnlFamily.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlFamily.Location = New System.Drawing.Point(3, 40)
        Me.pnlFamily.Name = "pnlFamily"
        Me.pnlFamily.Padding = New System.Windows.Forms.Padding(2, 2, 17, 2)
        Me.pnlFamily.Size = New System.Drawing.Size(347, 24)
        Me.pnlFamily.TabIndex = 1
        '
        'txtParentFamily
        '
        Me.txtParentFamily.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtParentFamily.Enabled = False
        Me.txtParentFamily.Location = New System.Drawing.Point(95, 2)
        Me.txtParentFamily.Name = "txtParentFamily"
        Me.txtParentFamily.Size = New System.Drawing.Size(235, 20)
        Me.txtParentFamily.TabIndex = 1
        '
        'lblFamily
        '
        Me.lblFamily.Dock = System.Windows.Forms.DockStyle.Left
        Me.lblFamily.Location = New System.Drawing.Point(2, 2)
        Me.lblFamily.Name = "lblFamily"
        Me.lblFamily.Size = New System.Drawing.Size(93, 20)
        Me.lblFamily.TabIndex = 0
        Me.lblFamily.Text = "Family:"
        Me.lblFamily.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'pnlScientificName
        '
        Me.pnlScientificName.Controls.Add(Me.txtParentScientificName)
        Me.pnlScientificName.Controls.Add(Me.lblScientificName)
        Me.pnlScientificName.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlScientificName.Location = New System.Drawing.Point(3, 16)
        Me.pnlScientificName.Name = "pnlScientificName"
        Me.pnlScientificName.Padding = New System.Windows.Forms.Padding(2, 2, 17, 2)
        Me.pnlScientificName.Size = New System.Drawing.Size(347, 24)
        Me.pnlScientificName.TabIndex = 0
        '
        'txtParentScientificName
        '
        Me.txtParentScientificName.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtParentScientificName.Enabled = False
        Me.txtParentScientificName.Location = New System.Drawing.Point(95, 2)
        Me.txtParentScientificName.Name = "txtParentScientificName"
        Me.txtParentScientificName.Size = New System.Drawing.Size(235, 20)
        Me.txtParentScientificName.TabIndex = 1
        '
        'lblScientificName
        '
        Me.lblScientificName.Dock = System.Windows.Forms.DockStyle.Left
        Me.lblScientificName.Location = New System.Drawing.Point(2, 2)
        Me.lblScientificName.Name = "lblScientificName"
        Me.lblScientificName.Size = New System.Drawing.Size(93, 20)
        Me.lblScientificName.TabIndex = 0
        Me.lblScientificName.Text = "Scientific Name:"
        Me.lblScientificName.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'hdcIndentity
        '
        Me.hdcIndentity.Controls.Add(Me.gbxCodes)
        Me.hdcIndentity.Dock = System.Windows.Forms.DockStyle.Top
        Me.hdcIndentity.HeaderFont = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold)
        Me.hdcIndentity.HeaderStyle = TD.Eyefinder.HeaderStyle.Very_Big
        Me.hdcIndentity.Location = New System.Drawing.Point(0, 19)
        Me.hdcIndentity.Name = "hdcIndentity"
        Me.hdcIndentity.Size = New System.Drawing.Size(382, 90)
        Me.hdcIndentity.TabIndex = 0
        Me.hdcIndentity.Text = "Identity"
        '
        'gbxCodes
        '
        Me.gbxCodes.Controls.Add(Me.pnlITIS_TSN)
        Me.gbxCodes.Controls.Add(Me.pnlSymbol)
        Me.gbxCodes.Dock = System.Windows.Forms.DockStyle.Top
        Me.gbxCodes.Location = New System.Drawing.Point(0, 19)
        Me.gbxCodes.Name = "gbxCodes"
        Me.gbxCodes.Size = New System.Drawing.Size(382, 68)
        Me.gbxCodes.TabIndex = 1
        Me.gbxCodes.TabStop = False
        Me.gbxCodes.Text = "Codes"
        '
        'pnlITIS_TSN
        '
        Me.pnlITIS_TSN.Controls.Add(Me.txtParentITIS_TSN)
        Me.pnlITIS_TSN.Controls.Add(Me.lblITIS_TSN)
        Me.pnlITIS_TSN.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlITIS_TSN.Location = New System.Drawing.Point(3, 40)
        Me.pnlITIS_TSN.Name = "pnlITIS_TSN"
        Me.pnlITIS_TSN.Padding = New System.Windows.Forms.Padding(2, 2, 17, 2)
        Me.pnlITIS_TSN.Size = New System.Drawing.Size(376, 24)
        Me.pnlITIS_TSN.TabIndex = 2
        '
        'txtParentITIS_TSN
        '
        Me.txtParentITIS_TSN.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtParentITIS_TSN.Enabled = False
        Me.txtParentITIS_TSN.Location = New System.Drawing.Point(95, 2)
        Me.txtParentITIS_TSN.Name = "txtParentITIS_TSN"
        Me.txtParentITIS_TSN.Size = New System.Drawing.Size(264, 20)
        Me.txtParentITIS_TSN.TabIndex = 1
        '
        'lblITIS_TSN
        '
        Me.lblITIS_TSN.Dock = System.Windows.Forms.DockStyle.Left
        Me.lblITIS_TSN.Location = New System.Drawing.Point(2, 2)
        Me.lblITIS_TSN.Name = "lblITIS_TSN"
        Me.lblITIS_TSN.Size = New System.Drawing.Size(93, 20)
        Me.lblITIS_TSN.TabIndex = 0
        Me.lblITIS_TSN.Text = "ITIS TSN:"
        Me.lblITIS_TSN.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'pnlSymbol
        '
        Me.pnlSymbol.Controls.Add(Me.txtLocalSymbol)
        Me.pnlSymbol.Controls.Add(Me.lblSymbol)
        Me.pnlSymbol.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlSymbol.Location = New System.Drawing.Point(3, 16)
        Me.pnlSymbol.Name = "pnlSymbol"
        Me.pnlSymbol.Padding = New System.Windows.Forms.Padding(2, 2, 17, 2)
        Me.pnlSymbol.Size = New System.Drawing.Size(376, 24)
        Me.pnlSymbol.TabIndex = 0
        '
        'txtLocalSymbol
        '
        Me.txtLocalSymbol.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtLocalSymbol.Location = New System.Drawing.Point(95, 2)
        Me.txtLocalSymbol.Name = "txtLocalSymbol"
        Me.txtLocalSymbol.Size = New System.Drawing.Size(264, 20)
        Me.txtLocalSymbol.TabIndex = 1
        '
        'lblSymbol
        '
        Me.lblSymbol.Dock = System.Windows.Forms.DockStyle.Left
        Me.lblSymbol.Location = New System.Drawing.Point(2, 2)
        Me.lblSymbol.Name = "lblSymbol"
        Me.lblSymbol.Size = New System.Drawing.Size(93, 20)
        Me.lblSymbol.TabIndex = 0
        Me.lblSymbol.Text = "Local Symbol:"
        Me.lblSymbol.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LocalSpeciesErrorProvider
        '
        Me.LocalSpeciesErrorProvider.ContainerControl = Me
        '
        'LocalSpecies_Builder
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.Controls.Add(Me.spltGrid_Detail)
        Me.Name = "LocalSpecies_Builder"
        Me.Size = New System.Drawing.Size(926, 1024)
        Me.spltGrid_Detail.Panel1.ResumeLayout(False)
        Me.spltGrid_Detail.Panel2.ResumeLayout(False)
        Me.spltGrid_Detail.ResumeLayout(False)
        CType(Me.dtgLocalSpecies, System.ComponentModel.ISupportInitialize).EndInit()
        Me.hdrSpeciesDetail.ResumeLayout(False)
        Me.hdcProperties.ResumeLayout(False)
        Me.pnlProperties.ResumeLayout(False)
        Me.gbxComment.ResumeLayout(False)
        Me.gbxComment.PerformLayout()
        Me.gbxDescription.ResumeLayout(False)
        Me.gbxDescription.PerformLayout()
        Me.gbxUserVariables.ResumeLayout(False)
        Me.pnlUV3.ResumeLayout(False)
        Me.pnlUV3.PerformLayout()
        Me.pnlUV2.ResumeLayout(False)
        Me.pnlUV2.PerformLayout()
        Me.pnlUV1.ResumeLayout(False)
        Me.pnlUV1.PerformLayout()
        Me.gbxPLANTScharacteristics.ResumeLayout(False)
        Me.pnlPreferredName.ResumeLayout(False)
        Me.pnlNotBiological.ResumeLayout(False)
        Me.pnlNative.ResumeLayout(False)
        Me.pnlPLANTSlifecycle.ResumeLayout(False)
        Me.pnlPLANTSlifecycle.PerformLayout()
        Me.pnlLifeform3.ResumeLayout(False)
        Me.pnlLifeform2.ResumeLayout(False)
        Me.pnlLifeform1.ResumeLayout(False)
        Me.pnlPLANTSsymbol.ResumeLayout(False)
        Me.pnlPLANTSsymbol.PerformLayout()
        Me.gbxLocalCharacteristics.ResumeLayout(False)
        Me.flpLocalCharacteristics.ResumeLayout(False)
        Me.pnlPreferredLifeform.ResumeLayout(False)
        Me.pnlLocalLifecycle.ResumeLayout(False)
        Me.pnlLocalCommonName.ResumeLayout(False)
        Me.pnlLocalCommonName.PerformLayout()
        Me.gbxTaxonomy.ResumeLayout(False)
        Me.pnlCommonName.ResumeLayout(False)
        Me.pnlCommonName.PerformLayout()
        Me.pnlGenus.ResumeLayout(False)
        Me.pnlGenus.PerformLayout()
        Me.pnlFamily.ResumeLayout(False)
        Me.pnlFamily.PerformLayout()
        Me.pnlScientificName.ResumeLayout(False)
        Me.pnlScientificName.PerformLayout()
        Me.hdcIndentity.ResumeLayout(False)
        Me.gbxCodes.ResumeLayout(False)
        Me.pnlITIS_TSN.ResumeLayout(False)
        Me.pnlITIS_TSN.PerformLayout()
        Me.pnlSymbol.ResumeLayout(False)
        Me.pnlSymbol.PerformLayout()
        CType(Me.LocalSpeciesBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LocalSpeciesErrorProvider, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.AuxSpeciesBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents spltGrid_Detail As System.Windows.Forms.SplitContainer
    Friend WithEvents hdrSpeciesDetail As TD.Eyefinder.HeaderControl
    Friend WithEvents dtgLocalSpecies As System.Windows.Forms.DataGridView
    Friend WithEvents LocalSpeciesBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents hdcIndentity As TD.Eyefinder.HeaderControl
    Friend WithEvents gbxCodes As System.Windows.Forms.GroupBox
    Friend WithEvents pnlITIS_TSN As System.Windows.Forms.Panel
    Friend WithEvents txtParentITIS_TSN As System.Windows.Forms.TextBox
    Friend WithEvents lblITIS_TSN As System.Windows.Forms.Label
    Friend WithEvents pnlSymbol As System.Windows.Forms.Panel
    Friend WithEvents txtLocalSymbol As System.Windows.Forms.TextBox
    Friend WithEvents lblSymbol As System.Windows.Forms.Label
    Friend WithEvents hdcProperties As TD.Eyefinder.HeaderControl
    Friend WithEvents pnlProperties As System.Windows.Forms.Panel
    Friend WithEvents gbxComment As System.Windows.Forms.GroupBox
    Friend WithEvents txtLocalComment As System.Windows.Forms.TextBox
    Friend WithEvents gbxDescription As System.Windows.Forms.GroupBox
    Friend WithEvents gbxUserVariables As System.Windows.Forms.GroupBox
    Friend WithEvents gbxPLANTScharacteristics As System.Windows.Forms.GroupBox
    Friend WithEvents chkParentNativity As System.Windows.Forms.CheckBox
    Friend WithEvents chkParentNotBiological As System.Windows.Forms.CheckBox
    Friend WithEvents pnlPLANTSlifecycle As System.Windows.Forms.Panel
    Friend WithEvents lblPLANTSlifecycle As System.Windows.Forms.Label
    Friend WithEvents pnlLifeform3 As System.Windows.Forms.Panel
    Friend WithEvents lblLifeform3 As System.Windows.Forms.Label
    Friend WithEvents pnlLifeform2 As System.Windows.Forms.Panel
    Friend WithEvents lblLifeform2 As System.Windows.Forms.Label
    Friend WithEvents pnlLifeform1 As System.Windows.Forms.Panel
    Friend WithEvents lblLifeform1 As System.Windows.Forms.Label
    Friend WithEvents gbxLocalCharacteristics As System.Windows.Forms.GroupBox
    Friend WithEvents flpLocalCharacteristics As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents chkLocalUserAdded As System.Windows.Forms.CheckBox
    Friend WithEvents chkLocalInvasive As System.Windows.Forms.CheckBox
    Friend WithEvents chkLocaConcern As System.Windows.Forms.CheckBox
    Friend WithEvents chkLocaNativity As System.Windows.Forms.CheckBox
    Friend WithEvents chkLocaCultural As System.Windows.Forms.CheckBox
    Friend WithEvents chkLocaRetired As System.Windows.Forms.CheckBox
    Friend WithEvents pnlPreferredLifeform As System.Windows.Forms.Panel
    Friend WithEvents cboLocalPreferredLifeform As System.Windows.Forms.ComboBox
    Friend WithEvents lblPreferredLifeform As System.Windows.Forms.Label
    Friend WithEvents pnlLocalLifecycle As System.Windows.Forms.Panel
    Friend WithEvents cboLocalLifecycle As System.Windows.Forms.ComboBox
    Friend WithEvents lblLocalLifecycle As System.Windows.Forms.Label
    Friend WithEvents pnlLocalCommonName As System.Windows.Forms.Panel
    Friend WithEvents txtLocalCommonName As System.Windows.Forms.TextBox
    Friend WithEvents lblLocalCommonName As System.Windows.Forms.Label
    Friend WithEvents txtLocalDescription As System.Windows.Forms.TextBox
    Friend WithEvents pnlUV3 As System.Windows.Forms.Panel
    Friend WithEvents txtLocalUV3 As System.Windows.Forms.TextBox
    Friend WithEvents lblUV3 As System.Windows.Forms.Label
    Friend WithEvents pnlUV2 As System.Windows.Forms.Panel
    Friend WithEvents txtLocalUV2 As System.Windows.Forms.TextBox
    Friend WithEvents lblUV2 As System.Windows.Forms.Label
    Friend WithEvents pnlUV1 As System.Windows.Forms.Panel
    Friend WithEvents txtLocalUV1 As System.Windows.Forms.TextBox
    Friend WithEvents lblUV1 As System.Windows.Forms.Label
    Friend WithEvents pnlNotBiological As System.Windows.Forms.Panel
    Friend WithEvents lblNotBiological As System.Windows.Forms.Label
    Friend WithEvents pnlNative As System.Windows.Forms.Panel
    Friend WithEvents lblPLANTSNativity As System.Windows.Forms.Label
    Friend WithEvents LocalSpeciesErrorProvider As System.Windows.Forms.ErrorProvider
    Friend WithEvents pnlPreferredName As System.Windows.Forms.Panel
    Friend WithEvents chkParentPreferredName As System.Windows.Forms.CheckBox
    Friend WithEvents lblPreferredName As System.Windows.Forms.Label
    Friend WithEvents pnlPLANTSsymbol As System.Windows.Forms.Panel
    Friend WithEvents txtParentSymbol As System.Windows.Forms.TextBox
    Friend WithEvents lblPLANTSsymbol As System.Windows.Forms.Label
    Friend WithEvents gbxTaxonomy As System.Windows.Forms.GroupBox
    Friend WithEvents pnlCommonName As System.Windows.Forms.Panel
    Friend WithEvents lblCommonName As System.Windows.Forms.Label
    Friend WithEvents pnlGenus As System.Windows.Forms.Panel
    Friend WithEvents txtParentGenus As System.Windows.Forms.TextBox
    Friend WithEvents lblGenus As System.Windows.Forms.Label
    Friend WithEvents pnlFamily As System.Windows.Forms.Panel
    Friend WithEvents txtParentFamily As System.Windows.Forms.TextBox
    Friend WithEvents lblFamily As System.Windows.Forms.Label
    Friend WithEvents pnlScientificName As System.Windows.Forms.Panel
    Friend WithEvents txtParentScientificName As System.Windows.Forms.TextBox
    Friend WithEvents lblScientificName As System.Windows.Forms.Label
    Friend WithEvents cboParentLifeform3 As System.Windows.Forms.ComboBox
    Friend WithEvents cboParentLifeform2 As System.Windows.Forms.ComboBox
    Friend WithEvents cboParentLifeform1 As System.Windows.Forms.ComboBox
    Friend WithEvents txtParentCommonName As System.Windows.Forms.TextBox
    Friend WithEvents AuxSpeciesBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents txtParentLifecycle As System.Windows.Forms.TextBox

End Class
End Namespace
