' Builds the data behind the ExpDuffLitt summary report in four steps. A working table gets one
' row per sample record or transect attribute record, taken from two protocol methods. Each
' working row then receives the bulk densities of its related fuel constant set. Finally one of
' two summary routines, chosen by the strata flag, fills a summary table.
' FillExpDuffLittSummaryData drives this sequence and FillExpDuffLitt_DataTable builds the rows;
' they share the WorkingDataset passed by reference and a FuelConstErr flag that stops the summary
' when set. When the metric option is checked, loads and depths in the finished summary rows are
' converted in place.
Imports PELTALIN.DataCapture.DataCaptureIOManager
Imports PELTALIN.DataAccessModule
Imports PELTALIN.DataAccessModule.PELTALINDataAccess
Imports PELTALIN.ErrorModule
Imports PELTALIN.DataCapture.Utilities
Imports PELTALIN.DataAccessModule.ProtocolManagerDataAccess
Imports Microsoft.Reporting.WinForms

Namespace WinControls.Analysis
Partial Public Class Analysis_Builder
    Inherits PELTALIN.ClassLibrary.WinControls.AbstractBuilderControl

    ''' <summary>
    ''' Fills WorkingDataset for either the plain or the strata form of the report, then converts
    ''' the summary values when radMetric is checked. Any exception is logged and swallowed, so the
    ''' caller gets back whatever tables were filled before the failure.
    ''' </summary>
    Private Sub FillExpDuffLittSummaryData(ByRef WorkingDataset As PELTALINSummaryDataSet, ByVal StrataReport As Boolean)
        Try
            ' Six working table column names, in this order, are handed to whichever summary
            ' routine runs, so changing the set or the order changes what that routine receives.
            Dim MethodGUIDList As New List(Of String)
            MethodGUIDList.Add(WorkingDataset.ExpDuffLitt_Data.StrataColumn.ColumnName)
            MethodGUIDList.Add(WorkingDataset.ExpDuffLitt_Data.ProjUnitColumn.ColumnName)
            MethodGUIDList.Add(WorkingDataset.ExpDuffLitt_Data.Macroplot_GUIDColumn.ColumnName)
            MethodGUIDList.Add(WorkingDataset.ExpDuffLitt_Data.MacroplotColumn.ColumnName)
            MethodGUIDList.Add(WorkingDataset.ExpDuffLitt_Data.MonStatusOrdColumn.ColumnName)
            MethodGUIDList.Add(WorkingDataset.ExpDuffLitt_Data.MonStatusColumn.ColumnName)
            ' Only FillExpDuffLitt_DataTable changes this, through its ByRef parameter; starting
            ' at False means that only a detected problem can block the summary.
            Dim FuelConstErr As Boolean = False

            ' Must run before the working table fill, because FillExpDuffLitt_DataTable walks the
            ' DataDefinition rows this produces. With no definition rows, no working rows are made
            ' and the bulk density pass cannot raise FuelConstErr.
            FillDataDefinition(WorkingDataset)
            FillExpDuffLitt_DataTable(WorkingDataset, FuelConstErr)

            ' FuelConstErr is True when at least one working row found no fuel constants set, so
            ' its bulk densities were never filled, or when the working table could not be filled.
            If FuelConstErr = True Then
                ' Leaving here means neither summary routine runs and the unit conversion below is
                ' skipped as well.
                MsgBox("Missing fuel constants.     " & vbCrLf &
                       "No data will display on report.     ", MsgBoxStyle.Exclamation, "Summary Report Error")
                Exit Sub
            Else
                ' StrataReport chooses both the summary routine here and, below, which summary
                ' table gets converted, so the two choices always match.
                If Not StrataReport Then
                    FillExpDuffLitt_DataSum(WorkingDataset, MethodGUIDList)
                Else
                    FillExpDuffLitt_DataSumStrata(WorkingDataset, MethodGUIDList)
                End If
            End If

            'Unit conversions
            If Not StrataReport Then
                ' Only the metric option changes values; otherwise the summary rows keep the units
                ' the summary routine produced. Each row is changed in place, so running this
                ' conversion twice on the same table would scale the values twice.
                If radMetric.Checked Then
                    For Each DataSumRow As PELTALINSummaryDataSet.DataSumExpDuffLittRow In WorkingDataset.DataSumExpDuffLitt.Rows
                        ' Null cells are skipped because reading a null column through a typed row
                        ' property throws.
                        If Not DataSumRow.IsLitterNull Then
                            ' Loads are multiplied by 0.22417; for example, a Litter value of 10
                            ' becomes 2.2417.
                            DataSumRow.Litter = DataSumRow.Litter * 0.22417
                        End If
                        If Not DataSumRow.IsLiveMossNull Then
                            DataSumRow.LiveMoss = DataSumRow.LiveMoss * 0.22417
                        End If
                        If Not DataSumRow.IsDeadMossNull Then
                            DataSumRow.DeadMoss = DataSumRow.DeadMoss * 0.22417
                        End If
                        If Not DataSumRow.IsUpperDuffNull Then
                            DataSumRow.UpperDuff = DataSumRow.UpperDuff * 0.22417
                        End If
                        If Not DataSumRow.IsLowerDuffNull Then
                            DataSumRow.LowerDuff = DataSumRow.LowerDuff * 0.22417
                        End If
                        If Not DataSumRow.IsLichenNull Then
                            DataSumRow.Lichen = DataSumRow.Lichen * 0.22417
                        End If
                        If Not DataSumRow.IsTotalNull Then
                            DataSumRow.Total = DataSumRow.Total * 0.22417
                        End If

                        ' Depths are multiplied by 2.54, inches to centimetres; for example, a
                        ' LittDep of 3 becomes 7.62.
                        If Not DataSumRow.IsLittDepNull Then
                            DataSumRow.LittDep = DataSumRow.LittDep * 2.54
                        End If
                        If Not DataSumRow.IsLiveMossDepNull Then
                            DataSumRow.LiveMossDep = DataSumRow.LiveMossDep * 2.54
                        End If
                        If Not DataSumRow.IsDeadMossDepNull Then
                            DataSumRow.DeadMossDep = DataSumRow.DeadMossDep * 2.54
                        End If
                        If Not DataSumRow.IsUppDuffDepNull Then
                            DataSumRow.UppDuffDep = DataSumRow.UppDuffDep * 2.54
                        End If
                        If Not DataSumRow.IsLowDuffDepNull Then
                            DataSumRow.LowDuffDep = DataSumRow.LowDuffDep * 2.54
                        End If
                        If Not DataSumRow.IsLichenDepNull Then
                            DataSumRow.LichenDep = DataSumRow.LichenDep * 2.54
                        End If
                        If Not DataSumRow.IsTotalDepNull Then
                            DataSumRow.TotalDep = DataSumRow.TotalDep * 2.54
                        End If
                        ' FuelBedDep is converted like the layer depths, although it has no
                        ' matching load column above.
                        If Not DataSumRow.IsFuelBedDepNull Then
                            DataSumRow.FuelBedDep = DataSumRow.FuelBedDep * 2.54
                        End If
                    Next
                Else
                End If
            Else
                ' Applies the same factors as the plain branch to the strata summary table, so a
                ' change to either factor has to be made in both branches to keep the two reports
                ' in agreement.
                If radMetric.Checked Then
                    For Each DataSumRow As PELTALINSummaryDataSet.DataSumExpDuffLitt_StrataRow In WorkingDataset.DataSumExpDuffLitt_Strata.Rows
                        If Not DataSumRow.IsLitterNull Then
                            DataSumRow.Litter = DataSumRow.Litter * 0.22417
                        End If
                        If Not DataSumRow.IsLiveMossNull Then
                            DataSumRow.LiveMoss = DataSumRow.LiveMoss * 0.22417
                        End If
                        If Not DataSumRow.IsDeadMossNull Then
                            DataSumRow.DeadMoss = DataSumRow.DeadMoss * 0.22417
                        End If
                        If Not DataSumRow.IsUpperDuffNull Then
                            DataSumRow.UpperDuff = DataSumRow.UpperDuff * 0.22417
                        End If
                        If Not DataSumRow.IsLowerDuffNull Then
                            DataSumRow.LowerDuff = DataSumRow.LowerDuff * 0.22417
                        End If
                        If Not DataSumRow.IsLichenNull Then
                            DataSumRow.Lichen = DataSumRow.Lichen * 0.22417
                        End If
                        If Not DataSumRow.IsTotalNull Then
                            DataSumRow.Total = DataSumRow.Total * 0.22417
                        End If

                        If Not DataSumRow.IsLittDepNull Then
                            DataSumRow.LittDep = DataSumRow.LittDep * 2.54
                        End If
                        If Not DataSumRow.IsLiveMossDepNull Then
                            DataSumRow.LiveMossDep = DataSumRow.LiveMossDep * 2.54
                        End If
                        If Not DataSumRow.IsDeadMossDepNull Then
                            DataSumRow.DeadMossDep = DataSumRow.DeadMossDep * 2.54
                        End If
                        If Not DataSumRow.IsUppDuffDepNull Then
                            DataSumRow.UppDuffDep = DataSumRow.UppDuffDep * 2.54
                        End If
                        If Not DataSumRow.IsLowDuffDepNull Then
                            DataSumRow.LowDuffDep = DataSumRow.LowDuffDep * 2.54
                        End If
                        If Not DataSumRow.IsLichenDepNull Then
                            DataSumRow.LichenDep = DataSumRow.LichenDep * 2.54
                        End If
                        If Not DataSumRow.IsTotalDepNull Then
                            DataSumRow.TotalDep = DataSumRow.TotalDep * 2.54
                        End If
                        If Not DataSumRow.IsFuelBedDepNull Then
                            DataSumRow.FuelBedDep = DataSumRow.FuelBedDep * 2.54
                        End If
                    Next
                Else
                End If
            End If
        Catch ex As Exception
            ' The exception is not rethrown, so a failure at any step ends this method after
            ' logging and the report shows whatever the tables hold at that point.
            ExceptionHandling.LogExceptionInFunction(ex, False)
        End Try
    End Sub

    ''' <summary>
    ''' Builds ExpDuffLitt_Data from the sample data of two protocol methods. It then copies every
    ''' fuel constant set into ExpDLFuelConstants and gives each working row the bulk densities of
    ''' its related set. FuelConstErr is only ever set to True here and never cleared, so the
    ''' caller's initial value survives when nothing goes wrong.
    ''' </summary>
    Private Sub FillExpDuffLitt_DataTable(ByRef WorkingDataset As PELTALINSummaryDataSet, ByRef FuelConstErr As Boolean)
        Try
            Dim MacroplotSEGUIDAdapter As DataTableTableAdapter
            Dim MethodRow As PMDataSet.MethodRow
            Dim sampleEventRows As New List(Of PELTALINDataset.SampleEventRow)
            Dim ExpDuffLittRow As PELTALINSummaryDataSet.ExpDuffLitt_DataRow
            Dim FuelConstRow As PELTALINSummaryDataSet.ExpDLFuelConstantsRow

            'Find the sample event rows in the data definition table
            For Each DataDefRow As PELTALINSummaryDataSet.DataDefinitionRow In WorkingDataset.DataDefinition.Rows
                ' Both table adapters below are built from this list, so it must hold one entry
                ' per DataDefinition row before either adapter is created.
                sampleEventRows.Add(My.Application.CurrentPELTALINDataInstance.DataSet.SampleEvent. _
                         FindBySampleEvent_GUID(DataDefRow.SampleEvent_GUID))
            Next

            '******************************************************************************************************************
            '2010.04.26: Modifications were made through out this report due to changes made to the coarse woody debris protocol model
            '******************************************************************************************************************

            MethodRow = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance. _
                    DataSet.Method.FindByMethod_GUID(New Guid("2655ea3b-f727-48c2-994b-f9b97792cb53"))
            ' When the protocol data set has no method with this fixed GUID, the whole block is
            ' skipped without an error and no rows come from this method.
            If Not (MethodRow Is Nothing) Then
                ' The adapter is built for this method and the collected sample events, then
                ' queried once per sample event and again per sample record.
                MacroplotSEGUIDAdapter = My.Application.CurrentPELTALINDataInstance.DataTableFactory. _
                    GetDataTableTableAdapter(My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance, _
                    MethodRow, _
                    sampleEventRows, My.Application.CurrentPELTALINDataInstance)

                ' The outer loop runs per DataDefinition row so that each working row can copy
                ' that row's strata, unit, plot and status fields.
                For Each dataDefRow As PELTALINSummaryDataSet.DataDefinitionRow In WorkingDataset.DataDefinition.Rows
                    ' Sample records are fetched per definition row, so a sample event listed in
                    ' two DataDefinition rows contributes its records twice.
                    For Each dr As DataRow In MacroplotSEGUIDAdapter.GetSampleDataGivenSampleEvent( _
                            My.Application.CurrentPELTALINDataInstance.DataSet.SampleEvent.FindBySampleEvent_GUID( _
                             dataDefRow.SampleEvent_GUID))

                        ' A sample record with no attribute records still gets one working row, so
                        ' its plot stays represented. That row carries only the definition fields,
                        ' NumTran and the Default constant set name, and all of its depths stay
                        ' null.
                        If MacroplotSEGUIDAdapter.GetAttributeDataGivenSampleData(dr).Length = 0 Then
                            'If the transect node doesn't have attribute data populate a single row
                            ExpDuffLittRow = WorkingDataset.ExpDuffLitt_Data.NewExpDuffLitt_DataRow
                            With ExpDuffLittRow
                                ' Inside this inner With, a leading dot refers to dataDefRow, not
                                ' to the working row. Each definition field is copied only when it
                                ' is not null; otherwise the working column is left null.
                                With dataDefRow
                                    If Not .IsStrataNull Then ExpDuffLittRow.Strata = dataDefRow.Strata
                                    If Not .IsPlotCountNull Then ExpDuffLittRow.PlotCount = .PlotCount
                                    If Not .IsRegUnitNull Then ExpDuffLittRow.RegUnit = dataDefRow.RegUnit
                                    If Not .IsProjUnitNull Then ExpDuffLittRow.ProjUnit = dataDefRow.ProjUnit
                                    If Not .IsMacroplot_GUIDNull Then ExpDuffLittRow.Macroplot_GUID = dataDefRow.Macroplot_GUID
                                    If Not .IsMacroplotNull Then ExpDuffLittRow.Macroplot = dataDefRow.Macroplot
                                    If Not .IsMonStatusNull Then ExpDuffLittRow.MonStatus = dataDefRow.MonStatus
                                    If Not .IsMonStatusOrdNull Then ExpDuffLittRow.MonStatusOrd = dataDefRow.MonStatusOrd
                                End With

                                ' NumTran comes from the sample record, not from an attribute
                                ' record, so every working row built from one record repeats the
                                ' same count.
                                If Not IsDBNull(dr.Item("NumTran")) Then ExpDuffLittRow.NumTran = dr.Item("NumTran")
                                ' Placeholder rows are given Default as their constant set name,
                                ' the same value the bulk density pass compares against when
                                ' deciding whether custom constants are in use.
                                ExpDuffLittRow.ExpDLFuConSt = "Default"
                            End With
                            WorkingDataset.ExpDuffLitt_Data.AddExpDuffLitt_DataRow(ExpDuffLittRow)
                        End If

                        ' Produces one working row per attribute record, repeating the definition
                        ' fields and NumTran on each; any null attribute leaves its column null.
                        For Each TransectRow As DataRow In MacroplotSEGUIDAdapter.GetAttributeDataGivenSampleData(dr)
                            'Fill in the rows of the working table
                            ExpDuffLittRow = WorkingDataset.ExpDuffLitt_Data.NewExpDuffLitt_DataRow
                            With ExpDuffLittRow
                                With dataDefRow
                                    If Not .IsStrataNull Then ExpDuffLittRow.Strata = dataDefRow.Strata
                                    If Not .IsPlotCountNull Then ExpDuffLittRow.PlotCount = .PlotCount
                                    If Not .IsRegUnitNull Then ExpDuffLittRow.RegUnit = dataDefRow.RegUnit
                                    If Not .IsProjUnitNull Then ExpDuffLittRow.ProjUnit = dataDefRow.ProjUnit
                                    If Not .IsMacroplot_GUIDNull Then ExpDuffLittRow.Macroplot_GUID = dataDefRow.Macroplot_GUID
                                    If Not .IsMacroplotNull Then ExpDuffLittRow.Macroplot = dataDefRow.Macroplot
                                    If Not .IsMonStatusNull Then ExpDuffLittRow.MonStatus = dataDefRow.MonStatus
                                    If Not .IsMonStatusOrdNull Then ExpDuffLittRow.MonStatusOrd = dataDefRow.MonStatusOrd
                                End With

                                If Not IsDBNull(dr.Item("NumTran")) Then ExpDuffLittRow.NumTran = dr.Item("NumTran")
                                If Not IsDBNull(TransectRow.Item("Transect")) _
                                    Then ExpDuffLittRow.Transect = TransectRow.Item("Transect")
                                If Not IsDBNull(TransectRow.Item("SampLoc")) _
                                    Then ExpDuffLittRow.SampLoc = TransectRow.Item("SampLoc")
                                If Not IsDBNull(TransectRow.Item("LittDep")) _
                                    Then ExpDuffLittRow.LittDep = TransectRow.Item("LittDep")
                                If Not IsDBNull(TransectRow.Item("LiveMoss")) _
                                    Then ExpDuffLittRow.LiveMoss = TransectRow.Item("LiveMoss")
                                If Not IsDBNull(TransectRow.Item("DeadMoss")) _
                                    Then ExpDuffLittRow.DeadMoss = TransectRow.Item("DeadMoss")
                                If Not IsDBNull(TransectRow.Item("UppDuffDep")) _
                                    Then ExpDuffLittRow.UppDuffDep = TransectRow.Item("UppDuffDep")
                                If Not IsDBNull(TransectRow.Item("LowDuffDep")) _
                                    Then ExpDuffLittRow.LowDuffDep = TransectRow.Item("LowDuffDep")
                                If Not IsDBNull(TransectRow.Item("LichDep")) _
                                    Then ExpDuffLittRow.LichDep = TransectRow.Item("LichDep")
                                If Not IsDBNull(TransectRow.Item("FuelBedDep")) _
                                    Then ExpDuffLittRow.FuelBedDep = TransectRow.Item("FuelBedDep")
                                ' When the record names no constant set, ExpDLFuConSt stays null
                                ' here, unlike placeholder rows, which always get Default.
                                If Not IsDBNull(TransectRow.Item("ExpDLFuConSt")) _
                                    Then ExpDuffLittRow.ExpDLFuConSt = TransectRow.Item("ExpDLFuConSt")
                            End With
                            ' Rows are added in definition row order, then by sample record, then
                            ' by attribute record.
                            WorkingDataset.ExpDuffLitt_Data.AddExpDuffLitt_DataRow(ExpDuffLittRow)
                        Next
                    Next
                Next
            Else
            End If

            'Add data for the duff & litter Alternative protocol
            '**********************************************************************************************************************
            MethodRow = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance. _
                DataSet.Method.FindByMethod_GUID(New Guid("2e86ec0a-041d-40b1-9337-734682300983"))
            ' The second method is handled like the first, except that its depths are converted as
            ' they are read. When this method is absent, the first method's rows stand alone.
            If Not (MethodRow Is Nothing) Then
                MacroplotSEGUIDAdapter = My.Application.CurrentPELTALINDataInstance.DataTableFactory. _
                    GetDataTableTableAdapter(My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance, _
                    MethodRow, _
                    sampleEventRows, My.Application.CurrentPELTALINDataInstance)

                For Each dataDefRow As PELTALINSummaryDataSet.DataDefinitionRow In WorkingDataset.DataDefinition.Rows
                    For Each dr As DataRow In MacroplotSEGUIDAdapter.GetSampleDataGivenSampleEvent( _
                            My.Application.CurrentPELTALINDataInstance.DataSet.SampleEvent.FindBySampleEvent_GUID( _
                             dataDefRow.SampleEvent_GUID))

                        ' Records without attributes get a Default placeholder row here too, so
                        ' this method's plots are represented just like the first method's.
                        If MacroplotSEGUIDAdapter.GetAttributeDataGivenSampleData(dr).Length = 0 Then
                            'If the transect node doesn't have attribute data populate a single row
                            ExpDuffLittRow = WorkingDataset.ExpDuffLitt_Data.NewExpDuffLitt_DataRow
                            With ExpDuffLittRow
                                With dataDefRow
                                    If Not .IsStrataNull Then ExpDuffLittRow.Strata = dataDefRow.Strata
                                    If Not .IsPlotCountNull Then ExpDuffLittRow.PlotCount = .PlotCount
                                    If Not .IsRegUnitNull Then ExpDuffLittRow.RegUnit = dataDefRow.RegUnit
                                    If Not .IsProjUnitNull Then ExpDuffLittRow.ProjUnit = dataDefRow.ProjUnit
                                    If Not .IsMacroplot_GUIDNull Then ExpDuffLittRow.Macroplot_GUID = dataDefRow.Macroplot_GUID
                                    If Not .IsMacroplotNull Then ExpDuffLittRow.Macroplot = dataDefRow.Macroplot
                                    If Not .IsMonStatusNull Then ExpDuffLittRow.MonStatus = dataDefRow.MonStatus
                                    If Not .IsMonStatusOrdNull Then ExpDuffLittRow.MonStatusOrd = dataDefRow.MonStatusOrd
                                End With

                                If Not IsDBNull(dr.Item("NumTran")) Then ExpDuffLittRow.NumTran = dr.Item("NumTran")
                                ExpDuffLittRow.ExpDLFuConSt = "Default"
                            End With
                            WorkingDataset.ExpDuffLitt_Data.AddExpDuffLitt_DataRow(ExpDuffLittRow)
                        End If

                        For Each TransectRow As DataRow In MacroplotSEGUIDAdapter.GetAttributeDataGivenSampleData(dr)
                            'Fill in the rows of the working table
                            ExpDuffLittRow = WorkingDataset.ExpDuffLitt_Data.NewExpDuffLitt_DataRow
                            With ExpDuffLittRow
                                With dataDefRow
                                    If Not .IsStrataNull Then ExpDuffLittRow.Strata = dataDefRow.Strata
                                    If Not .IsPlotCountNull Then ExpDuffLittRow.PlotCount = .PlotCount
                                    If Not .IsRegUnitNull Then ExpDuffLittRow.RegUnit = dataDefRow.RegUnit
                                    If Not .IsProjUnitNull Then ExpDuffLittRow.ProjUnit = dataDefRow.ProjUnit
                                    If Not .IsMacroplot_GUIDNull Then ExpDuffLittRow.Macroplot_GUID = dataDefRow.Macroplot_GUID
                                    If Not .IsMacroplotNull Then ExpDuffLittRow.Macroplot = dataDefRow.Macroplot
                                    If Not .IsMonStatusNull Then ExpDuffLittRow.MonStatus = dataDefRow.MonStatus
                                    If Not .IsMonStatusOrdNull Then ExpDuffLittRow.MonStatusOrd = dataDefRow.MonStatusOrd
                                End With

                                ' As above, NumTran is taken from the sample record and repeated
                                ' on every attribute row.
                                If Not IsDBNull(dr.Item("NumTran")) Then ExpDuffLittRow.NumTran = dr.Item("NumTran")
                                If Not IsDBNull(TransectRow.Item("Transect")) _
                                    Then ExpDuffLittRow.Transect = TransectRow.Item("Transect")
                                If Not IsDBNull(TransectRow.Item("SampLoc")) _
                                    Then ExpDuffLittRow.SampLoc = TransectRow.Item("SampLoc")
                                'Convert data to customary units
                                If Not IsDBNull(TransectRow.Item("LittDep")) _
                                    Then ExpDuffLittRow.LittDep = CDbl(TransectRow.Item("LittDep")) * 0.3937
                                ' Each depth, LittDep included, is multiplied by 0.3937,
                                ' centimetres to inches, so rows from both methods share one unit.
                                ' For example, 5 becomes 1.9685, and the metric option later
                                ' multiplies this by 2.54, giving about 5.0 again. CDbl throws on
                                ' a value it cannot convert, which ends the method through the
                                ' catch.
                                If Not IsDBNull(TransectRow.Item("LiveMoss")) _
                                    Then ExpDuffLittRow.LiveMoss = CDbl(TransectRow.Item("LiveMoss")) * 0.3937
                                If Not IsDBNull(TransectRow.Item("DeadMoss")) _
                                    Then ExpDuffLittRow.DeadMoss = CDbl(TransectRow.Item("DeadMoss")) * 0.3937
                                If Not IsDBNull(TransectRow.Item("UppDuffDep")) _
                                    Then ExpDuffLittRow.UppDuffDep = CDbl(TransectRow.Item("UppDuffDep")) * 0.3937
                                If Not IsDBNull(TransectRow.Item("LowDuffDep")) _
                                Then ExpDuffLittRow.LowDuffDep = CDbl(TransectRow.Item("LowDuffDep")) * 0.3937
                                If Not IsDBNull(TransectRow.Item("LichDep")) _
                                    Then ExpDuffLittRow.LichDep = CDbl(TransectRow.Item("LichDep")) * 0.3937
                                If Not IsDBNull(TransectRow.Item("FuelBedDep")) _
                                    Then ExpDuffLittRow.FuelBedDep = CDbl(TransectRow.Item("FuelBedDep")) * 0.3937
                                ' The constant set name is copied unchanged; only the depths are
                                ' converted.
                                If Not IsDBNull(TransectRow.Item("ExpDLFuConSt")) _
                                    Then ExpDuffLittRow.ExpDLFuConSt = TransectRow.Item("ExpDLFuConSt")
                            End With
                            WorkingDataset.ExpDuffLitt_Data.AddExpDuffLitt_DataRow(ExpDuffLittRow)
                        Next
                    Next
                Next
            Else
            End If

            ' Every fuel constant set in the data instance is copied, whether or not any row uses
            ' it. This must come before the bulk density pass, since a working row can only find
            ' related constants that already exist in ExpDLFuelConstants.
            For Each FuelConstRowDC As PELTALINDataset.FuelConstants_ExpDLRow In My.Application.CurrentPELTALINDataInstance. _
                    DataSet.FuelConstants_ExpDL.Rows
                FuelConstRow = WorkingDataset.ExpDLFuelConstants.NewExpDLFuelConstantsRow

                FuelConstRow.ExpDLFuConSt = FuelConstRowDC.ExpDLFuConSt
                FuelConstRow.LittBD = FuelConstRowDC.LittBD
                FuelConstRow.LiveMossBD = FuelConstRowDC.LiveMossBD
                FuelConstRow.DeadMossBD = FuelConstRowDC.DeadMossBD
                FuelConstRow.UpperDuffBD = FuelConstRowDC.UpperDuffBD
                FuelConstRow.LowerDuffBD = FuelConstRowDC.LowerDuffBD
                FuelConstRow.LichenBD = FuelConstRowDC.LichenBD

                ' Each copied set carries its name and six bulk densities; these values are copied
                ' straight across, with no unit conversion.
                WorkingDataset.ExpDLFuelConstants.AddExpDLFuelConstantsRow(FuelConstRow)
            Next

            'Iterate through once to fill in bulk density values
            For Each ExpDuffLittRow In WorkingDataset.ExpDuffLitt_Data.Rows
                ' GetExpDLFuelConstantsRows follows the typed dataset relation, and when several
                ' rows come back only the first supplies bulk densities. A row with no related
                ' constants sets FuelConstErr but the loop continues, so the remaining rows still
                ' receive their values.
                If ExpDuffLittRow.GetExpDLFuelConstantsRows.Length > 0 Then
                    'To prevent the report from running when the selected fuel constant isn't correct
                    If Not ExpDuffLittRow.GetExpDLFuelConstantsRows(0).ExpDLFuConSt = "Default" Then
                        ' _CustomFuelConstants is only set here and never cleared, so a single row
                        ' using any set other than Default marks the whole run.
                        _CustomFuelConstants = True
                    End If

                    ' All six bulk densities are copied onto the working row from the same related
                    ' constant row.
                    ExpDuffLittRow.LittBD = ExpDuffLittRow.GetExpDLFuelConstantsRows(0).LittBD
                    ExpDuffLittRow.LiveMossBD = ExpDuffLittRow.GetExpDLFuelConstantsRows(0).LiveMossBD
                    ExpDuffLittRow.DeadMossBD = ExpDuffLittRow.GetExpDLFuelConstantsRows(0).DeadMossBD
                    ExpDuffLittRow.UpperDuffBD = ExpDuffLittRow.GetExpDLFuelConstantsRows(0).UpperDuffBD
                    ExpDuffLittRow.LowerDuffBD = ExpDuffLittRow.GetExpDLFuelConstantsRows(0).LowerDuffBD
                    ExpDuffLittRow.LichenBD = ExpDuffLittRow.GetExpDLFuelConstantsRows(0).LichenBD
                Else
                    ' A single unmatched row, including a null-named row from the attribute loops,
                    ' is enough to stop the caller from summarising.
                    FuelConstErr = True
                End If
            Next


        Catch ex As Exception
            ' If an error occurs partway through, the tables keep the rows added so far, so
            ' FuelConstErr is set to keep the caller from summarising incomplete data.
            FuelConstErr = True
            ' Logged after the flag is set, so the caller stops even though the exception itself
            ' is not passed back.
            ExceptionHandling.LogExceptionInFunction(ex, False)
        End Try
    End Sub

End Class
End Namespace
