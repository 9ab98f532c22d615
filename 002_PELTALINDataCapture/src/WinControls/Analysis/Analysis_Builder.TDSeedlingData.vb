' Builds the seedling part of an analysis summary in two stages. FillTDSeedling_DataTable covers
' every sample event listed in WorkingDataset.DataDefinition. It reads microplot sample rows and
' tally rows from two protocol methods, copies each event's stratum and plot attributes onto them,
' and writes TDSeedling_Data rows. FillTDSeedling_DataSum runs on the rows that first stage wrote:
' it sorts them by caller-chosen group columns, walks them in order, and adds one DataSumTD_Temp
' row per group holding seedling counts per unit of microplot size, split into live and dead. The
' first stage also raises the shared field _TotalTreeAvgNotAccurate when it meets a microplot of
' size zero, and both stages log any exception and rethrow it.
Imports PELTALIN.DataAccessModule.PELTALINDataAccess.PELTALINSummaryDataSet
Imports PELTALIN.DataAccessModule.PELTALINDataAccess
Imports PELTALIN.DataCapture.WinControls._NavPaneMgmtControl
Imports PELTALIN.ClassLibrary.Utilities
Imports PELTALIN.DataAccessModule
Imports PELTALIN.DataAccessModule.DataStructures
Imports System.Text
Imports PELTALIN.ErrorModule
Imports PELTALIN.DataCapture.WinControls
Imports PELTALIN.ClassLibrary.WinControls
Imports PELTALIN.ClassLibrary.WinControls.FormControls
Imports System.Data.SqlClient
Imports System.Drawing.Drawing2D
Imports PELTALIN.ClassLibrary



