Option Strict Off
Imports System.Data.SqlClient
Imports System.Data.Odbc
Imports System.Data.OleDb
Imports PELTALIN.DataCapture.WinControls.Reports
Imports System.Environment
Imports PELTALIN.ErrorModule
Imports PELTALIN.DataAccessModule.PELTALINDataAccess
Imports PELTALIN.DataAccessModule.ProtocolManagerDataAccess
Imports PELTALIN.DataCapture.My.Resources
Imports PELTALIN.ClassLibrary.WinControls.DataValidator
Imports SharedPath = PELTALIN.ClassLibrary.Windows.Forms.SharedPath

Namespace WinControls.Analysis
    Partial Public Class Analysis_Builder
        Inherits PELTALIN.ClassLibrary.WinControls.AbstractBuilderControl

#Region "Common Code"

#Region "datasummary tables"

#Region "Other plants"

        'creates summary table
        Private Sub FillRarePlantsSummaryData(ByRef WorkingDataset As PELTALIN.DataAccessModule.PELTALINDataAccess.PELTALINSummaryDataSet)
            ' DataList is reused for both adapters, and DataRow and LocalSpeciesData are
            ' reassigned for every attribute row.
            Dim adapter As DataTableTableAdapter
            Dim pmMethodData As PELTALIN.DataAccessModule.ProtocolManagerDataAccess.PMDataSet.MethodRow
            Dim DataList As New List(Of PELTALINDataSet.SampleEventRow)
            Dim SampleEventData As PELTALINSummaryDataSet.DataDefinitionRow
            Dim DataRow As PELTALINSummaryDataSet.DataSum_RarePlantsRow
            Dim LocalSpeciesData As PELTALINDataSet.LocalSpeciesRow
            ' These GUIDs select the two rare-plant methods in the protocol. A method missing from
            ' the protocol makes its branch skip silently.
            Const method_GUID As String = "91d6b24f-e5a8-40e0-b653-c7a1d396bb6a"  'other plants indirect
            Const method_GUID_DIRECT As String = "ac187def-9830-4486-ac2d-9af963cdc2aa"  'other plants direct

            ' One Try covers the whole fill. Any failure, such as a Spp_GUID value that cannot be
            ' cast to Guid, is logged and ends the method. Rows already added stay, and the rest
            ' of the indirect rows, the direct pass and the metric conversion are all skipped.
            Try

                ' The data definition must be filled first, because every loop below reads its
                ' rows. An empty definition gives an empty summary table without error.
                FillDataDefinition(WorkingDataset)

                'Collect all of the relevant macroplot sample events for this plot
                For Each SampleEventData In WorkingDataset.DataDefinition.Rows
                    ' A typed DataSet FindBy call returns Nothing when no sample event has that
                    ' GUID, so DataList can hold Nothing entries. The list goes to the adapter
                    ' factory for both methods.
                    DataList.Add(My.Application.CurrentPELTALINDataInstance.DataSet.SampleEvent.FindBySampleEvent_GUID(SampleEventData.SampleEvent_GUID))
                Next

                'get other plants indirect methoddata
                pmMethodData = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.Method.FindByMethod_GUID(New Guid(method_GUID))

                'Try the indirect
                If Not pmMethodData Is Nothing Then

                    'Get the data table adapter that we can use to access the data
                    adapter = My.Application.CurrentPELTALINDataInstance.DataTableFactory.GetDataTableTableAdapter(My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance, pmMethodData, DataList, My.Application.CurrentPELTALINDataInstance)

                    'Loop through all of the sample data for all of the various macroplot sample events
                    For Each SampleEventData In WorkingDataset.DataDefinition.Rows

                        'Loop through all of the sample data related to the macroplot sample events
                        For Each SampleData As System.Data.DataRow In adapter.GetSampleDataGivenSampleEvent(My.Application.CurrentPELTALINDataInstance.DataSet.SampleEvent.FindBySampleEvent_GUID(SampleEventData.SampleEvent_GUID))

                            'Loop through all of the attribute data related to the sample data
                            For Each AttributeData As System.Data.DataRow In adapter.GetAttributeDataGivenSampleData(SampleData)

                                'Adding a new row
                                DataRow = WorkingDataset.DataSum_RarePlants.NewDataSum_RarePlantsRow
                                With DataRow

                                    'strata columns
                                    If Not SampleEventData.IsStrataNull Then DataRow.Strata = SampleEventData.Strata
                                    ' Sample-event columns are copied only when set, so a null in
                                    ' the definition stays null in the summary row.
                                    If Not SampleEventData.IsPlotCountNull Then DataRow.PlotCount = SampleEventData.PlotCount
                                    If Not SampleEventData.IsRegUnitNull Then DataRow.RegUnit = SampleEventData.RegUnit
                                    If Not SampleEventData.IsProjUnitNull Then DataRow.ProjUnit = SampleEventData.ProjUnit
                                    If Not SampleEventData.IsMacroplotNull Then DataRow.Macroplot = SampleEventData.Macroplot
                                    If Not SampleEventData.IsMacroplot_GUIDNull Then DataRow.Macroplot_GUID = SampleEventData.Macroplot_GUID
                                    If Not SampleEventData.IsMonStatusNull Then DataRow.MonStatus = SampleEventData.MonStatus
                                    If Not SampleEventData.IsMonStatusOrdNull Then DataRow.MonStatusOrd = SampleEventData.MonStatusOrd

                                    'Get the species symbol
                                    If IsDBNull(AttributeData("Spp_GUID")) Then
                                        ' A missing species, or a GUID with no LocalSpecies row,
                                        ' still produces a summary row under "None" rather than
                                        ' dropping the observation.
                                        DataRow.Species = "None"
                                    Else
                                        LocalSpeciesData = My.Application.CurrentPELTALINDataInstance.DataSet.LocalSpecies.FindByLocalSpecies_GUID(CType(AttributeData("Spp_GUID"), Guid))
                                        If LocalSpeciesData Is Nothing Then
                                            DataRow.Species = "None"
                                        Else
                                            DataRow.Species = LocalSpeciesData.LocalSpecies_Symbol
                                        End If
                                    End If

                                    ' With Option Strict Off these Object values are converted at
                                    ' run time. A value that does not fit the column type raises
                                    ' an error, which the outer Catch handles.
                                    If Not IsDBNull(AttributeData("PlantNo")) Then DataRow.PlantNo = AttributeData("PlantNo")
                                    If Not IsDBNull(AttributeData("DistAlongBL")) Then DataRow.DistAlongBL = AttributeData("DistAlongBL")
                                    If Not IsDBNull(AttributeData("DistFromBL")) Then DataRow.DistFromBL = AttributeData("DistFromBL")
                                    If Not IsDBNull(AttributeData("Status")) Then DataRow.Status = AttributeData("Status")
                                    If Not IsDBNull(AttributeData("Stage")) Then DataRow.Stage = AttributeData("Stage")
                                    If Not IsDBNull(AttributeData("MaxDia")) Then DataRow.MaxDia = AttributeData("MaxDia")
                                    If Not IsDBNull(AttributeData("Dia2")) Then DataRow.Dia2 = AttributeData("Dia2")
                                    If Not IsDBNull(AttributeData("Height")) Then DataRow.Height = AttributeData("Height")
                                    If Not IsDBNull(AttributeData("Stems")) Then DataRow.Stems = AttributeData("Stems")
                                    If Not IsDBNull(AttributeData("Flowers")) Then DataRow.Flowers = AttributeData("Flowers")
                                    If Not IsDBNull(AttributeData("Fruits")) Then DataRow.Fruits = AttributeData("Fruits")
                                    If Not IsDBNull(AttributeData("Comment")) Then DataRow.Comment = AttributeData("Comment")
                                    If Not IsDBNull(AttributeData("UV1")) Then DataRow.UV1 = AttributeData("UV1")
                                    If Not IsDBNull(AttributeData("UV2")) Then DataRow.UV2 = AttributeData("UV2")
                                    If Not IsDBNull(AttributeData("UV3")) Then DataRow.UV3 = AttributeData("UV3")

                                End With

                                'Add the new data row
                                WorkingDataset.DataSum_RarePlants.AddDataSum_RarePlantsRow(DataRow)

                            Next

                        Next

                    Next

                Else

                End If

                'get other plants direct methoddata
                pmMethodData = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.Method.FindByMethod_GUID(New Guid(method_GUID_DIRECT))

                'Try the direct
                If Not pmMethodData Is Nothing Then

                    'Get the data table adapter that we can use to access the data
                    adapter = My.Application.CurrentPELTALINDataInstance.DataTableFactory.GetDataTableTableAdapter(My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance, pmMethodData, DataList, My.Application.CurrentPELTALINDataInstance)

                    'Loop through all of the sample data for all of the various macroplot sample events
                    For Each SampleEventData In WorkingDataset.DataDefinition.Rows

                        'Loop through all of the sample data related to the macroplot sample events
                        For Each SampleData As System.Data.DataRow In adapter.GetSampleDataGivenSampleEvent(My.Application.CurrentPELTALINDataInstance.DataSet.SampleEvent.FindBySampleEvent_GUID(SampleEventData.SampleEvent_GUID))

                            'Loop through all of the attribute data related to the sample data
                            For Each AttributeData As System.Data.DataRow In adapter.GetAttributeDataGivenSampleData(SampleData)

                                'Adding a new row
                                DataRow = WorkingDataset.DataSum_RarePlants.NewDataSum_RarePlantsRow
                                With DataRow

                                    'strata columns
                                    If Not SampleEventData.IsStrataNull Then DataRow.Strata = SampleEventData.Strata
                                    If Not SampleEventData.IsPlotCountNull Then DataRow.PlotCount = SampleEventData.PlotCount
                                    If Not SampleEventData.IsRegUnitNull Then DataRow.RegUnit = SampleEventData.RegUnit
                                    If Not SampleEventData.IsProjUnitNull Then DataRow.ProjUnit = SampleEventData.ProjUnit
                                    If Not SampleEventData.IsMacroplotNull Then DataRow.Macroplot = SampleEventData.Macroplot
                                    If Not SampleEventData.IsMacroplot_GUIDNull Then DataRow.Macroplot_GUID = SampleEventData.Macroplot_GUID
                                    If Not SampleEventData.IsMonStatusNull Then DataRow.MonStatus = SampleEventData.MonStatus
                                    If Not SampleEventData.IsMonStatusOrdNull Then DataRow.MonStatusOrd = SampleEventData.MonStatusOrd

                                    'Get the species symbol
                                    If IsDBNull(AttributeData("Spp_GUID")) Then
                                        DataRow.Species = "None"
                                    Else
                                        LocalSpeciesData = My.Application.CurrentPELTALINDataInstance.DataSet.LocalSpecies.FindByLocalSpecies_GUID(CType(AttributeData("Spp_GUID"), Guid))
                                        If LocalSpeciesData Is Nothing Then
                                            DataRow.Species = "None"
                                        Else
                                            DataRow.Species = LocalSpeciesData.LocalSpecies_Symbol
                                        End If
                                    End If

                                    If Not IsDBNull(AttributeData("PlantNo")) Then DataRow.PlantNo = AttributeData("PlantNo")
                                    ' Direct-method distances are taken as meters and stored in
                                    ' feet, so 10 becomes 32.8084. Indirect-method values above are
                                    ' copied without any conversion.
                                    If Not IsDBNull(AttributeData("DistAlongBL")) Then DataRow.DistAlongBL = CDbl(AttributeData("DistAlongBL")) * 3.28084
                                    If Not IsDBNull(AttributeData("DistFromBL")) Then DataRow.DistFromBL = CDbl(AttributeData("DistFromBL")) * 3.28084
                                    If Not IsDBNull(AttributeData("Status")) Then DataRow.Status = AttributeData("Status")
                                    If Not IsDBNull(AttributeData("Stage")) Then DataRow.Stage = AttributeData("Stage")
                                    ' Direct-method diameters are taken as centimeters and stored
                                    ' in inches, so 2 becomes about 0.787.
                                    If Not IsDBNull(AttributeData("MaxDia")) Then DataRow.MaxDia = CDbl(AttributeData("MaxDia")) * 0.393701
                                    If Not IsDBNull(AttributeData("Dia2")) Then DataRow.Dia2 = CDbl(AttributeData("Dia2")) * 0.393701
                                    If Not IsDBNull(AttributeData("Height")) Then DataRow.Height = CDbl(AttributeData("Height")) * 3.28084
                                    If Not IsDBNull(AttributeData("Stems")) Then DataRow.Stems = AttributeData("Stems")
                                    If Not IsDBNull(AttributeData("Flowers")) Then DataRow.Flowers = AttributeData("Flowers")
                                    If Not IsDBNull(AttributeData("Fruits")) Then DataRow.Fruits = AttributeData("Fruits")
                                    If Not IsDBNull(AttributeData("Comment")) Then DataRow.Comment = AttributeData("Comment")
                                    If Not IsDBNull(AttributeData("UV1")) Then DataRow.UV1 = AttributeData("UV1")
                                    If Not IsDBNull(AttributeData("UV2")) Then DataRow.UV2 = AttributeData("UV2")
                                    If Not IsDBNull(AttributeData("UV3")) Then DataRow.UV3 = AttributeData("UV3")

                                End With

                                'Add the new data row
                                WorkingDataset.DataSum_RarePlants.AddDataSum_RarePlantsRow(DataRow)

                            Next

                        Next

                    Next

                Else

                End If

                ' Metric display applies after both branches. The loop converts every
                ' row in DataSum_RarePlants, including the indirect rows added above,
                ' whichever methods are in the protocol.
                If Me.radMetric.Checked Then
                    For Each row In WorkingDataset.DataSum_RarePlants
                        'convert from english system to metric system
                        If Not row.IsDistAlongBLNull Then row.DistAlongBL = row.DistAlongBL * 0.3048
                        ' Each direct value makes a round trip back to its original. For example,
                        ' 10 m becomes 32.8084 ft above, and 32.8084 * 0.3048 gives about 10
                        ' m here.
                        If Not row.IsDistFromBLNull Then row.DistFromBL = row.DistFromBL * 0.3048
                        If Not row.IsHeightNull Then row.Height = row.Height * 0.3048
                        If Not row.IsMaxDiaNull Then row.MaxDia = row.MaxDia * 2.54
                        If Not row.IsDia2Null Then row.Dia2 = row.Dia2 * 2.54

                    Next
                End If

            Catch ex As Exception
                ' Errors are logged and not rethrown, so callers get a partly filled table with no
                ' sign of failure.
                ExceptionHandling.LogExceptionInFunction(ex, False)
            End Try

        End Sub

