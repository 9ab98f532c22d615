' Turns raw quadrat monitoring records into flat rows of the summary dataset, and drives the build
' of the belt summary. The quad fill walks every DataDefinition row of the working dataset and
' finds its sample event. For each of two fixed method IDs, it gets a table adapter from the
' instance's DataTableFactory and asks it for that event's sample rows and for each sample's
' attribute rows; a method that is not in the current protocol is skipped. Each attribute row
' becomes one DEQuad_Data row that joins definition, sample and attribute fields, and a visited
' sample with no attributes becomes one row of definition fields only. The belt routine runs the
' definition fill, the belt data fill and the belt sum in a fixed order, then can rescale three
' summed columns; both routines log any exception and rethrow it.
Option Strict Off

Imports PELTALIN.DataCapture.DataCaptureModule.CustomExtensions
Imports PELTALIN.DataAccessModule
Imports PELTALIN.DataAccessModule.PELTALINDataAccess
Imports PELTALIN.DataAccessModule.CurrentProtocolDA
Imports PELTALIN.DataAccessModule.ProtocolManagerDataAccess
Imports PELTALIN.ErrorModule

Namespace WinControls.Analysis

    Partial Public Class Analysis_Builder
        Inherits PELTALIN.ClassLibrary.WinControls.AbstractBuilderControl

        ''' <summary>
        ''' Appends to WorkingDataset.DEQuad_Data and never clears it, so running it twice on the
        ''' same dataset doubles the rows. It reads DataDefinition, which must be filled first; with
        ''' no definition rows every loop is empty and nothing is added.
        ''' </summary>
        Private Sub FillDEQuad_DataTableAnalysis(ByRef WorkingDataset As PELTALINSummaryDataSet)
            ' Holds SampleEventRow objects, not GUIDs, one per definition row in definition order.
            ' A SampleEvent_GUID with no match adds Nothing to the list. The same list is handed
            ' to both table adapters below.
            Dim DefineSampEventGUIDList As New List(Of PELTALINDataSet.SampleEventRow)

            Try
                ' This first pass only gathers sample events; rows are built in the loops further
                ' down.
                For Each row As PELTALINSummaryDataSet.DataDefinitionRow In WorkingDataset.DataDefinition.Rows
                    DefineSampEventGUIDList.Add(My.Application.CurrentPELTALINDataInstance.DataSet.SampleEvent.FindBySampleEvent_GUID(row.SampleEvent_GUID))
                Next

                ' First of two method lookups. When the protocol has no method with this ID, the
                ' whole block is skipped and no rows come from it.
                Dim deMethodRowQuads As ProtocolManagerDataAccess.PMDataSet.MethodRow = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.Method.FindByMethod_GUID(New Guid("8860a105-b5a0-4038-8b20-9dda55a0ccd7"))
                If (Not deMethodRowQuads Is Nothing) Then
                    ' One adapter for this method serves both the sample query and the attribute
                    ' query below, and it is shared by every definition row.
                    Dim dtQuad = My.Application.CurrentPELTALINDataInstance.DataTableFactory.GetDataTableTableAdapter(My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance, deMethodRowQuads, DefineSampEventGUIDList, My.Application.CurrentPELTALINDataInstance)

                    ' Runs once per definition row, so two definition rows naming the same sample
                    ' event each get a full copy of that event's rows.
                    For Each row As PELTALINSummaryDataSet.DataDefinitionRow In WorkingDataset.DataDefinition.Rows
                        ' The event is looked up again here rather than taken from the list, so
                        ' each pass pairs the samples with the definition row whose plot fields
                        ' get copied.
                        For Each dr As System.Data.DataRow In dtQuad.GetSampleDataGivenSampleEvent(My.Application.CurrentPELTALINDataInstance.DataSet.SampleEvent.FindBySampleEvent_GUID(row.SampleEvent_GUID))
                            ' The attribute query runs here only to count, and runs again in the
                            ' loop below to read the rows.
                            Dim AttributeCount = dtQuad.GetAttributeDataGivenSampleData(dr).Length
                            ' CBool on a DBNull Visited value throws, which ends the whole fill
                            ' through the Catch.
                            Dim QuadVisited As Boolean = CBool(dr("Visited"))
                            ' Cases: a visited sample with no attributes gives one definition-only
                            ' row; each attribute row gives one full row whether or not the sample
                            ' was visited; an unvisited sample with no attributes gives no row at
                            ' all.
                            If AttributeCount = 0 And QuadVisited = True Then
                                ' sample row for an empty quad (no attributes collected, no trees present)
                                ' the row from the data_definition (passed dataset, ExtendedData, ...
                                ' whatever the data_definition defines for this design)

                                Dim newrow As PELTALINSummaryDataSet.DEQuad_DataRow
                                ' This row carries only plot-definition fields. Sizes, species
                                ' and counts stay null.
                                newrow = WorkingDataset.DEQuad_Data.NewDEQuad_DataRow
                                With newrow

                                    ' Each definition field is copied only when set, because
                                    ' reading a null typed column throws; a missing value stays
                                    ' null in the new row.
                                    If row.IsStrataNull = False Then
                                        newrow.Strata = row.Strata
                                    End If

                                    If row.IsPlotCountNull = False Then
                                        newrow.PlotCount = row.PlotCount
                                    End If

                                    If row.IsRegUnitNull = False Then
                                        newrow.RegUnit = row.RegUnit
                                    End If

                                    If row.IsProjUnitNull = False Then
                                        newrow.ProjUnit = row.ProjUnit
                                    End If

                                    If row.IsMacroplot_GUIDNull = False Then
                                        newrow.Macroplot_GUID = row.Macroplot_GUID
                                    End If

                                    If row.IsMacroplotNull = False Then
                                        newrow.Macroplot = row.Macroplot
                                    End If

                                    If row.IsMonStatusNull() = False Then
                                        newrow.MonStatus = row.MonStatus
                                    End If

                                    If row.IsMonStatusOrdNull() = False Then
                                        newrow.MonStatusOrd = row.MonStatusOrd
                                    End If
                                End With
                                ' Added before the attribute loop, which has nothing to iterate in
                                ' this case, so this row is the only output for the sample.
                                WorkingDataset.DEQuad_Data.AddDEQuad_DataRow(newrow)
                            End If
                            For Each drAttribute As DataRow In dtQuad.GetAttributeDataGivenSampleData(dr)

                                ' create new row in DataSum table combining data definition and quad attributes
                                ' and sample data
                                Dim newrow As PELTALINSummaryDataSet.DEQuad_DataRow
                                newrow = WorkingDataset.DEQuad_Data.NewDEQuad_DataRow
                                With newrow


                                    ' Definition fields use the same null guards as the empty-quad
                                    ' row above, so every row from one definition row carries the
                                    ' same plot fields.
                                    If row.IsStrataNull = False Then
                                        newrow.Strata = row.Strata
                                    End If

                                    If row.IsPlotCountNull = False Then
                                        newrow.PlotCount = row.PlotCount
                                    End If

                                    If row.IsRegUnitNull = False Then
                                        newrow.RegUnit = row.RegUnit
                                    End If

                                    If row.IsProjUnitNull = False Then
                                        newrow.ProjUnit = row.ProjUnit
                                    End If

                                    ' sample data
                                    If row.IsMacroplot_GUIDNull = False Then
                                        newrow.Macroplot_GUID = row.Macroplot_GUID
                                    End If

                                    If row.IsMacroplotNull = False Then
                                        newrow.Macroplot = row.Macroplot
                                    End If

                                    If row.IsMonStatusNull() = False Then
                                        newrow.MonStatus = row.MonStatus
                                    End If

                                    If row.IsMonStatusOrdNull() = False Then
                                        newrow.MonStatusOrd = row.MonStatusOrd
                                    End If

                                    ' these will depend on the method

                                    ' add the data common to both neste trees and quad monitoring
                                    If IsDBNull(dr("NumTran")) = False Then
                                        ' Transect counts and quad sizes come from the sample row,
                                        ' so every attribute row of one sample repeats them. The
                                        ' Object values are converted through late binding, which
                                        ' Option Strict Off allows.
                                        newrow.NumTran = dr("NumTran")
                                    End If

                                    If IsDBNull(dr("NumQuadTran")) = False Then
                                        newrow.NumQuadTran = dr("NumQuadTran")
                                    End If

                                    ' quad data
                                    If IsDBNull(dr("QuadLen")) = False Then
                                        ' This method copies the sizes unchanged, while the second
                                        ' method multiplies the same fields, so rows of the two
                                        ' methods in one table differ in that scaling.
                                        newrow.QuadLen = dr("QuadLen")
                                    End If

                                    If IsDBNull(dr("QuadWid")) = False Then
                                        newrow.QuadWid = dr("QuadWid")
                                    End If

                                    If IsDBNull(dr("Area")) = False Then
                                        newrow.Area = dr("Area")
                                    End If

                                    ' SubFrac, Transect and Quadrat come from the attribute row
                                    ' and can differ between rows of one sample.
                                    If IsDBNull(drAttribute("SubFrac")) = False Then
                                        newrow.SubFrac = drAttribute("SubFrac")
                                    End If

                                    If IsDBNull(drAttribute("Transect")) = False Then
                                        newrow.Transect = drAttribute("Transect")
                                    End If

                                    If IsDBNull(drAttribute("Quadrat")) = False Then
                                        newrow.Quadrat = drAttribute("Quadrat")
                                    End If

                                    ' Item falls back to the literal "None" both when the species
                                    ' GUID is null and when it matches no LocalSpecies row, so
                                    ' those two cases look the same in the output.
                                    If IsDBNull(drAttribute("Spp_GUID")) = True Then
                                        newrow.Item = "None"
                                    Else
                                        ' CType expects the column to hold a Guid; the lookup uses
                                        ' the current instance's LocalSpecies table, not the
                                        ' protocol dataset.
                                        Dim ls As PELTALINDataSet.LocalSpeciesRow = My.Application.CurrentPELTALINDataInstance.DataSet.LocalSpecies.FindByLocalSpecies_GUID(CType(drAttribute("Spp_GUID"), Guid))
                                        If ls Is Nothing Then
                                            newrow.Item = "None"
                                        Else
                                            newrow.Item = ls.LocalSpecies_Symbol
                                        End If

                                    End If

                                    ' Status, size class, age class, count and height stay null
                                    ' when the attribute has no value, unlike Item, which always
                                    ' gets one.
                                    If Not IsDBNull(drAttribute("Status")) Then
                                        newrow.Status = drAttribute("Status")
                                    End If

                                    If Not IsDBNull(drAttribute("SizeCl")) Then
                                        newrow.SizeCl = drAttribute("SizeCl")
                                    End If

                                    If Not IsDBNull(drAttribute("AgeCl")) Then
                                        newrow.AgeCl = drAttribute("AgeCl")
                                    End If

                                    If Not IsDBNull(drAttribute("Count")) Then
                                        newrow.Count = drAttribute("Count")
                                    End If

                                    If Not IsDBNull(drAttribute("Height")) Then
                                        newrow.Height = drAttribute("Height")
                                    End If

                                End With
                                WorkingDataset.DEQuad_Data.AddDEQuad_DataRow(newrow)
                            Next

                        Next
                    Next
                Else
                End If

                ' New Quads protocol
                deMethodRowQuads = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.Method.FindByMethod_GUID(New Guid("4d1d7fd9-dfde-4b5f-ae28-556b3f7e7b67"))
                ' Runs whether or not the first method was found. Its rows go into the same
                ' DEQuad_Data table, it reuses the sample-event list built at the top, and its
                ' logic matches the block above except for the scaling of sizes and height.
                If (Not deMethodRowQuads Is Nothing) Then
                    ' A separate adapter is built for this method from the same sample-event list.
                    Dim dtQuad = My.Application.CurrentPELTALINDataInstance.DataTableFactory.GetDataTableTableAdapter(My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance, deMethodRowQuads, DefineSampEventGUIDList, My.Application.CurrentPELTALINDataInstance)

                    For Each row As PELTALINSummaryDataSet.DataDefinitionRow In WorkingDataset.DataDefinition.Rows
                        For Each dr As System.Data.DataRow In dtQuad.GetSampleDataGivenSampleEvent(My.Application.CurrentPELTALINDataInstance.DataSet.SampleEvent.FindBySampleEvent_GUID(row.SampleEvent_GUID))
                            Dim AttributeCount = dtQuad.GetAttributeDataGivenSampleData(dr).Length
                            Dim QuadVisited As Boolean = CBool(dr("Visited"))
                            ' Same three cases as in the first method: a visited sample with no
                            ' attributes gives one definition-only row, and the loop below handles
                            ' attribute rows regardless of Visited.
                            If AttributeCount = 0 And QuadVisited = True Then
                                ' sample row for an empty quad (no attributes collected, no trees present)
                                ' the row from the data_definition (passed dataset, ExtendedData, ...
                                ' whatever the data_definition defines for this design)

                                Dim newrow As PELTALINSummaryDataSet.DEQuad_DataRow
                                newrow = WorkingDataset.DEQuad_Data.NewDEQuad_DataRow
                                With newrow

                                    If row.IsStrataNull = False Then
                                        newrow.Strata = row.Strata
                                    End If

                                    If row.IsPlotCountNull = False Then
                                        newrow.PlotCount = row.PlotCount
                                    End If

                                    If row.IsRegUnitNull = False Then
                                        newrow.RegUnit = row.RegUnit
                                    End If

                                    If row.IsProjUnitNull = False Then
                                        newrow.ProjUnit = row.ProjUnit
                                    End If

                                    If row.IsMacroplot_GUIDNull = False Then
                                        newrow.Macroplot_GUID = row.Macroplot_GUID
                                    End If

                                    If row.IsMacroplotNull = False Then
                                        newrow.Macroplot = row.Macroplot
                                    End If

                                    If row.IsMonStatusNull() = False Then
                                        newrow.MonStatus = row.MonStatus
                                    End If

                                    If row.IsMonStatusOrdNull() = False Then
                                        newrow.MonStatusOrd = row.MonStatusOrd
                                    End If
                                End With
                                WorkingDataset.DEQuad_Data.AddDEQuad_DataRow(newrow)
                            End If
                            For Each drAttribute As DataRow In dtQuad.GetAttributeDataGivenSampleData(dr)

                                ' create new row in DataSum table combining data definition and quad attributes
                                ' and sample data
                                Dim newrow As PELTALINSummaryDataSet.DEQuad_DataRow
                                newrow = WorkingDataset.DEQuad_Data.NewDEQuad_DataRow
                                With newrow


                                    If row.IsStrataNull = False Then
                                        newrow.Strata = row.Strata
                                    End If

                                    If row.IsPlotCountNull = False Then
                                        newrow.PlotCount = row.PlotCount
                                    End If

                                    If row.IsRegUnitNull = False Then
                                        newrow.RegUnit = row.RegUnit
                                    End If

                                    If row.IsProjUnitNull = False Then
                                        newrow.ProjUnit = row.ProjUnit
                                    End If

                                    ' sample data
                                    If row.IsMacroplot_GUIDNull = False Then
                                        newrow.Macroplot_GUID = row.Macroplot_GUID
                                    End If

                                    If row.IsMacroplotNull = False Then
                                        newrow.Macroplot = row.Macroplot
                                    End If

                                    If row.IsMonStatusNull() = False Then
                                        newrow.MonStatus = row.MonStatus
                                    End If

                                    If row.IsMonStatusOrdNull() = False Then
                                        newrow.MonStatusOrd = row.MonStatusOrd
                                    End If

                                    ' these will depend on the method

                                    ' add the data common to both neste trees and quad monitoring
                                    If IsDBNull(dr("NumTran")) = False Then
                                        ' Transect counts are copied unscaled in this method too;
                                        ' only lengths, area and height are multiplied.
                                        newrow.NumTran = dr("NumTran")
                                    End If

                                    If IsDBNull(dr("NumQuadTran")) = False Then
                                        newrow.NumQuadTran = dr("NumQuadTran")
                                    End If

                                    ' quad data
                                    If IsDBNull(dr("QuadLen")) = False Then
                                        ' QuadLen and QuadWid are multiplied by 3.2808 and Area by
                                        ' 10.7639 before storing, so a QuadLen of 2 stores 6.5616
                                        ' and an Area of 4 stores 43.0556.
                                        newrow.QuadLen = dr("QuadLen") * 3.2808
                                    End If

                                    If IsDBNull(dr("QuadWid")) = False Then
                                        newrow.QuadWid = dr("QuadWid") * 3.2808
                                    End If

                                    If IsDBNull(dr("Area")) = False Then
                                        newrow.Area = dr("Area") * 10.7639
                                    End If

                                    If IsDBNull(drAttribute("SubFrac")) = False Then
                                        ' Fraction and position fields are copied as stored, with
                                        ' no factor.
                                        newrow.SubFrac = drAttribute("SubFrac")
                                    End If

                                    If IsDBNull(drAttribute("Transect")) = False Then
                                        newrow.Transect = drAttribute("Transect")
                                    End If

                                    If IsDBNull(drAttribute("Quadrat")) = False Then
                                        newrow.Quadrat = drAttribute("Quadrat")
                                    End If

                                    If IsDBNull(drAttribute("Spp_GUID")) = True Then
                                        newrow.Item = "None"
                                    Else
                                        Dim ls As PELTALINDataSet.LocalSpeciesRow = My.Application.CurrentPELTALINDataInstance.DataSet.LocalSpecies.FindByLocalSpecies_GUID(CType(drAttribute("Spp_GUID"), Guid))
                                        If ls Is Nothing Then
                                            newrow.Item = "None"
                                        Else
                                            newrow.Item = ls.LocalSpecies_Symbol
                                        End If

                                    End If

                                    If Not IsDBNull(drAttribute("Status")) Then
                                        newrow.Status = drAttribute("Status")
                                    End If

                                    If Not IsDBNull(drAttribute("SizeCl")) Then
                                        newrow.SizeCl = drAttribute("SizeCl")
                                    End If

                                    If Not IsDBNull(drAttribute("AgeCl")) Then
                                        newrow.AgeCl = drAttribute("AgeCl")
                                    End If

                                    If Not IsDBNull(drAttribute("Count")) Then
                                        ' Count is copied unscaled, unlike Height just below.
                                        newrow.Count = drAttribute("Count")
                                    End If

                                    If Not IsDBNull(drAttribute("Height")) Then
                                        ' Height gets the same 3.2808 factor as the quad sides, so
                                        ' a Height of 0.5 stores 1.6404.
                                        newrow.Height = drAttribute("Height") * 3.2808
                                    End If

                                End With
                                WorkingDataset.DEQuad_Data.AddDEQuad_DataRow(newrow)
                            Next

                        Next
                    Next
                Else
                End If

            Catch ex As Exception
                ' Exceptions are logged, then rethrown so the caller does not carry on with
                ' only the rows added before the failure.
                ExceptionHandling.LogExceptionInFunction(ex, False)
                Throw
            End Try
        End Sub

        ''' <summary>
        ''' Builds the belt summary in three calls that must run in this order: definition rows,
        ''' then belt data rows, then the DataSumDEBelt sums, which also receive a list of column
        ''' names. When the metric option is set, it then rescales three summed columns in place.
        ''' </summary>
        Private Sub FillDEBeltSummaryDataAnalysis(ByRef WorkingDataset As PELTALINSummaryDataSet)

            Try
                ' Fourteen names are read from the typed DEBelt_Data columns rather than written
                ' as literals, so they stay in step with the schema.
                Dim ColList As New List(Of String)
                ColList.Add(WorkingDataset.DEBelt_Data.StrataColumn.ColumnName)
                ColList.Add(WorkingDataset.DEBelt_Data.PlotCountColumn.ColumnName)
                ColList.Add(WorkingDataset.DEBelt_Data.RegUnitColumn.ColumnName)
                ColList.Add(WorkingDataset.DEBelt_Data.ProjUnitColumn.ColumnName)
                ColList.Add(WorkingDataset.DEBelt_Data.Macroplot_GUIDColumn.ColumnName)
                ColList.Add(WorkingDataset.DEBelt_Data.MacroplotColumn.ColumnName)
                ColList.Add(WorkingDataset.DEBelt_Data.MonStatusOrdColumn.ColumnName)
                ColList.Add(WorkingDataset.DEBelt_Data.MonStatusColumn.ColumnName)
                ColList.Add(WorkingDataset.DEBelt_Data.NumTranColumn.ColumnName)
                ColList.Add(WorkingDataset.DEBelt_Data.TransectColumn.ColumnName)
                ColList.Add(WorkingDataset.DEBelt_Data.ItemColumn.ColumnName)
                ColList.Add(WorkingDataset.DEBelt_Data.StatusColumn.ColumnName)
                ColList.Add(WorkingDataset.DEBelt_Data.SizeClColumn.ColumnName)
                ColList.Add(WorkingDataset.DEBelt_Data.AgeClColumn.ColumnName)
                ' no Height, no SqFtM, SqFtHa
                ' no SQFtM, ACREHA, VOLFTHA in the summary table

                Me.FillDataDefinition(WorkingDataset)
                Me.FillDEBelt_DataTableAnalysis(WorkingDataset)
                ' Gets the column list and the dataset after both fills have run. It is the last
                ' step to write DataSumDEBelt before the optional rescaling.
                Call FillDEBelt_DataSum(WorkingDataset, ColList)

                ' convert to hectares (metric desired)
                If radMetric.Checked = True Then
                    ' Runs after the sum, so it rescales the summed rows in place; with the option
                    ' off the values stay as the sum produced them. Null cells are skipped because
                    ' reading a null typed column throws.
                    For Each row As PELTALINSummaryDataSet.DataSumDEBeltRow In WorkingDataset.DataSumDEBelt.Rows
                        If Not row.IsHeightNull Then
                            ' A Height of 10 becomes 3.048.
                            row.Height = row.Height * 0.3048
                        End If
                        If Not row.IsSqFtmNull Then
                            ' An SqFtm of 2 becomes 21.5278.
                            row.SqFtm = row.SqFtm * 10.7639
                        End If
                        If Not row.IsAcreHaNull Then
                            ' An AcreHa of 100 becomes 247.11.
                            row.AcreHa = row.AcreHa * 2.4711
                        End If
                    Next

                End If

            Catch ex As Exception
                ' A failure is logged and passed on to the caller. Any step after the
                ' failing one, including the metric conversion, is skipped.
                ExceptionHandling.LogExceptionInFunction(ex, False)
                Throw
            End Try

        End Sub

    End Class

End Namespace
