' Captures the query builder's current selections and settings into a DataSet, one named table per
' filter, calculation, classification, grouping or summary choice, so they can be handed on as
' plain data. GetQueryBuilderDataSet reads the controls in a fixed order. For each one it either
' imports the chosen typed rows from the data access datasets or builds a small untyped table
' holding the control values. Tables for optional choices appear only when a selection or a ticked
' box calls for them. The date, species-flag, picklist-flag, calculation-box and group-by tables
' are added on every call. Every table name is distinct, because DataSet.Tables.Add rejects a
' second table with a name already present.
Imports PELTALIN.DataAccessModule

Namespace WinControls.Querying
Partial Public Class QueryBuilder
    Inherits System.Windows.Forms.UserControl

#Region " Generated Code "

    ''' <summary>
    ''' Builds a new DataSet on each call and caches nothing, so the result reflects the controls at
    ''' the moment of the call. Tables are added in the order the blocks below run. Each table is
    ''' either a fresh typed table filled by ImportRow, or an untyped table whose columns are
    ''' created by name alone. A fresh table is used because a DataTable can belong to only one
    ''' DataSet, so the bound tables behind the controls cannot be added directly.
    ''' </summary>
    Public Function GetQueryBuilderDataSet() As DataSet

        Dim ds As DataSet = New DataSet()

        Dim protocolDT As ProtocolManagerDataAccess.PMDataSet.ProtocolDataTable
        Dim protocolR As ProtocolManagerDataAccess.PMDataSet.ProtocolRow

        ' The combo's items are DataRowView objects, and the double cast unwraps the view to its
        ' typed ProtocolRow. An item of any other type would raise InvalidCastException here.
        If Not cboProtocol.SelectedItem Is Nothing Then
            protocolDT = New ProtocolManagerDataAccess.PMDataSet.ProtocolDataTable()
            ' The name is set explicitly, so the table is found as Protocol in the returned
            ' DataSet whatever name the typed table starts with.
            protocolDT.TableName = "Protocol"
            protocolR = CType(CType(cboProtocol.SelectedItem, DataRowView).Row, ProtocolManagerDataAccess.PMDataSet.ProtocolRow)
            ' ImportRow copies the row's values and row state into this table, leaving the source
            ' row in the combo's bound table untouched.
            protocolDT.ImportRow(protocolR)
            ds.Tables.Add(protocolDT)
        End If

        Dim methodDT As ProtocolManagerDataAccess.PMDataSet.MethodDataTable
        Dim methodR As ProtocolManagerDataAccess.PMDataSet.MethodRow

        ' Only SelectedItem is read, so at most one Method row is copied into the Method table.
        If Not lstFilterMethod_Method.SelectedItem Is Nothing Then
            methodDT = New ProtocolManagerDataAccess.PMDataSet.MethodDataTable()
            methodDT.TableName = "Method"
            methodR = CType(CType(lstFilterMethod_Method.SelectedItem, DataRowView).Row, ProtocolManagerDataAccess.PMDataSet.MethodRow)
            methodDT.ImportRow(methodR)
            ds.Tables.Add(methodDT)
        End If

        ' Each selected item is read as a String, so this list must hold plain strings or the loop
        ' raises InvalidCastException. If the selection collection is empty, the table is still
        ' added with zero rows, so an empty MacroPlot_Type table means nothing was picked.
        If Not lstFilterMacroplot_Type.SelectedItems Is Nothing Then
            Dim dt As DataTable = New DataTable("MacroPlot_Type")
            dt.Columns.Add(New DataColumn("Type"))

            Dim selectedTyp As String
            For Each selectedTyp In lstFilterMacroplot_Type.SelectedItems
                Dim dRow As DataRow = dt.NewRow
                dRow.Item("Type") = selectedTyp
                dt.Rows.Add(dRow)
            Next
            ds.Tables.Add(dt)
        End If

        ' This block and the three calculation blocks after it run only while their checkbox is
        ' ticked. As a result, the Checked cell of such a table always reads True, and an unticked
        ' calculation shows up only as a missing table.
        If Me.cbxDensityCalculation.Checked Then
            Dim dt As DataTable = New DataTable("DensityCalculation")

            ' Columns.Add with just a name creates a String column. Assigning the Boolean Checked
            ' therefore stores the text "True", and every value in these untyped tables is held as
            ' text. The combos contribute their displayed Text rather than any bound value behind
            ' the selection.
            dt.Columns.Add("Checked")
            dt.Columns.Add("Area")
            dt.Columns.Add("MA1")
            dt.Columns.Add("Count")
            dt.Columns.Add("Conversion")

            Dim dRow As DataRow = dt.NewRow
            dRow.Item("Checked") = Me.cbxDensityCalculation.Checked
            dRow.Item("Area") = Me.cboDensityArea.Text
            dRow.Item("MA1") = Me.cboDensityMA1.Text
            dRow.Item("Count") = Me.cboDensityCount.Text
            dRow.Item("Conversion") = Me.cboDensityConversion.Text
            dt.Rows.Add(dRow)

            ds.Tables.Add(dt)
        End If

        ' The cover table has SubSamp, MA1 and Field but no Area or Conversion column, so the
        ' calculation tables do not share one schema and each must be read by its own column
        ' names.
        If Me.cbxCoverCalculation.Checked Then
            Dim dt As DataTable = New DataTable("CoverCalculation")

            dt.Columns.Add("Checked")
            dt.Columns.Add("SubSamp")
            dt.Columns.Add("MA1")
            dt.Columns.Add("Field")

            Dim dRow As DataRow = dt.NewRow
            dRow.Item("Checked") = Me.cbxCoverCalculation.Checked
            dRow.Item("SubSamp") = Me.cboCoverSubSamp.Text
            dRow.Item("MA1") = Me.cboCoverMA1.Text
            dRow.Item("Field") = Me.cboCoverField.Text
            dt.Rows.Add(dRow)

            ds.Tables.Add(dt)
        End If

        ' The frequency table carries only SubSamp and Field beside Checked.
        If Me.cbxFrequencyCalculation.Checked Then
            Dim dt As DataTable = New DataTable("FrequencyCalculation")

            dt.Columns.Add("Checked")
            dt.Columns.Add("SubSamp")
            dt.Columns.Add("Field")

            Dim dRow As DataRow = dt.NewRow
            dRow.Item("Checked") = Me.cbxFrequencyCalculation.Checked
            dRow.Item("SubSamp") = Me.cboFrequencySubSamp.Text
            dRow.Item("Field") = Me.cboFrequencyField.Text
            dt.Rows.Add(dRow)

            ds.Tables.Add(dt)
        End If

        ' The basal area table has five columns and names its area entry PlotArea, where the
        ' density table uses Area.
        If Me.cbxBasalAreaCalculation.Checked Then
            Dim dt As DataTable = New DataTable("BasalAreaCalculation")

            dt.Columns.Add("Checked")
            dt.Columns.Add("PlotArea")
            dt.Columns.Add("MA1")
            dt.Columns.Add("Field")
            dt.Columns.Add("Conversion")

            Dim dRow As DataRow = dt.NewRow
            dRow.Item("Checked") = Me.cbxBasalAreaCalculation.Checked
            dRow.Item("PlotArea") = Me.cboBasalAreaPlotArea.Text
            dRow.Item("MA1") = Me.cboBasalAreaMA1.Text
            dRow.Item("Field") = Me.cboBasalAreaField.Text
            dRow.Item("Conversion") = Me.cboBasalAreaConversion.Text
            dt.Rows.Add(dRow)

            ds.Tables.Add(dt)
        End If

        ' The field is taken from the first column, Item(0), of the selected row and cast to Guid,
        ' so that column must hold a Guid or the cast throws. FieldGUID is an untyped column, so
        ' the Guid is stored as its string form.
        If Not cboClassifyField.SelectedItem Is Nothing Then
            Dim dt As DataTable = New DataTable("ClassifyField")

            dt.Columns.Add("FieldGUID")

            Dim dRow As DataRow = dt.NewRow
            dRow.Item("FieldGUID") = CType(CType(cboClassifyField.SelectedItem, DataRowView).Item(0), Guid)

            dt.Rows.Add(dRow)

            ds.Tables.Add(dt)

            ' The class grid is copied only inside this If, so classes entered while no
            ' classification field is selected produce no ClassifyGridTable.
            If dtgClasses.Rows.Count > 0 Then
                Dim gridDt As DataTable = New DataTable("ClassifyGridTable")
                ' The underscore-prefixed names act both as the new table's column names and as
                ' the grid's cell keys below. Each grid column must therefore exist under exactly
                ' that name, or the Cells lookup throws.
                gridDt.Columns.Add(_ClassifyGUIDcolumnName)
                gridDt.Columns.Add(_ClassifyOrderColumnName)
                gridDt.Columns.Add(_ClassifyLowOpColumnName)
                gridDt.Columns.Add(_ClassifyLowCutoffColumnName)
                gridDt.Columns.Add(_ClassifyHighOpColumnName)
                gridDt.Columns.Add(_ClassifyHighCutoffColumnName)
                gridDt.Columns.Add(_ClassifyClassLabelColumnName)
                ' Rows are copied in the grid's current row order, and each cell's Value goes into
                ' the string column of the same name.
                For Each row As DataGridViewRow In dtgClasses.Rows
                    Dim rowDR As DataRow = gridDt.NewRow()

                    rowDR(_ClassifyGUIDcolumnName) = row.Cells(_ClassifyGUIDcolumnName).Value
                    rowDR(_ClassifyOrderColumnName) = row.Cells(_ClassifyOrderColumnName).Value
                    rowDR(_ClassifyLowOpColumnName) = row.Cells(_ClassifyLowOpColumnName).Value
                    rowDR(_ClassifyLowCutoffColumnName) = row.Cells(_ClassifyLowCutoffColumnName).Value
                    rowDR(_ClassifyHighOpColumnName) = row.Cells(_ClassifyHighOpColumnName).Value
                    rowDR(_ClassifyHighCutoffColumnName) = row.Cells(_ClassifyHighCutoffColumnName).Value
                    rowDR(_ClassifyClassLabelColumnName) = row.Cells(_ClassifyClassLabelColumnName).Value
                    gridDt.Rows.Add(rowDR)

                Next
                ds.Tables.Add(gridDt)
            End If
        End If

        ' Same string-list capture as MacroPlot_Type, one row per selected purpose.
        If Not lstFilterMacroplot_Purpose.SelectedItems Is Nothing Then
            Dim dt As DataTable = New DataTable("MacroPlot_Purpose")
            dt.Columns.Add(New DataColumn("Purpose"))

            Dim selectedPurpose As String
            For Each selectedPurpose In lstFilterMacroplot_Purpose.SelectedItems
                Dim dRow As DataRow = dt.NewRow
                dRow.Item("Purpose") = selectedPurpose
                dt.Rows.Add(dRow)
            Next
            ds.Tables.Add(dt)
        End If

        ' Items in this list are DataRowView objects, unlike the string lists above. Only the name
        ' and GUID columns of each selected row are copied, and both land in String columns.
        If Not lstFilterMacroplot_Macroplot.SelectedItems Is Nothing Then
            Dim dt As DataTable = New DataTable("MacroPlot")
            dt.Columns.Add(New DataColumn("MacroPlot_GUID"))
            dt.Columns.Add(New DataColumn("MacroPlot_Name"))

            Dim selectedMacroPlot As DataRowView
            For Each selectedMacroPlot In lstFilterMacroplot_Macroplot.SelectedItems
                Dim dRow As DataRow = dt.NewRow
                dRow.Item("MacroPlot_Name") = selectedMacroPlot.Row.Item("MacroPlot_Name")
                dRow.Item("MacroPlot_GUID") = selectedMacroPlot.Row.Item("MacroPlot_GUID")
                dt.Rows.Add(dRow)
            Next
            ds.Tables.Add(dt)
        End If

        ' Selected monitoring status rows are imported whole, so the MonitoringStatus table keeps
        ' every column of the typed row rather than a chosen subset.
        If Not lstFilterMonitoringStatus_MonitoringStatus.SelectedItems Is Nothing Then
            Dim dt As PELTALINDataAccess.PELTALINDataSet.MonitoringStatusDataTable = New PELTALINDataAccess.PELTALINDataSet.MonitoringStatusDataTable()
            dt.TableName = "MonitoringStatus"

            Dim monStatusR As DataRowView
            For Each monStatusR In lstFilterMonitoringStatus_MonitoringStatus.SelectedItems
                dt.ImportRow(CType(monStatusR.Row, PELTALINDataAccess.PELTALINDataSet.MonitoringStatusRow))
            Next
            ds.Tables.Add(dt)
        End If

        ' Both date tables are added on every call. Checked records whether the picker's box is
        ' ticked. Value is stored whether or not it is ticked, so a reader has to test Checked
        ' before applying the date.
        Dim seMinDateDataTable As DataTable = New DataTable("SampleEvent_MinDate")
        seMinDateDataTable.Columns.Add("Checked")
        seMinDateDataTable.Columns.Add("Value")

        Dim seMinDateDataRow As DataRow = seMinDateDataTable.NewRow
        seMinDateDataRow.Item("Checked") = Me.dtpSampleEvent_MinDate.Checked
        ' Value is a DateTime placed in a String column, so it is stored as text and has to be
        ' parsed back by whoever reads it.
        seMinDateDataRow.Item("Value") = Me.dtpSampleEvent_MinDate.Value
        seMinDateDataTable.Rows.Add(seMinDateDataRow)

        ds.Tables.Add(seMinDateDataTable)

        ' The maximum date follows the same shape as the minimum, with its own table name so both
        ' can sit in the DataSet.
        Dim seMaxDateDataTable As DataTable = New DataTable("SampleEvent_MaxDate")
        seMaxDateDataTable.Columns.Add("Checked")
        seMaxDateDataTable.Columns.Add("Value")

        Dim seMaxDateDataRow As DataRow = seMaxDateDataTable.NewRow
        seMaxDateDataRow.Item("Checked") = Me.dtpSampleEvent_MaxDate.Checked
        seMaxDateDataRow.Item("Value") = Me.dtpSampleEvent_MaxDate.Value
        seMaxDateDataTable.Rows.Add(seMaxDateDataRow)

        ds.Tables.Add(seMaxDateDataTable)

        ' All six species flags are written as one row and added on every call, so unticked flags
        ' still reach the caller as "False".
        Dim speciesDataTable As DataTable = New DataTable("Species")
        speciesDataTable.Columns.Add("Biological")
        speciesDataTable.Columns.Add("Concern")
        speciesDataTable.Columns.Add("Native")
        speciesDataTable.Columns.Add("ExcludeDeadDownTrees")
        speciesDataTable.Columns.Add("LivePerennialsAndAllAnnuals")
        speciesDataTable.Columns.Add("NoNonVascular")

        Dim speciesDR As DataRow = speciesDataTable.NewRow
        speciesDR.Item("Biological") = Me.chkSpecies_Biological.Checked
        speciesDR.Item("Concern") = Me.chkSpecies_Concern.Checked
        speciesDR.Item("Native") = Me.chkSpecies_Native.Checked
        speciesDR.Item("ExcludeDeadDownTrees") = Me.chkSpecies_ExcludeDeadDownTrees.Checked
        speciesDR.Item("LivePerennialsAndAllAnnuals") = Me.chkSpecies_LivePerennialsAndAllAnnuals.Checked
        speciesDR.Item("NoNonVascular") = Me.chkSpecies_NoNonVascular.Checked
        speciesDataTable.Rows.Add(speciesDR)

        ds.Tables.Add(speciesDataTable)

        ' The test here is on Count rather than on Nothing, so the Genus table is left out
        ' entirely when no genus is selected, instead of appearing empty.
        If lstFilterGenus.SelectedItems.Count > 0 Then
            Dim genusDT As DataTable = New DataTable("Genus")
            genusDT.Columns.Add("LSparent_Genus")

            Dim selectedItem As DataRowView
            For Each selectedItem In lstFilterGenus.SelectedItems
                Dim dr As DataRow = genusDT.NewRow
                ' The DataRowView indexer reads the LSparent_Genus column by name, so the list's
                ' source must expose a column with that name.
                dr("LSparent_Genus") = selectedItem("LSparent_Genus")
                genusDT.Rows.Add(dr)
            Next
            ds.Tables.Add(genusDT)
        End If

        ' Selected life forms are imported as whole typed rows under the name LU_LifeForm.
        If Not lstFilterLifeForm.SelectedItems Is Nothing Then
            Dim dt As PELTALINDataAccess.PELTALINDataSet.LU_LifeFormDataTable = New PELTALINDataAccess.PELTALINDataSet.LU_LifeFormDataTable()
            dt.TableName = "LU_LifeForm"

            Dim lifeFormR As DataRowView
            For Each lifeFormR In lstFilterLifeForm.SelectedItems
                dt.ImportRow(CType(lifeFormR.Row, PELTALINDataAccess.PELTALINDataSet.LU_LifeFormRow))
            Next
            ds.Tables.Add(dt)
        End If

        ' Life cycles follow the same import pattern as life forms.
        If Not lstFilterLifecycle.SelectedItems Is Nothing Then
            Dim dt As PELTALINDataAccess.PELTALINDataSet.LU_LifeCycleDataTable = New PELTALINDataAccess.PELTALINDataSet.LU_LifeCycleDataTable()
            dt.TableName = "LU_LifeCycle"

            Dim lifeCycleR As DataRowView
            For Each lifeCycleR In lstFilterLifecycle.SelectedItems
                dt.ImportRow(CType(lifeCycleR.Row, PELTALINDataAccess.PELTALINDataSet.LU_LifeCycleRow))
            Next
            ds.Tables.Add(dt)
        End If

        ' UsePicklist is always added. The SpeciesPickList table below depends only on a picklist
        ' being selected, not on this box, so the two are recorded independently.
        Dim usePicklistDT As DataTable = New DataTable("UsePicklist")
        usePicklistDT.Columns.Add("Checked")

        Dim usePicklistR As DataRow = usePicklistDT.NewRow
        usePicklistR.Item("Checked") = Me.chkUsePicklist.Checked
        usePicklistDT.Rows.Add(usePicklistR)

        ds.Tables.Add(usePicklistDT)

        ' At most one picklist row is imported, taken from the combo's single SelectedItem.
        If Not cboPickList.SelectedItem Is Nothing Then
            Dim pickListDT As PELTALINDataAccess.PELTALINDataSet.SpeciesPickListDataTable = New PELTALINDataAccess.PELTALINDataSet.SpeciesPickListDataTable()
            pickListDT.TableName = "SpeciesPickList"
            Dim pickListR As PELTALINDataAccess.PELTALINDataSet.SpeciesPickListRow
            pickListR = CType(CType(cboPickList.SelectedItem, DataRowView).Row, PELTALINDataAccess.PELTALINDataSet.SpeciesPickListRow)
            pickListDT.ImportRow(pickListR)
            ds.Tables.Add(pickListDT)
        End If

        ' Selected local species are imported whole; this table is separate from the Species flags
        ' table added earlier.
        If Not lstFilterSpecies.SelectedItems Is Nothing Then
            Dim dt As PELTALINDataAccess.PELTALINDataSet.LocalSpeciesDataTable = New PELTALINDataAccess.PELTALINDataSet.LocalSpeciesDataTable()
            dt.TableName = "LocalSpecies"

            Dim speciesR As DataRowView
            For Each speciesR In lstFilterSpecies.SelectedItems
                dt.ImportRow(CType(speciesR.Row, PELTALINDataAccess.PELTALINDataSet.LocalSpeciesRow))
            Next
            ds.Tables.Add(dt)
        End If

        ' Each CheckBox on the panel becomes one row holding its state, Tag and caption, and
        ' controls of any other type are skipped. Rows follow the order of the panel's Controls
        ' collection. Tag is an Object, so whatever it holds is stored as text through the String
        ' column.
        Dim sampleEventFieldsDt As DataTable = New DataTable("SampleEventFields")
        sampleEventFieldsDt.Columns.Add("Checked")
        sampleEventFieldsDt.Columns.Add("Tag")
        sampleEventFieldsDt.Columns.Add("Text")
        For Each ctrl As Control In pnlSampleEventFields.Controls
            If TypeOf (ctrl) Is CheckBox Then
                Dim row As DataRow = sampleEventFieldsDt.NewRow
                row("Checked") = CType(ctrl, CheckBox).Checked
                row("Tag") = CType(ctrl, CheckBox).Tag
                row("Text") = CType(ctrl, CheckBox).Text
                sampleEventFieldsDt.Rows.Add(row)
            End If
        Next

        ' A panel with no checkboxes leaves its table out rather than adding an empty one, unlike
        ' the list-based tables above.
        If sampleEventFieldsDt.Rows.Count > 0 Then
            ds.Tables.Add(sampleEventFieldsDt)
        End If

        ' Same capture as SampleEventFields, applied to the monitoring status panel.
        Dim monitoringStatusFieldsDt As DataTable = New DataTable("MonitoringStatusFields")
        monitoringStatusFieldsDt.Columns.Add("Checked")
        monitoringStatusFieldsDt.Columns.Add("Tag")
        monitoringStatusFieldsDt.Columns.Add("Text")
        For Each ctrl As Control In pnlMonitoringStatusFields.Controls
            If TypeOf (ctrl) Is CheckBox Then
                Dim row As DataRow = monitoringStatusFieldsDt.NewRow
                row("Checked") = CType(ctrl, CheckBox).Checked
                row("Tag") = CType(ctrl, CheckBox).Tag
                row("Text") = CType(ctrl, CheckBox).Text
                monitoringStatusFieldsDt.Rows.Add(row)
            End If
        Next

        If monitoringStatusFieldsDt.Rows.Count > 0 Then
            ds.Tables.Add(monitoringStatusFieldsDt)
        End If

        ' Same capture, applied to the macroplot panel.
        Dim macroplotFieldsDt As DataTable = New DataTable("MacroPlotFields")
        macroplotFieldsDt.Columns.Add("Checked")
        macroplotFieldsDt.Columns.Add("Tag")
        macroplotFieldsDt.Columns.Add("Text")
        For Each ctrl As Control In pnlMacroplotFields.Controls
            If TypeOf (ctrl) Is CheckBox Then
                Dim row As DataRow = macroplotFieldsDt.NewRow
                row("Checked") = CType(ctrl, CheckBox).Checked
                row("Tag") = CType(ctrl, CheckBox).Tag
                row("Text") = CType(ctrl, CheckBox).Text
                macroplotFieldsDt.Rows.Add(row)
            End If
        Next

        If macroplotFieldsDt.Rows.Count > 0 Then
            ds.Tables.Add(macroplotFieldsDt)
        End If

        ' Same capture, applied to the species panel; the name SpeciesFields keeps it apart from
        ' the Species flags table.
        Dim speciesFieldsDt As DataTable = New DataTable("SpeciesFields")
        speciesFieldsDt.Columns.Add("Checked")
        speciesFieldsDt.Columns.Add("Tag")
        speciesFieldsDt.Columns.Add("Text")
        For Each ctrl As Control In pnlSpeciesFields.Controls
            If TypeOf (ctrl) Is CheckBox Then
                Dim row As DataRow = speciesFieldsDt.NewRow
                row("Checked") = CType(ctrl, CheckBox).Checked
                row("Tag") = CType(ctrl, CheckBox).Tag
                row("Text") = CType(ctrl, CheckBox).Text
                speciesFieldsDt.Rows.Add(row)
            End If
        Next

        If speciesFieldsDt.Rows.Count > 0 Then
            ds.Tables.Add(speciesFieldsDt)
        End If

        ' The four area blocks all use the SampleAttribute typed class, so each needs its own
        ' TableName. If two shared a name, DataSet.Tables.Add would throw DuplicateNameException.
        ' Each table holds at most the single row selected in its combo.
        If Not cboCalcAreaLength.SelectedItem Is Nothing Then
            Dim sampleAttrDT As ProtocolManagerDataAccess.PMDataSet.SampleAttributeDataTable = New ProtocolManagerDataAccess.PMDataSet.SampleAttributeDataTable()
            sampleAttrDT.TableName = "CalcAreaLength"

            Dim sampleAttR As ProtocolManagerDataAccess.PMDataSet.SampleAttributeRow
            sampleAttR = CType(CType(cboCalcAreaLength.SelectedItem, DataRowView).Row, ProtocolManagerDataAccess.PMDataSet.SampleAttributeRow)
            sampleAttrDT.ImportRow(sampleAttR)
            ds.Tables.Add(sampleAttrDT)
        End If

        If Not cboCalcAreaNumQuadTran.SelectedItem Is Nothing Then
            Dim sampleAttrDT As ProtocolManagerDataAccess.PMDataSet.SampleAttributeDataTable = New ProtocolManagerDataAccess.PMDataSet.SampleAttributeDataTable()
            sampleAttrDT.TableName = "CalcAreaNumQuadTran"

            Dim sampleAttR As ProtocolManagerDataAccess.PMDataSet.SampleAttributeRow
            sampleAttR = CType(CType(cboCalcAreaNumQuadTran.SelectedItem, DataRowView).Row, ProtocolManagerDataAccess.PMDataSet.SampleAttributeRow)
            sampleAttrDT.ImportRow(sampleAttR)
            ds.Tables.Add(sampleAttrDT)
        End If

        If Not cboCalcAreaNumTran.SelectedItem Is Nothing Then
            Dim sampleAttrDT As ProtocolManagerDataAccess.PMDataSet.SampleAttributeDataTable = New ProtocolManagerDataAccess.PMDataSet.SampleAttributeDataTable()
            sampleAttrDT.TableName = "CalcAreaNumTran"

            Dim sampleAttR As ProtocolManagerDataAccess.PMDataSet.SampleAttributeRow
            sampleAttR = CType(CType(cboCalcAreaNumTran.SelectedItem, DataRowView).Row, ProtocolManagerDataAccess.PMDataSet.SampleAttributeRow)
            sampleAttrDT.ImportRow(sampleAttR)
            ds.Tables.Add(sampleAttrDT)
        End If

        If Not cboCalcAreaWidth.SelectedItem Is Nothing Then
            Dim sampleAttrDT As ProtocolManagerDataAccess.PMDataSet.SampleAttributeDataTable = New ProtocolManagerDataAccess.PMDataSet.SampleAttributeDataTable()
            sampleAttrDT.TableName = "CalcAreaWidth"

            Dim sampleAttR As ProtocolManagerDataAccess.PMDataSet.SampleAttributeRow
            sampleAttR = CType(CType(cboCalcAreaWidth.SelectedItem, DataRowView).Row, ProtocolManagerDataAccess.PMDataSet.SampleAttributeRow)
            sampleAttrDT.ImportRow(sampleAttR)
            ds.Tables.Add(sampleAttrDT)
        End If


        ' The DBH2 choice is a MethodAttribute row, not a SampleAttribute row, so it gets the
        ' method attribute typed table under the name CalcDBH2.
        If Not cboCalcDBH2Field.SelectedItem Is Nothing Then
            Dim methodAttDt As ProtocolManagerDataAccess.PMDataSet.MethodAttributeDataTable = New ProtocolManagerDataAccess.PMDataSet.MethodAttributeDataTable()
            methodAttDt.TableName = "CalcDBH2"

            Dim methodAttR As ProtocolManagerDataAccess.PMDataSet.MethodAttributeRow
            methodAttR = CType(CType(cboCalcDBH2Field.SelectedItem, DataRowView).Row, ProtocolManagerDataAccess.PMDataSet.MethodAttributeRow)
            methodAttDt.ImportRow(methodAttR)
            ds.Tables.Add(methodAttDt)
        End If

        ' CalcBoxes is always added and records the three calculation checkboxes as text flags.
        ' The attribute combos above are captured by selection alone, so a chosen attribute can be
        ' present while its box here reads "False".
        Dim calcBoxesDataTable As DataTable = New DataTable("CalcBoxes")
        calcBoxesDataTable.Columns.Add("Area")
        calcBoxesDataTable.Columns.Add("SubSamp")
        calcBoxesDataTable.Columns.Add("DBH2")

        Dim calcBoxesDataRow As DataRow = calcBoxesDataTable.NewRow
        calcBoxesDataRow.Item("Area") = Me.cbxCalcArea.Checked
        calcBoxesDataRow.Item("SubSamp") = Me.cbxCalcSubSamp.Checked
        calcBoxesDataRow.Item("DBH2") = Me.cbxCalcDBH2.Checked
        calcBoxesDataTable.Rows.Add(calcBoxesDataRow)

        ds.Tables.Add(calcBoxesDataTable)

        ' Each column is named after the control whose Checked state it stores, so a reader can
        ' match values back to controls by name.
        Dim groupByDataTable As DataTable = New DataTable("GroupBy")
        groupByDataTable.Columns.Add("cbxMacroPlotGroupBy")
        groupByDataTable.Columns.Add("radEventNothingGroupBy")
        groupByDataTable.Columns.Add("radDateGroupBy")
        groupByDataTable.Columns.Add("radSEBurnUnitGroupBy")
        groupByDataTable.Columns.Add("radSEDefaultMonStatusGroupBy")
        groupByDataTable.Columns.Add("radSEUV1GroupBy")
        groupByDataTable.Columns.Add("radSEUV2GroupBy")
        groupByDataTable.Columns.Add("radSEUV3GroupBy")
        groupByDataTable.Columns.Add("radStatusGroupBy")
        groupByDataTable.Columns.Add("radStatusPrefix")
        groupByDataTable.Columns.Add("radStatusBase")
        groupByDataTable.Columns.Add("radStatusSuffix")
        groupByDataTable.Columns.Add("radSpeciesNothingGroupBy")
        groupByDataTable.Columns.Add("radSpeciesGroupBy")
        groupByDataTable.Columns.Add("radGenusGroupBy")
        groupByDataTable.Columns.Add("radFamilyGroupBy")
        groupByDataTable.Columns.Add("radLifeformGroupBy")
        groupByDataTable.Columns.Add("radLifecycleGroupBy")
        groupByDataTable.Columns.Add("radNotPlantGroupBy")
        groupByDataTable.Columns.Add("radNativityGroupBy")
        groupByDataTable.Columns.Add("radLifeformNativityGroupBy")
        groupByDataTable.Columns.Add("radSpeciesUV1GroupBy")
        groupByDataTable.Columns.Add("radSpeciesUV2GroupBy")
        groupByDataTable.Columns.Add("radSpeciesUV3GroupBy")

        ' The single row records every grouping option as "True" or "False". The table is added on
        ' every call, so all options reach the caller even when none is chosen.
        Dim groupByDataRow As DataRow = groupByDataTable.NewRow
        groupByDataRow.Item("cbxMacroPlotGroupBy") = Me.cbxMacroPlotGroupBy.Checked
        groupByDataRow.Item("radEventNothingGroupBy") = Me.radEventNothingGroupBy.Checked
        groupByDataRow.Item("radDateGroupBy") = Me.radDateGroupBy.Checked
        groupByDataRow.Item("radSEBurnUnitGroupBy") = Me.radSEBurnUnitGroupBy.Checked
        groupByDataRow.Item("radSEDefaultMonStatusGroupBy") = Me.radSEDefaultMonStatusGroupBy.Checked
        groupByDataRow.Item("radSEUV1GroupBy") = Me.radSEUV1GroupBy.Checked
        groupByDataRow.Item("radSEUV2GroupBy") = Me.radSEUV2GroupBy.Checked
        groupByDataRow.Item("radSEUV3GroupBy") = Me.radSEUV3GroupBy.Checked
        groupByDataRow.Item("radStatusGroupBy") = Me.radStatusGroupBy.Checked
        groupByDataRow.Item("radStatusPrefix") = Me.radStatusPrefix.Checked
        groupByDataRow.Item("radStatusBase") = Me.radStatusBase.Checked
        groupByDataRow.Item("radStatusSuffix") = Me.radStatusSuffix.Checked
        groupByDataRow.Item("radSpeciesNothingGroupBy") = Me.radSpeciesNothingGroupBy.Checked
        groupByDataRow.Item("radSpeciesGroupBy") = Me.radSpeciesGroupBy.Checked
        groupByDataRow.Item("radGenusGroupBy") = Me.radGenusGroupBy.Checked
        groupByDataRow.Item("radFamilyGroupBy") = Me.radFamilyGroupBy.Checked
        groupByDataRow.Item("radLifeformGroupBy") = Me.radLifeformGroupBy.Checked
        groupByDataRow.Item("radLifecycleGroupBy") = Me.radLifecycleGroupBy.Checked
        groupByDataRow.Item("radNotPlantGroupBy") = Me.radNotPlantGroupBy.Checked
        groupByDataRow.Item("radNativityGroupBy") = Me.radNativityGroupBy.Checked
        groupByDataRow.Item("radLifeformNativityGroupBy") = Me.radLifeformNativityGroupBy.Checked
        groupByDataRow.Item("radSpeciesUV1GroupBy") = Me.radSpeciesUV1GroupBy.Checked
        groupByDataRow.Item("radSpeciesUV2GroupBy") = Me.radSpeciesUV2GroupBy.Checked
        groupByDataRow.Item("radSpeciesUV3GroupBy") = Me.radSpeciesUV3GroupBy.Checked

        groupByDataTable.Rows.Add(groupByDataRow)

        ds.Tables.Add(groupByDataTable)

        ' The group-by and sum lists reuse the SampleAttribute and MethodAttribute typed tables.
        ' SampleAttGroupBy and SampleAttSum share a class but carry different names, which keeps
        ' Tables.Add from rejecting the second one.
        If Not lstSampleAttGroupByFields.SelectedItems Is Nothing Then
            Dim dt As ProtocolManagerDataAccess.PMDataSet.SampleAttributeDataTable = New ProtocolManagerDataAccess.PMDataSet.SampleAttributeDataTable()
            dt.TableName = "SampleAttGroupBy"

            Dim sampleAttrR As DataRowView
            For Each sampleAttrR In lstSampleAttGroupByFields.SelectedItems
                dt.ImportRow(CType(sampleAttrR.Row, ProtocolManagerDataAccess.PMDataSet.SampleAttributeRow))
            Next
            ds.Tables.Add(dt)
        End If

        ' Selected method attributes for grouping are imported whole under MethodAttGroupBy.
        If Not lstMethodAttGroupByFields.SelectedItems Is Nothing Then
            Dim dt As ProtocolManagerDataAccess.PMDataSet.MethodAttributeDataTable = New ProtocolManagerDataAccess.PMDataSet.MethodAttributeDataTable()
            dt.TableName = "MethodAttGroupBy"

            Dim methodAttrR As DataRowView
            For Each methodAttrR In lstMethodAttGroupByFields.SelectedItems
                dt.ImportRow(CType(methodAttrR.Row, ProtocolManagerDataAccess.PMDataSet.MethodAttributeRow))
            Next
            ds.Tables.Add(dt)
        End If

        ' Sample attributes chosen for summing go into their own SampleAttribute table named
        ' SampleAttSum.
        If Not lstSampleAttSumFields.SelectedItems Is Nothing Then
            Dim dt As ProtocolManagerDataAccess.PMDataSet.SampleAttributeDataTable = New ProtocolManagerDataAccess.PMDataSet.SampleAttributeDataTable()
            dt.TableName = "SampleAttSum"

            Dim sampleAttrR As DataRowView
            For Each sampleAttrR In lstSampleAttSumFields.SelectedItems
                dt.ImportRow(CType(sampleAttrR.Row, ProtocolManagerDataAccess.PMDataSet.SampleAttributeRow))
            Next
            ds.Tables.Add(dt)
        End If

        ' Method attributes chosen for summing complete the pair, under MethodAttSum.
        If Not lstMethodAttSumFields.SelectedItems Is Nothing Then
            Dim dt As ProtocolManagerDataAccess.PMDataSet.MethodAttributeDataTable = New ProtocolManagerDataAccess.PMDataSet.MethodAttributeDataTable()
            dt.TableName = "MethodAttSum"

            Dim methodAttrR As DataRowView
            For Each methodAttrR In lstMethodAttSumFields.SelectedItems
                dt.ImportRow(CType(methodAttrR.Row, ProtocolManagerDataAccess.PMDataSet.MethodAttributeRow))
            Next
            ds.Tables.Add(dt)
        End If

        ' The caller receives only the tables added above. A missing table stands for an
        ' unselected list or combo, or an unticked calculation. The order of Tables follows the
        ' order of the blocks.
        Return ds

    End Function

#End Region

End Class
End Namespace