#End Region

#End Region

#End Region

#Region "FVS"
        'this function fills the FVS data definition, tree, stand and plot data tables from PELTALIN data.
        'these datatables are used to collect the needed data and build the FVS SQLite db
        Private Sub FillFVSTables(ByRef WorkingDataset As PELTALIN.DataAccessModule.PELTALINDataAccess.PELTALINSummaryDataSet)
            Dim selectedMacroplots As New List(Of String)

            ' A failure in any step is logged and skips every later step, including building the
            ' database.
            Try
                ' The data definition has to come first because the tree, stand and plot fills
                ' that follow depend on it. Tree and tree-strata tables are always filled.
                FillDataDefinitionFVS(WorkingDataset)
                FillFVSTree_DataTable(WorkingDataset)
                FillFVSTreeStrata_DataTable(WorkingDataset)

                ' Stand and plot tables, with their strata versions, are filled only when radFVS
                ' is checked. Otherwise the database is built from the tree tables alone.
                If radFVS.Checked = True Then
                    FillFVSStand_DataTable(WorkingDataset)
                    FillFVSStandStrata_DataTable(WorkingDataset)
                    FillFVSPlot_DataTable(WorkingDataset)
                    FillFVSPlotStrata_DataTable(WorkingDataset)
                Else

                End If

                ' The SQLite database is built from whatever tables were filled above, so its
                ' content depends on the radFVS choice.
                BuildFVSSQLiteDB(WorkingDataset)
                ' chkBoxTrees is cleared only when the build finishes. Any exception jumps past
                ' this line and leaves it checked.
                chkBoxTrees.Checked = False
            Catch ex As Exception
                ' The exception is not rethrown, so callers cannot tell whether the FVS database
                ' was built.
                ExceptionHandling.LogExceptionInFunction(ex, False)
            End Try

        End Sub

        ''' <summary>
        ''' Lets the user name the SQLite database the FVS export writes; the full path goes to
        ''' txtFileDirectory, which BuildFVSSQLiteDB reads.
        ''' </summary>
        Private Sub btnFVSFileDirectory_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnFVSFileDirectory.Click
            Try
                SaveFileDialogAccessDB.Filter = "SQLite Database (*.db)|*.db|All Files(*.*)|*.*"
                SaveFileDialogAccessDB.DefaultExt = ".db"
                SaveFileDialogAccessDB.FileName = _ProjectUnitRow.ProjectUnit_Name & "_FVS.db"
                If SaveFileDialogAccessDB.ShowDialog() = DialogResult.OK Then txtFileDirectory.Text = SaveFileDialogAccessDB.FileName
            Catch ex As Exception
                ExceptionHandling.LogExceptionInHandler(ex, False)
            End Try
        End Sub

        ''' <summary>
        ''' Runs the FVS export into the chosen file. FillFVSTables clears chkBoxTrees only when the
        ''' database was built, so the box tells whether the export finished.
        ''' </summary>
        Private Sub btnFVSExport_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnFVSExport.Click
            Try
                If txtFileDirectory.Text = "" Then
                    MsgBox("Select the SQLite database name and directory for the FVS files.     ", 48, "FVS Input Error")
                    Exit Sub
                End If
                If cboVariant.SelectedItem Is Nothing OrElse (radFVS.Checked AndAlso (cboForest.Text.IndexOf("-") < 1 OrElse cboHabitatType.Text.IndexOf("-") < 1)) Then
                    MsgBox("Select a variant, a forest / district and a habitat type (code - name).     ", 48, "FVS Input Error")
                    Exit Sub
                End If
                Cursor = Cursors.WaitCursor
                chkBoxTrees.Checked = True
                FillFVSTables(New PELTALINSummaryDataSet)
                Cursor = Cursors.Default
                If Not chkBoxTrees.Checked Then MsgBox("FVS export complete.     ", MsgBoxStyle.Information, "FVS Export")
            Catch ex As Exception
                ExceptionHandling.LogExceptionInHandler(ex, False)
            Finally
                Cursor = Cursors.Default
            End Try
        End Sub

        ''' <summary>
        ''' Fills the forest and habitat type lists with the entries of the chosen variant.
        ''' </summary>
        Private Sub cboVariant_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboVariant.SelectedIndexChanged
            Try
                Dim variantName As String = cboVariant.SelectedItem.ToString
                cboForest.Items.Clear()
                cboForest.Text = ""
                cboHabitatType.Items.Clear()
                cboHabitatType.Text = ""
                If _VariantLocation.ContainsKey(variantName) Then cboForest.Items.AddRange(_VariantLocation(variantName).ToArray)
                If _VariantHT.ContainsKey(variantName) Then cboHabitatType.Items.AddRange(_VariantHT(variantName).ToArray)
                cboForest.Enabled = cboForest.Items.Count > 0
                ' A variant without a list takes the habitat type typed as "code - name".
                cboHabitatType.Enabled = True
                cboForest_SelectedIndexChanged(sender, e)
            Catch ex As Exception
                ExceptionHandling.LogExceptionInHandler(ex, False)
            End Try
        End Sub

        ''' <summary>
        ''' A compartment number is asked for only for the forest districts that use one.
        ''' </summary>
        Private Sub cboForest_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboForest.SelectedIndexChanged
            txtCompartment.Enabled = _CompartmentForests.Contains(cboForest.Text)
            lblCompartment.Enabled = txtCompartment.Enabled
        End Sub


#End Region

    End Class

End Namespace