Namespace WinControls.Analysis


    Partial Public Class Analysis_Builder
        Inherits AbstractBuilderControl

        ''' <summary>
        ''' Runs the same extraction twice, once for each method found by a fixed GUID. The second
        ''' pass scales size, height and diameter by fixed factors, while the first stores them as
        ''' read. Rows are only appended and never cleared, so a second call on the same dataset
        ''' duplicates them. If neither method exists in the protocol dataset, TDSeedling_Data is
        ''' left untouched.
        ''' </summary>
        Private Sub FillTDSeedling_DataTable(ByRef WorkingDataset As DataAccessModule.PELTALINDataAccess.PELTALINSummaryDataSet)

            Try


                'find the method by information in the dd table
                Dim SelectedSampleEventGuidList As New List(Of PELTALINDataSet.SampleEventRow)

                'find the sample events
                For Each DataDefinitionRowToAdd As PELTALINSummaryDataSet.DataDefinitionRow In WorkingDataset.DataDefinition.Rows
                    ' The list holds the sample event row for each DataDefinition row, in table
                    ' order, and is passed to GetDataTableTableAdapter for both methods below.
                    SelectedSampleEventGuidList.Add(My.Application.CurrentPELTALINDataInstance.DataSet.SampleEvent.FindBySampleEvent_GUID(DataDefinitionRowToAdd.SampleEvent_GUID))
                Next

                Dim SelectedMethod As DataAccessModule.ProtocolManagerDataAccess.PMDataSet.MethodRow
                Dim DefaultStartDateTime As Date
                Dim SelectedMethodDataTableAdapter As PELTALINDataAccess.DataTableTableAdapter
                'collect rawdata for microplot values
                'get the raw data values
                SelectedMethod = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.Method.FindByMethod_GUID(New Guid("ab15e440-9910-42f9-a337-9e3960812d9f"))

                Dim TDSeedling_DataRowToAdd As PELTALINSummaryDataSet.TDSeedling_DataRow

                ' When the protocol dataset has no method with this GUID, the whole first pass is
                ' skipped and only the second method can contribute rows.
                If Not SelectedMethod Is Nothing Then


                    ' The adapter supplies two things: the sample rows of an event, read here for
                    ' their MicroPlotSize column, and for each sample row its attribute rows, read
                    ' for SubFrac, SizeClHt, Spp_GUID, Status, AgeCl, AvgCrwnRto, AvgDia and
                    ' Count.
                    SelectedMethodDataTableAdapter = My.Application.CurrentPELTALINDataInstance.DataTableFactory.GetDataTableTableAdapter(My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance, SelectedMethod, SelectedSampleEventGuidList, My.Application.CurrentPELTALINDataInstance)

                    Dim MicroPlot As PELTALINSummaryDataSet.DataDefinitionRow
                    Dim LocalSpeciesRow As PELTALINDataSet.LocalSpeciesRow


                    ' Each DataDefinition row stands for one sample event, and its stratum and
                    ' plot attributes are copied onto every output row built for that event.
                    For Each MicroPlot In WorkingDataset.DataDefinition.Rows

                        'write the Data per macroplot for method mp - 1.05 - BAM - Microplot/Seedling Form
                        For Each CurrentMicroplot As DataRow In SelectedMethodDataTableAdapter.GetSampleDataGivenSampleEvent(My.Application.CurrentPELTALINDataInstance.DataSet.SampleEvent.FindBySampleEvent_GUID(MicroPlot.SampleEvent_GUID))
                            ' A sample row with no attribute rows still yields one output row, so
                            ' the microplot can reach the later sums even without tallies. The
                            ' attribute loop below then runs zero times for it.
                            If SelectedMethodDataTableAdapter.GetAttributeDataGivenSampleData(CurrentMicroplot).Length = 0 Then
                                TDSeedling_DataRowToAdd = WorkingDataset.TDSeedling_Data.NewTDSeedling_DataRow
                                With TDSeedling_DataRowToAdd
                                    ' Each attribute is copied only when it is set on the
                                    ' DataDefinition row, because reading a null typed column
                                    ' throws. Attributes that are unset stay null on the new row.
                                    If Not MicroPlot.IsStrataNull Then .Strata = MicroPlot.Strata
                                    If Not MicroPlot.IsPlotCountNull Then .PlotCount = MicroPlot.PlotCount
                                    If Not MicroPlot.IsTreesNull Then .StrataCountTrees = MicroPlot.Trees
                                    If Not MicroPlot.IsSaplingsNull Then .StrataCountSaplings = MicroPlot.Saplings
                                    If Not MicroPlot.IsSeedlingsNull Then .StrataCountSeedlings = MicroPlot.Seedlings
                                    If Not MicroPlot.IsRegUnitNull Then .RegUnit = MicroPlot.RegUnit
                                    If Not MicroPlot.IsProjUnitNull Then .ProjUnit = MicroPlot.ProjUnit
                                    If Not MicroPlot.IsMacroplot_GUIDNull Then .Macroplot_GUID = MicroPlot.Macroplot_GUID
                                    If Not MicroPlot.IsMacroplotNull Then .Macroplot = MicroPlot.Macroplot
                                    If Not MicroPlot.IsMonStatusNull Then .MonStatus = MicroPlot.MonStatus
                                    If Not MicroPlot.IsMonStatusOrdNull Then .MonStatusOrd = MicroPlot.MonStatusOrd


                                    If Not IsDBNull(CurrentMicroplot("MicroPlotSize")) Then
                                        .MicroPlotSize = CurrentMicroplot("MicroPlotSize")
                                        ' A recorded size of zero marks a microplot that was not
                                        ' sampled. The row is labelled in Species and the class
                                        ' field _TotalTreeAvgNotAccurate is set to True; nothing
                                        ' in this method sets it back.
                                        If CDbl(CurrentMicroplot("MicroPlotSize")) = 0 Then
                                            .Species = "Seedlings Not Sampled"
                                            _TotalTreeAvgNotAccurate = True
                                        End If
                                    End If

                                End With
                                ' Placeholder rows of size zero pass this test and are kept, so an
                                ' unsampled microplot reaches FillTDSeedling_DataSum, where a zero
                                ' size gives PlotCountSeed 0.
                                If TDSeedling_DataRowToAdd.MicroPlotSize >= 0 Then
                                    WorkingDataset.TDSeedling_Data.AddTDSeedling_DataRow(TDSeedling_DataRowToAdd)
                                End If
                            End If

                            ' One output row is built per attribute row. The plot attributes are
                            ' copied onto each row because FillTDSeedling_DataSum groups rows by
                            ' their own column values.
                            For Each RawDataRow As DataRow In SelectedMethodDataTableAdapter.GetAttributeDataGivenSampleData(CurrentMicroplot)
                                TDSeedling_DataRowToAdd = WorkingDataset.TDSeedling_Data.NewTDSeedling_DataRow
                                With TDSeedling_DataRowToAdd
                                    If Not MicroPlot.IsStrataNull Then .Strata = MicroPlot.Strata
                                    If Not MicroPlot.IsPlotCountNull Then .PlotCount = MicroPlot.PlotCount
                                    If Not MicroPlot.IsTreesNull Then .StrataCountTrees = MicroPlot.Trees
                                    If Not MicroPlot.IsSaplingsNull Then .StrataCountSaplings = MicroPlot.Saplings
                                    If Not MicroPlot.IsSeedlingsNull Then .StrataCountSeedlings = MicroPlot.Seedlings
                                    If Not MicroPlot.IsRegUnitNull Then .RegUnit = MicroPlot.RegUnit
                                    If Not MicroPlot.IsProjUnitNull Then .ProjUnit = MicroPlot.ProjUnit
                                    If Not MicroPlot.IsMacroplot_GUIDNull Then .Macroplot_GUID = MicroPlot.Macroplot_GUID
                                    If Not MicroPlot.IsMacroplotNull Then .Macroplot = MicroPlot.Macroplot
                                    If Not MicroPlot.IsMonStatusNull Then .MonStatus = MicroPlot.MonStatus
                                    If Not MicroPlot.IsMonStatusOrdNull Then .MonStatusOrd = MicroPlot.MonStatusOrd

                                    If Not IsDBNull(CurrentMicroplot("MicroPlotSize")) Then .MicroPlotSize = CurrentMicroplot("MicroPlotSize")
                                    'Subplot Fraction
                                    If Not IsDBNull(RawDataRow("SubFrac")) Then .SubFrac = RawDataRow("SubFrac")
                                    'Size (class height)
                                    If Not IsDBNull(RawDataRow("SizeClHt")) Then .SizeClHt = RawDataRow("SizeClHt")

                                    'Spp_GUID"
                                    If IsDBNull(RawDataRow("Spp_GUID")) Then
                                        .Species = ""
                                        .CommName = ""
                                        .SciName = ""
                                    Else
                                        ' Species fields are resolved through LocalSpecies. A null
                                        ' or unmatched Spp_GUID leaves Species, CommName and
                                        ' SciName as empty strings, and in both of those cases
                                        ' Spp_GUID itself stays null on the output row.
                                        LocalSpeciesRow = My.Application.CurrentPELTALINDataInstance.DataSet.LocalSpecies.FindByLocalSpecies_GUID(CType(RawDataRow("Spp_GUID"), Guid))
                                        If LocalSpeciesRow Is Nothing Then
                                            .Species = ""
                                            .CommName = ""
                                            .SciName = ""
                                        Else
                                            .Spp_GUID = CType(RawDataRow("Spp_GUID"), Guid)
                                            If Not LocalSpeciesRow.IsLocalSpecies_SymbolNull Then .Species = LocalSpeciesRow.LocalSpecies_Symbol
                                            If Not LocalSpeciesRow.IsLocalSpecies_CommonNameNull Then .CommName = LocalSpeciesRow.LocalSpecies_CommonName
                                            ' The scientific name comes from the AuxSpecies parent
                                            ' when the local species has one, and otherwise from
                                            ' MasterSpecies. If neither supplies a name, SciName
                                            ' stays null rather than empty.
                                            If LocalSpeciesRow.AuxSpeciesRow Is Nothing Then
                                                If Not LocalSpeciesRow.MasterSpeciesRow Is Nothing Then
                                                    If Not LocalSpeciesRow.MasterSpeciesRow.IsMasterSpecies_ScientificNameNull Then .SciName = LocalSpeciesRow.MasterSpeciesRow.MasterSpecies_ScientificName
                                                End If

                                            Else
                                                If Not LocalSpeciesRow.AuxSpeciesRow.IsAuxSpecies_ScientificNameNull Then .SciName = LocalSpeciesRow.AuxSpeciesRow.AuxSpecies_ScientificName
                                            End If
                                        End If
                                    End If
                                    ' FillTDSeedling_DataSum reads these status codes: L, H, U and
                                    ' S count as live, and D counts as dead.
                                    If Not IsDBNull(RawDataRow("Status")) Then .Status = RawDataRow("Status")
                                    If Not IsDBNull(RawDataRow("AgeCl")) Then .AgeCl = RawDataRow("AgeCl")
                                    If Not IsDBNull(RawDataRow("AvgCrwnRto")) Then .AvgCrwnRto = RawDataRow("AvgCrwnRto")
                                    If Not IsDBNull(RawDataRow("AvgDia")) Then .AvgDia = RawDataRow("AvgDia")
                                    If Not IsDBNull(RawDataRow("Count")) Then .Count = RawDataRow("Count")

                                End With
                                'typically it would be nice to have the queries condense the data retrieved into a reasonable dataset.  
                                'This work was all done in the old system and good to not have to redesign this out of the system
                                If TDSeedling_DataRowToAdd.MicroPlotSize > 0 Then
                                    ' Tally rows are kept only for a strictly positive size, so
                                    ' tallies from a zero-size or unset microplot never enter the
                                    ' sums.
                                    WorkingDataset.TDSeedling_Data.AddTDSeedling_DataRow(TDSeedling_DataRowToAdd)
                                End If

                            Next


                        Next

                    Next

                End If

                SelectedMethod = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.Method.FindByMethod_GUID(New Guid("fabf4d68-9cc8-4255-86c9-3b44151874fb"))
                ' The second method follows the same flow as the first, but scales values as it
                ' copies them. Both methods may add rows for the same sample event, and these rows
                ' are not merged.
                If Not SelectedMethod Is Nothing Then

                    ' The adapter is rebuilt for this method with the same list of sample events.
                    SelectedMethodDataTableAdapter = My.Application.CurrentPELTALINDataInstance.DataTableFactory.GetDataTableTableAdapter(My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance, SelectedMethod, SelectedSampleEventGuidList, My.Application.CurrentPELTALINDataInstance)

                    Dim MicroPlot As PELTALINSummaryDataSet.DataDefinitionRow
                    Dim LocalSpeciesRow As PELTALINDataSet.LocalSpeciesRow


                    For Each MicroPlot In WorkingDataset.DataDefinition.Rows

                        'write the Data per macroplot for method mp - 1.05 - BAM - Microplot/Seedling Form
                        For Each CurrentMicroplot As DataRow In SelectedMethodDataTableAdapter.GetSampleDataGivenSampleEvent(My.Application.CurrentPELTALINDataInstance.DataSet.SampleEvent.FindBySampleEvent_GUID(MicroPlot.SampleEvent_GUID))
                            If SelectedMethodDataTableAdapter.GetAttributeDataGivenSampleData(CurrentMicroplot).Length = 0 Then

                                TDSeedling_DataRowToAdd = WorkingDataset.TDSeedling_Data.NewTDSeedling_DataRow
                                With TDSeedling_DataRowToAdd
                                    If Not MicroPlot.IsStrataNull Then .Strata = MicroPlot.Strata
                                    If Not MicroPlot.IsPlotCountNull Then .PlotCount = MicroPlot.PlotCount
                                    If Not MicroPlot.IsTreesNull Then .StrataCountTrees = MicroPlot.Trees
                                    If Not MicroPlot.IsSaplingsNull Then .StrataCountSaplings = MicroPlot.Saplings
                                    If Not MicroPlot.IsSeedlingsNull Then .StrataCountSeedlings = MicroPlot.Seedlings
                                    If Not MicroPlot.IsRegUnitNull Then .RegUnit = MicroPlot.RegUnit
                                    If Not MicroPlot.IsProjUnitNull Then .ProjUnit = MicroPlot.ProjUnit
                                    If Not MicroPlot.IsMacroplot_GUIDNull Then .Macroplot_GUID = MicroPlot.Macroplot_GUID
                                    If Not MicroPlot.IsMacroplotNull Then .Macroplot = MicroPlot.Macroplot
                                    If Not MicroPlot.IsMonStatusNull Then .MonStatus = MicroPlot.MonStatus
                                    If Not MicroPlot.IsMonStatusOrdNull Then .MonStatusOrd = MicroPlot.MonStatusOrd


                                    If Not IsDBNull(CurrentMicroplot("MicroPlotSize")) Then
                                        ' For example, a stored size of 0.04 becomes 0.04 ×
                                        ' 2.47105 = 0.098842. The zero test below checks the
                                        ' unscaled value, and zero scales to zero either way.
                                        .MicroPlotSize = CDbl(CurrentMicroplot("MicroPlotSize")) * 2.47105
                                        If CDbl(CurrentMicroplot("MicroPlotSize")) = 0 Then
                                            .Species = "Seedlings Not Sampled"
                                            _TotalTreeAvgNotAccurate = True
                                        End If
                                    End If

                                End With
                                If TDSeedling_DataRowToAdd.MicroPlotSize >= 0 Then
                                    WorkingDataset.TDSeedling_Data.AddTDSeedling_DataRow(TDSeedling_DataRowToAdd)
                                End If
                            End If

                            For Each RawDataRow As DataRow In SelectedMethodDataTableAdapter.GetAttributeDataGivenSampleData(CurrentMicroplot)

                                TDSeedling_DataRowToAdd = WorkingDataset.TDSeedling_Data.NewTDSeedling_DataRow
                                With TDSeedling_DataRowToAdd
                                    If Not MicroPlot.IsStrataNull Then .Strata = MicroPlot.Strata
                                    If Not MicroPlot.IsPlotCountNull Then .PlotCount = MicroPlot.PlotCount
                                    If Not MicroPlot.IsTreesNull Then .StrataCountTrees = MicroPlot.Trees
                                    If Not MicroPlot.IsSaplingsNull Then .StrataCountSaplings = MicroPlot.Saplings
                                    If Not MicroPlot.IsSeedlingsNull Then .StrataCountSeedlings = MicroPlot.Seedlings
                                    If Not MicroPlot.IsRegUnitNull Then .RegUnit = MicroPlot.RegUnit
                                    If Not MicroPlot.IsProjUnitNull Then .ProjUnit = MicroPlot.ProjUnit
                                    If Not MicroPlot.IsMacroplot_GUIDNull Then .Macroplot_GUID = MicroPlot.Macroplot_GUID
                                    If Not MicroPlot.IsMacroplotNull Then .Macroplot = MicroPlot.Macroplot
                                    If Not MicroPlot.IsMonStatusNull Then .MonStatus = MicroPlot.MonStatus
                                    If Not MicroPlot.IsMonStatusOrdNull Then .MonStatusOrd = MicroPlot.MonStatusOrd

                                    ' The size is scaled the same way as on the placeholder row,
                                    ' so all rows from this method share one size unit, which the
                                    ' sums divide by. The height class is scaled by 3.2808, so 1.5
                                    ' becomes 4.9212, while SubFrac is copied unscaled.
                                    If Not IsDBNull(CurrentMicroplot("MicroPlotSize")) Then .MicroPlotSize = CDbl(CurrentMicroplot("MicroPlotSize")) * 2.47105
                                    'Subplot Fraction
                                    If Not IsDBNull(RawDataRow("SubFrac")) Then .SubFrac = RawDataRow("SubFrac")
                                    'Size (class height)
                                    If Not IsDBNull(RawDataRow("SizeClHt")) Then .SizeClHt = CDbl(RawDataRow("SizeClHt")) * 3.2808

                                    'Spp_GUID"
                                    If IsDBNull(RawDataRow("Spp_GUID")) Then
                                        .Species = ""
                                        .CommName = ""
                                        .SciName = ""
                                    Else
                                        LocalSpeciesRow = My.Application.CurrentPELTALINDataInstance.DataSet.LocalSpecies.FindByLocalSpecies_GUID(CType(RawDataRow("Spp_GUID"), Guid))
                                        If LocalSpeciesRow Is Nothing Then
                                            .Species = ""
                                            .CommName = ""
                                            .SciName = ""
                                        Else
                                            .Spp_GUID = CType(RawDataRow("Spp_GUID"), Guid)
                                            If Not LocalSpeciesRow.IsLocalSpecies_SymbolNull Then .Species = LocalSpeciesRow.LocalSpecies_Symbol
                                            If Not LocalSpeciesRow.IsLocalSpecies_CommonNameNull Then .CommName = LocalSpeciesRow.LocalSpecies_CommonName
                                            If LocalSpeciesRow.AuxSpeciesRow Is Nothing Then
                                                If Not LocalSpeciesRow.MasterSpeciesRow Is Nothing Then
                                                    If Not LocalSpeciesRow.MasterSpeciesRow.IsMasterSpecies_ScientificNameNull Then .SciName = LocalSpeciesRow.MasterSpeciesRow.MasterSpecies_ScientificName
                                                End If

                                            Else
                                                If Not LocalSpeciesRow.AuxSpeciesRow.IsAuxSpecies_ScientificNameNull Then .SciName = LocalSpeciesRow.AuxSpeciesRow.AuxSpecies_ScientificName
                                            End If
                                        End If
                                    End If
                                    If Not IsDBNull(RawDataRow("Status")) Then .Status = RawDataRow("Status")
                                    If Not IsDBNull(RawDataRow("AgeCl")) Then .AgeCl = RawDataRow("AgeCl")
                                    If Not IsDBNull(RawDataRow("AvgCrwnRto")) Then .AvgCrwnRto = RawDataRow("AvgCrwnRto")
                                    ' AvgDia is scaled by 0.3937, so 10 becomes 3.937. Status,
                                    ' AgeCl, AvgCrwnRto and Count are copied unchanged.
                                    If Not IsDBNull(RawDataRow("AvgDia")) Then .AvgDia = CDbl(RawDataRow("AvgDia")) * 0.3937
                                    If Not IsDBNull(RawDataRow("Count")) Then .Count = RawDataRow("Count")

                                End With
                                'typically it would be nice to have the queries condense the data retrieved into a reasonable dataset.  
                                'This work was all done in the old system and good to not have to redesign this out of the system
                                If TDSeedling_DataRowToAdd.MicroPlotSize > 0 Then
                                    ' As in the first pass, only tally rows with a positive size
                                    ' are kept.
                                    WorkingDataset.TDSeedling_Data.AddTDSeedling_DataRow(TDSeedling_DataRowToAdd)
                                End If

                            Next


                        Next

                    Next

                End If


            Catch ex As Exception
                ' The exception is logged and passed on to the caller. Rows added before the
                ' failure stay in TDSeedling_Data.
                ExceptionHandling.LogExceptionInFunction(ex, False)
                Throw

            End Try
        End Sub

        ''' <summary>
        ''' Adds one DataSumTD_Temp row for each run of consecutive rows whose groupColumns values
        ''' match after sorting. groupColumns must name columns that exist in both TDSeedling_Data
        ''' and DataSumTD_Temp, because values are read from one table and written to the other by
        ''' name. With an empty list every row falls into a single group, and with an empty table
        ''' nothing is added.
        ''' </summary>
        Private Sub FillTDSeedling_DataSum(ByRef WorkingDataset As DataAccessModule.PELTALINDataAccess.PELTALINSummaryDataSet, ByVal groupColumns As List(Of String))

            ' Sort the TDSeedling_Data table by the specified group columns and sum each group


            Try
                ' Builds a sort string such as "Strata ASC, Macroplot ASC" from the list Strata,
                ' Macroplot. The column names are inserted exactly as given.
                Dim sortExpression As New StringBuilder

                For Each column As String In groupColumns
                    If sortExpression.Length > 0 Then
                        sortExpression.Append(", ")
                    End If
                    sortExpression.Append(column)
                    sortExpression.Append(" ASC")
                Next

                ' Setting the sort on the table's DefaultView changes that view for every later
                ' user of TDSeedling_Data, not only for this method.
                WorkingDataset.TDSeedling_Data.DefaultView.Sort = sortExpression.ToString()

                Dim CumulativeTDSeedling_DataRow As PELTALINSummaryDataSet.DataSumTD_TempRow = Nothing

                Dim SeedlingView As DataView = WorkingDataset.TDSeedling_Data.DefaultView
                ' ToTable copies the rows in the view's sorted order, which puts the rows of a
                ' group next to each other. The loop depends on that, because it compares each row
                ' only with the group currently open.
                Dim SeedlingDynamicDataTable As DataTable = SeedlingView.ToTable()
                Dim RowsMatchingGroupColumns As Boolean = False

                ' These are running totals for the open group, reset when a new group starts. They
                ' hold the sum of Count/SubFrac over all rows, over live statuses and over dead
                ' status. SeedPlotSize is taken from the group's first row only.
                Dim CumulativeSeed As Double
                Dim CumulativeLiveSeed As Double
                Dim CumulativeDeadSeed As Double
                Dim SeedPlotSize As Double

                For Each TDSeedling_DataRow As DataRow In SeedlingDynamicDataTable.Rows

                    RowsMatchingGroupColumns = False

                    ' A row joins the open group only when every group column compares equal
                    ' through CompareColumnValues. The inner loop stops at the first mismatch.
                    If Not CumulativeTDSeedling_DataRow Is Nothing Then
                        RowsMatchingGroupColumns = True
                        For Each columnName As String In groupColumns
                            RowsMatchingGroupColumns = CompareColumnValues(TDSeedling_DataRow(columnName), CumulativeTDSeedling_DataRow(columnName))
                            If Not RowsMatchingGroupColumns Then
                                Exit For
                            End If
                        Next

                        ' A mismatch closes the open group: its totals are divided by the size and
                        ' the finished row is added before a new group starts.
                        If Not RowsMatchingGroupColumns Then



                            CumulativeTDSeedling_DataRow.SeedPlotSize = SeedPlotSize
                            ' A zero size stores PlotCountSeed 0 and leaves the three density
                            ' columns null, so no infinite or undefined value is stored. A group
                            ' with a positive size stores PlotCountSeed 1.
                            If SeedPlotSize = 0 Then
                                CumulativeTDSeedling_DataRow.PlotCountSeed = 0
                            Else

                                ' For example, the rows Count 4 / SubFrac 0.5 / Status L and Count
                                ' 2 / SubFrac 1 / Status D, with size 0.01, give Seedling (8 + 2)
                                ' / 0.01 = 1000, LiveSeedling 800 and DeadSeedling 200.
                                CumulativeTDSeedling_DataRow.Seedling = CumulativeSeed / SeedPlotSize
                                CumulativeTDSeedling_DataRow.LiveSeedling = CumulativeLiveSeed / SeedPlotSize
                                CumulativeTDSeedling_DataRow.DeadSeedling = CumulativeDeadSeed / SeedPlotSize
                                CumulativeTDSeedling_DataRow.PlotCountSeed = 1
                            End If
                            WorkingDataset.DataSumTD_Temp.AddDataSumTD_TempRow(CumulativeTDSeedling_DataRow)

                        End If
                    End If

                    ' A new group starts at the first row or after a mismatch. Group column values
                    ' are copied only when they are not null, so a null key leaves that column at
                    ' its default on the new row.
                    If Not RowsMatchingGroupColumns Then
                        CumulativeTDSeedling_DataRow = WorkingDataset.DataSumTD_Temp.NewDataSumTD_TempRow

                        For Each columnName As String In groupColumns
                            If Not IsDBNull(TDSeedling_DataRow(columnName)) Then
                                CumulativeTDSeedling_DataRow(columnName) = TDSeedling_DataRow(columnName)
                            End If
                        Next
                        CumulativeSeed = 0.0
                        CumulativeLiveSeed = 0.0
                        CumulativeDeadSeed = 0.0
                        ' A null MicroPlotSize is treated as size zero, which later gives
                        ' PlotCountSeed 0 for the group.
                        If TDSeedling_DataRow.IsNull("MicroPlotSize") Then
                            SeedPlotSize = 0.0
                        Else
                            SeedPlotSize = CType(TDSeedling_DataRow("MicroPlotSize"), Double)
                        End If
                    End If

                    ' Each count is scaled up by the sampled fraction, so Count 3 with SubFrac
                    ' 0.25 adds 12. A row missing either value adds nothing to the total or to the
                    ' live and dead sums.
                    If Not TDSeedling_DataRow.IsNull("Count") And Not TDSeedling_DataRow.IsNull("SubFrac") Then
                        CumulativeSeed += (CDbl(TDSeedling_DataRow("Count")) / CDbl(TDSeedling_DataRow("SubFrac")))
                    End If

                    'Seedling is the sum of all counts, Live seedling the sum of L/H/U/S and dead the sum of D.

                    If Not TDSeedling_DataRow.IsNull("Count") And Not TDSeedling_DataRow.IsNull("SubFrac") And Not TDSeedling_DataRow.IsNull("Status") Then
                        ' Any other status, and a null status, counts toward Seedling but toward
                        ' neither live nor dead, so LiveSeedling plus DeadSeedling can be less
                        ' than Seedling.
                        If CType(TDSeedling_DataRow("Status"), String) = "L" Or CType(TDSeedling_DataRow("Status"), String) = "H" _
                            Or CType(TDSeedling_DataRow("Status"), String) = "U" Or CType(TDSeedling_DataRow("Status"), String) = "S" Then
                            CumulativeLiveSeed += (CDbl(TDSeedling_DataRow("Count")) / CDbl(TDSeedling_DataRow("SubFrac")))

                        ElseIf CType(TDSeedling_DataRow("Status"), String) = "D" Then
                            CumulativeDeadSeed += (CDbl(TDSeedling_DataRow("Count")) / CDbl(TDSeedling_DataRow("SubFrac")))
                        End If
                    End If
                Next

                ' No later row closes the last group, so it is finished here by the same rules.
                ' The null check skips this step when the table had no rows.
                If Not (CumulativeTDSeedling_DataRow Is Nothing) Then

                    CumulativeTDSeedling_DataRow.SeedPlotSize = SeedPlotSize
                    If SeedPlotSize = 0 Then
                        CumulativeTDSeedling_DataRow.PlotCountSeed = 0
                    Else

                        CumulativeTDSeedling_DataRow.Seedling = CumulativeSeed / SeedPlotSize
                        CumulativeTDSeedling_DataRow.LiveSeedling = CumulativeLiveSeed / SeedPlotSize
                        CumulativeTDSeedling_DataRow.DeadSeedling = CumulativeDeadSeed / SeedPlotSize
                        CumulativeTDSeedling_DataRow.PlotCountSeed = 1
                    End If
                    WorkingDataset.DataSumTD_Temp.AddDataSumTD_TempRow(CumulativeTDSeedling_DataRow)
                End If

            Catch ex As Exception
                ' The exception is logged and rethrown, and DataSumTD_Temp keeps any group rows
                ' added before the failure.
                ExceptionHandling.LogExceptionInFunction(ex, False)
                Throw
            End Try
        End Sub


    End Class

End Namespace
