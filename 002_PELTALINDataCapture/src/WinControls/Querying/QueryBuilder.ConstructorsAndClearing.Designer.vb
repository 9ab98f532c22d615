Namespace WinControls.Querying
Partial Class QueryBuilder
    Inherits System.Windows.Forms.UserControl

    Friend WithEvents radSEUV1GroupBy As System.Windows.Forms.RadioButton
    Friend WithEvents radSEBurnUnitGroupBy As System.Windows.Forms.RadioButton
    Friend WithEvents radSEDefaultMonStatusGroupBy As System.Windows.Forms.RadioButton
    Friend WithEvents radSEUV3GroupBy As System.Windows.Forms.RadioButton
    Friend WithEvents radSEUV2GroupBy As System.Windows.Forms.RadioButton
    Friend WithEvents gbxMacroplotName As System.Windows.Forms.GroupBox
    Friend WithEvents gbxMethod As System.Windows.Forms.GroupBox

    Public Sub New()
        InitializeComponent()
        Try
            FillFilterControls()
            FillMoreFieldsCheckedLists()
            BindClassifyControls()
            disableItAll()
        Catch ex As Exception
            PELTALIN.ErrorModule.ExceptionHandling.LogExceptionInFormNew(ex, False)
        End Try
    End Sub

    Public Sub New(ByRef detail As TD.SandBar.ComboBoxItem)
        _cboQueryFiles = detail
        InitializeComponent()
        Try
            FillFilterControls()
            FillMoreFieldsCheckedLists()
            BindClassifyControls()
            disableItAll()
        Catch ex As Exception
            PELTALIN.ErrorModule.ExceptionHandling.LogExceptionInFormNew(ex, False)
        End Try
    End Sub

    Public Sub New(ByRef detail As TD.SandBar.ComboBoxItem, ByVal ProjectUnitDataRow As PELTALIN.DataAccessModule.PELTALINDataAccess.PELTALINDataSet.ProjectUnitRow)
        _cboQueryFiles = detail
        InitializeComponent()
        Try
            _ProjectUnitRow = ProjectUnitDataRow
            FillFilterControls()
            FillMoreFieldsCheckedLists()
            BindClassifyControls()
            disableItAll()
        Catch ex As Exception
            PELTALIN.ErrorModule.ExceptionHandling.LogExceptionInFormNew(ex, False)
        End Try
    End Sub

    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        _IsLoaded = False
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    Private Sub QueryBuilder_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ClearAll()
            _IsLoaded = True
        Catch ex As Exception
            PELTALIN.ErrorModule.ExceptionHandling.LogExceptionInFormLoad(ex, False)
        End Try
    End Sub

    Private Sub tabcQueryBuilder_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tabcQueryBuilder.SelectedIndexChanged
        Try
            Cursor.Current = Cursors.WaitCursor
            Cursor.Current = Cursors.Default
        Catch ex As Exception
            PELTALIN.ErrorModule.ExceptionHandling.LogExceptionInHandler(ex, False)
        End Try
    End Sub

    Public Sub clear()
        Dim wasLoaded As Boolean = _IsLoaded
        Try
            If _IsLoaded Then
                _IsLoaded = False
                Cursor.Current = Cursors.WaitCursor
                ClearMost()
                _SpeciesAttributeDataColumnName = GetSpeciesColumnName()
                HandlePlotChanges()
                FilterClassifyControls()
                FillMoreFieldsComboBoxes()
                BindGroupByControls()
                _IsLoaded = wasLoaded
                ReloadDataGrid()
                Cursor.Current = Cursors.Default
            End If
        Catch ex As Exception
            PELTALIN.ErrorModule.ExceptionHandling.LogExceptionInFunction(ex, False)
        Finally
            If wasLoaded Then
                _IsLoaded = wasLoaded
                Cursor.Current = Cursors.Default
            End If
        End Try
    End Sub

    Public Function GetProtocolGUID() As Guid
        Dim protocolGuid As Guid
        If cboProtocol.SelectedItem IsNot Nothing Then
            protocolGuid = CType(CType(cboProtocol.SelectedItem, DataRowView).Row, PELTALIN.DataAccessModule.ProtocolManagerDataAccess.PMDataSet.ProtocolRow).Protocol_GUID
        Else
            protocolGuid = Nothing
        End If
        Return protocolGuid
    End Function

    Public Function GetMethodGUID() As Guid
        Dim methodGuid As Guid
        If lstFilterMethod_Method.SelectedItem IsNot Nothing Then
            methodGuid = CType(CType(lstFilterMethod_Method.SelectedItem, DataRowView).Row, PELTALIN.DataAccessModule.ProtocolManagerDataAccess.PMDataSet.MethodRow).Method_GUID
        Else
            methodGuid = Nothing
        End If
        Return methodGuid
    End Function

    Public Sub SaveGridDataInFile()
        Dim saveDialog As New SaveFileDialog()
        Dim columnIndex As Integer = 0
        Dim rowIndex As Integer = 0
        Dim line As New System.Text.StringBuilder()
        Dim cellText As String
        Dim lifeforms As New Dictionary(Of String, String)
        Try
            saveDialog.FileName = lstFilterMethod_Method.Text & "_XPT.csv"
            saveDialog.Filter = "comma-delimited (*.csv)|*.csv"
            saveDialog.InitialDirectory = ""
            If Not saveDialog.ShowDialog() = DialogResult.OK Then
                Exit Sub
            End If
            With lifeforms
                .Add("cccd18e7-c944-4e0b-aaaa-045d07315cfa", "Tree")
                .Add("76b6ae9f-2c8e-4e2f-9a6b-1fac9d7bfa04", "Fern")
                .Add("e2463eb2-64a4-44c6-8936-24247faaba8b", "Forb/Herb")
                .Add("f50f7618-1379-428b-bece-570d0431d98e", "Graminoid")
                .Add("d33fcacc-5156-49a4-809c-777a6fba80f2", "Unknown")
                .Add("1325589e-0220-482f-9b5c-802c0600295b", "Lichenous")
                .Add("6f7216fc-6ac1-4d5c-8f86-a29990650586", "Subshrub")
                .Add("617dee84-d2de-4160-bd52-a2ecfe10d356", "Shrub")
                .Add("590744e8-1e38-4c91-aac3-bdf5a04a9380", "Undefined")
                .Add(_NonVascularGUID, "Nonvascular")
                .Add("79a69e67-ead2-4d97-8f4f-ded5871141ec", "Grass-like")
                .Add("c428ce6c-fa8e-4f5f-acda-e425f9b023e0", "Vine")
            End With
            FileOpen(1, saveDialog.FileName, OpenMode.Output)
            For columnIndex = 0 To dtgFilter.ColumnCount - 1
                If dtgFilter.Columns(columnIndex).Visible Then
                    line.Append(dtgFilter.Columns(columnIndex).HeaderText & ",")
                End If
            Next
            PrintLine(1, line.ToString())
            For rowIndex = 0 To dtgFilter.Rows.Count - 1
                line = New System.Text.StringBuilder()
                For columnIndex = 0 To dtgFilter.Columns.Count - 1
                    If dtgFilter.Columns(columnIndex).Visible Then
                        If Not TypeOf dtgFilter.Rows(rowIndex).Cells(columnIndex).Value Is DBNull Then
                            If dtgFilter.Columns(columnIndex).HeaderText = "Preferred Lifeform" Or dtgFilter.Columns(columnIndex).HeaderText = "Default Lifeform" Then
                                If lifeforms.Keys.Contains(dtgFilter.Rows(rowIndex).Cells(columnIndex).Value.ToString()) Then
                                    cellText = lifeforms(dtgFilter.Rows(rowIndex).Cells(columnIndex).Value.ToString())
                                    line.Append(cellText & ",")
                                ElseIf lifeforms.Values.Contains(dtgFilter.Rows(rowIndex).Cells(columnIndex).Value.ToString()) Then
                                    cellText = dtgFilter.Rows(rowIndex).Cells(columnIndex).Value.ToString()
                                    line.Append(cellText & ",")
                                Else
                                    line.Append(",")
                                End If
                            Else
                                cellText = dtgFilter.Rows(rowIndex).Cells(columnIndex).Value.ToString()
                                cellText = cellText.Replace(",", ";")
                                cellText = cellText.Replace(vbLf, " ")
                                line.Append(cellText & ",")
                            End If
                        Else
                            line.Append(",")
                        End If
                    End If
                Next
                PrintLine(1, line.ToString())
            Next
            FileClose(1)
        Catch ex As Exception
            PELTALIN.ErrorModule.ExceptionHandling.LogExceptionInFunction(ex, False)
        Finally
            FileClose(1)
        End Try
    End Sub

    Private Sub ClearAll()
        Try
            lstFilterMethod_Method.ClearSelected()
            cboProtocol.SelectedIndex = -1
            ClearMost()
        Catch ex As Exception
            PELTALIN.ErrorModule.ExceptionHandling.LogExceptionInFunction(ex, False)
        End Try
    End Sub

    Private Sub ClearMost()
        Try
            cbxDensityCalculation.Checked = False
            cbxCoverCalculation.Checked = False
            cbxFrequencyCalculation.Checked = False
            cbxBasalAreaCalculation.Checked = False
            cboDensityArea.Items.Clear()
            cboDensityArea.ResetText()
            cboDensityCount.Items.Clear()
            cboDensityCount.ResetText()
            cboDensityMA1.SelectedIndex = -1
            cboDensityConversion.ResetText()
            cboCoverSubSamp.Items.Clear()
            cboCoverSubSamp.ResetText()
            cboCoverField.Items.Clear()
            cboCoverField.ResetText()
            cboCoverMA1.SelectedIndex = -1
            cboFrequencySubSamp.Items.Clear()
            cboFrequencySubSamp.ResetText()
            cboFrequencyField.Items.Clear()
            cboFrequencyField.ResetText()
            cboBasalAreaPlotArea.Items.Clear()
            cboBasalAreaPlotArea.ResetText()
            cboBasalAreaMA1.Items.Clear()
            cboBasalAreaMA1.ResetText()
            cboBasalAreaField.Items.Clear()
            cboBasalAreaField.ResetText()
            cboBasalAreaConversion.ResetText()
            cboCalcAreaNumTran.SelectedIndex = -1
            cboCalcAreaNumQuadTran.SelectedIndex = -1
            cboCalcAreaLength.SelectedIndex = -1
            cboCalcAreaWidth.SelectedIndex = -1
            cboCalcDBH2Field.SelectedIndex = -1
            dtgFilter.ReadOnly = True
            dtgFilter.DataSource = Nothing
            lstFilterMacroplot_Macroplot.ClearSelected()
            lstFilterGenus.ClearSelected()
            lstFilterMacroplot_Purpose.ClearSelected()
            lstFilterMacroplot_Type.ClearSelected()
            lstFilterMonitoringStatus_MonitoringStatus.ClearSelected()
            lstFilterSpecies.ClearSelected()
            lstFilterLifecycle.ClearSelected()
            lstFilterLifeForm.ClearSelected()
            dtpSampleEvent_MaxDate.Value = Today
            dtpSampleEvent_MinDate.Value = Today
            dtpSampleEvent_MaxDate.Checked = False
            dtpSampleEvent_MinDate.Checked = False
            ToggleSpeciesControls(False)
            For Each macroplotCheck As CheckBox In pnlMacroplotFields.Controls
                macroplotCheck.Checked = False
            Next
            For Each monStatusCheck As CheckBox In pnlMonitoringStatusFields.Controls
                monStatusCheck.Checked = False
            Next
            For Each sampleEventCheck As CheckBox In pnlSampleEventFields.Controls
                sampleEventCheck.Checked = False
            Next
            For Each speciesCheck As CheckBox In pnlSpeciesFields.Controls
                speciesCheck.Checked = False
            Next
            cbxCalcArea.Checked = False
            cbxCalcSubSamp.Checked = False
            cbxCalcDBH2.Checked = False
            cboClassifyField.SelectedIndex = -1
            ClearClasses(True)
            lstMethodAttGroupByFields.ClearSelected()
            lstMethodAttSumFields.ClearSelected()
            lstSampleAttGroupByFields.ClearSelected()
            lstSampleAttSumFields.ClearSelected()
            radSpeciesNothingGroupBy.Checked = True
            radEventNothingGroupBy.Checked = True
            For Each groupByCheck As CheckBox In gbxMacroPlotGroupBy.Controls
                groupByCheck.Checked = False
            Next
        Catch ex As Exception
            PELTALIN.ErrorModule.ExceptionHandling.LogExceptionInFunction(ex, False)
        End Try
    End Sub

    Private Function GetSpeciesColumnName() As String
        Try
            Dim adapter As PELTALIN.DataAccessModule.PELTALINDataAccess.DataTableTableAdapter
            Dim methodRow As PELTALIN.DataAccessModule.ProtocolManagerDataAccess.PMDataSet.MethodRow
            Dim sampleEvents As List(Of PELTALIN.DataAccessModule.PELTALINDataAccess.PELTALINDataSet.SampleEventRow)
            Dim attributeColumn As PELTALIN.DataAccessModule.AttributeDataColumn
            Dim speciesColumnName As String = Nothing
            methodRow = SelectedMethodRow()
            If methodRow IsNot Nothing Then
                sampleEvents = SelectedSampleEvents()
                If _MethodDataTableAdapter Is Nothing Then
                    adapter = My.Application.CurrentPELTALINDataInstance.DataTableFactory.GetDataTableTableAdapter(My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance, methodRow, sampleEvents, My.Application.CurrentPELTALINDataInstance)
                    _MethodDataTableAdapter = adapter
                Else
                    adapter = _MethodDataTableAdapter
                End If
                For Each column As DataColumn In adapter.MethodAttributeDataTable.Columns
                    If TypeOf column Is PELTALIN.DataAccessModule.AttributeDataColumn Then
                        attributeColumn = CType(column, PELTALIN.DataAccessModule.AttributeDataColumn)
                        If CType(attributeColumn.AttributeRow, PELTALIN.DataAccessModule.ProtocolManagerDataAccess.PMDataSet.MethodAttributeRow).MethodAtt_DataType_GUID = My.Application.gbl_SpeciesMethodAttDataTypeGUID Then
                            speciesColumnName = attributeColumn.ColumnName
                            Exit For
                        End If
                    End If
                Next
                If speciesColumnName Is Nothing Then
                    ToggleSpeciesControls(False)
                Else
                    ToggleSpeciesControls(True)
                End If
            End If
            Return speciesColumnName
        Catch ex As Exception
            PELTALIN.ErrorModule.ExceptionHandling.LogExceptionInFunction(ex, False)
        End Try
        Return Nothing
    End Function

    Private Sub FillFilterControls()
        Try
            BindMethodControls()
            BindMacroplotControl()
            BindMonitoringStatusControls()
            FillPlotTypePurpose()
            BindSpeciesControls()
        Catch ex As Exception
            PELTALIN.ErrorModule.ExceptionHandling.LogExceptionInFunction(ex, False)
        End Try
    End Sub

    Private Sub BindMethodControls()
        Try
            My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.Protocol.DefaultView.Sort = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.Protocol.Protocol_NameColumn.ColumnName
            cboProtocol.DataSource = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.Protocol
            cboProtocol.DisplayMember = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.Protocol.Protocol_NameColumn.ColumnName
            cboProtocol.ValueMember = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.Protocol.Protocol_GUIDColumn.ColumnName
            cboProtocol.SelectedIndex = -1
            MethodBindingSource.DataSource = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet
            MethodBindingSource.DataMember = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.Method.TableName
            MethodBindingSource.Sort = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.Method.Method_NameColumn.ColumnName
            lstFilterMethod_Method.DataSource = MethodBindingSource
            lstFilterMethod_Method.DisplayMember = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.Method.Method_NameColumn.ColumnName
            lstFilterMethod_Method.ValueMember = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.Method.Method_GUIDColumn.ColumnName
        Catch ex As Exception
            PELTALIN.ErrorModule.ExceptionHandling.LogExceptionInFunction(ex, False)
        End Try
    End Sub

    Private Sub BindMacroplotControl()
        Try
            Dim helper As PELTALIN.Utilities.DataSetTools.DataSetHelper
            Dim sampleEventTable, macroplotTable, groupedTable As DataTable
            Dim protocolFilter As String = MakeProtocolFilter()
            Dim typePurposeFilter As String = MakePlotTypePurposeFilter()
            helper = New PELTALIN.Utilities.DataSetTools.DataSetHelper(My.Application.CurrentPELTALINDataInstance.DataSet)
            sampleEventTable = helper.SelectJoinInto("", My.Application.CurrentPELTALINDataInstance.DataSet.MM_SampleEvent_Protocol, "MM_Protocol_GUID, SampleEvent_MM_SampleEvent_Protocol_FK.SampleEvent_GUID, SampleEvent_MM_SampleEvent_Protocol_FK.SampleEvent_Date, SampleEvent_MM_SampleEvent_Protocol_FK.SampleEvent_Plot_GUID", protocolFilter, "")
            macroplotTable = helper.SelectJoinInto("", My.Application.CurrentPELTALINDataInstance.DataSet.Tables(sampleEventTable.TableName), "MacroPlot_" & sampleEventTable.TableName & "_FK.MacroPlot_GUID, MacroPlot_" & sampleEventTable.TableName & "_FK.MacroPlot_Name, MacroPlot_" & sampleEventTable.TableName & "_FK.MacroPlot_Purpose, MacroPlot_" & sampleEventTable.TableName & "_FK.MacroPlot_Type", "", "")
            groupedTable = helper.SelectGroupByInto("", My.Application.CurrentPELTALINDataInstance.DataSet.Tables(macroplotTable.TableName), "MacroPlot_GUID, MacroPlot_Name", typePurposeFilter, "MacroPlot_GUID", False)
            FilterMacroplotBindingSource.DataSource = My.Application.CurrentPELTALINDataInstance.DataSet
            FilterMacroplotBindingSource.DataMember = groupedTable.TableName
            FilterMacroplotBindingSource.Sort = "MacroPlot_Name"
            If _ProjectUnitRow IsNot Nothing Then
                Dim projectUnitFilter As String = MakePlotProjectUnitFilter()
                FilterMacroplotBindingSource.Filter = projectUnitFilter
            End If
            lstFilterMacroplot_Macroplot.DataSource = FilterMacroplotBindingSource
            lstFilterMacroplot_Macroplot.DisplayMember = My.Application.CurrentPELTALINDataInstance.DataSet.MacroPlot.MacroPlot_NameColumn.ColumnName
            lstFilterMacroplot_Macroplot.ValueMember = My.Application.CurrentPELTALINDataInstance.DataSet.MacroPlot.MacroPlot_GUIDColumn.ColumnName
            lstFilterMacroplot_Macroplot.ClearSelected()
        Catch ex As Exception
            PELTALIN.ErrorModule.ExceptionHandling.LogExceptionInFunction(ex, False)
        End Try
    End Sub
End Class
End Namespace
