' Builds the cover-points rows in the summary dataset's CoverPointsLayer_Data table from
' line-point data stored under two protocol methods, each looked up by a fixed method GUID. For
' each method present in the current protocol, a table adapter is obtained over every sample event
' named by the DataDefinition rows. Then, for each definition row, its sample data rows and their
' attribute rows are walked. Each attribute row becomes one output row holding the definition
' row's hierarchy values, the sample row's transect counts and the attribute row's position and
' species symbols. Both method blocks append to the same table.
Imports PELTALIN.DataAccessModule
Imports PELTALIN.ErrorModule

Namespace WinControls.Analysis
Partial Class Analysis_Builder
    Inherits PELTALIN.ClassLibrary.WinControls.AbstractBuilderControl

#Region "Fill DataTables"

#Region "Databases"

    ''' <summary>
    ''' Fills the cover points layer datatable used for aggregation
    ''' </summary>
    ''' <param name="WorkingDataset"></param>
    ''' <remarks></remarks>
    Private Sub FillCoverPointsLayer_DataTable(ByRef WorkingDataset As PELTALINDataAccess.PELTALINSummaryDataSet)
        ' Any exception stops the fill, is logged and is then passed on to the caller.
        ' Rows already added to CoverPointsLayer_Data stay there, and the table is left partly
        ' filled.
        Try
            'create a list of sample events to search the database for
            Dim SampleEventRows As New List(Of PELTALINDataAccess.PELTALINDataSet.SampleEventRow) 'List of SampleEvent rows representing macroplots of plots to look for cover points in

            'Create list of sample events
            For Each SampleEvent_Row As PELTALINDataAccess.PELTALINSummaryDataSet.DataDefinitionRow In WorkingDataset.DataDefinition.Rows
                ' The list gets one entry per DataDefinition row, in table order. A sample event
                ' named by two definition rows appears twice. The list is handed to the table
                ' adapter factory below for both methods.
                With SampleEvent_Row
                    'add a copy of the sample event
                    SampleEventRows.Add(My.Application.CurrentPELTALINDataInstance.DataSet.SampleEvent.FindBySampleEvent_GUID(.SampleEvent_GUID))
                End With
            Next

            'should pull from the QualMethod field
            'LF supplemental cover points ACMG 6c101c65-a4c1-4d39-bbea-8fd3b4713225
            'Shrub Cover (Interval Hit) b5d6c8e4-496a-10e6-a4ef-0678dd720000 only use 1-3 (not 4)
            'LF Cover Points OLD (hierarichal pick) 23104c5e-905f-4ffb-86c5-1c00dec2098b
            'LF Cover Points NEW (interval hit)7b113a9c-ef72-4ec1-a9df-2e8e74ef50f4
            'Get the appropriate Line Point Method in the current protocol
            Dim pmMethod As ProtocolManagerDataAccess.PMDataSet.MethodRow = _
            My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.Method.FindByMethod_GUID(New Guid("507ecfbe-743b-488c-bc46-03c2f589ffbf"))

            ' When the current protocol has no method with this GUID, the whole block is skipped
            ' and no rows come from it. This is not an error, and the second method is still
            ' tried.
            If pmMethod IsNot Nothing Then
                'Get the appropriate table adapter associated with this method, level, and use
                Dim dta As PELTALINDataAccess.DataTableTableAdapter = My.Application.CurrentPELTALINDataInstance.DataTableFactory.GetDataTableTableAdapter(My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance, _
                                                                                                                                  pmMethod, _
                                                                                                                                  SampleEventRows, _
                                                                                                                                  My.Application.CurrentPELTALINDataInstance)

                ' The loop runs over the definition rows again rather than over SampleEventRows,
                ' because each output row needs the definition row's hierarchy values, not only
                ' its sample event.
                For Each DataDefRow As PELTALINDataAccess.PELTALINSummaryDataSet.DataDefinitionRow In WorkingDataset.DataDefinition.Rows

                    ' The sample event is looked up again by GUID so that the adapter can return
                    ' the sample data rows recorded for it. An event with no data under this
                    ' method adds nothing.
                    For Each SampleDataRow As DataRow In (dta.GetSampleDataGivenSampleEvent(My.Application.CurrentPELTALINDataInstance.DataSet.SampleEvent.FindBySampleEvent_GUID(DataDefRow.SampleEvent_GUID)))
                        ' Exactly one output row is made per attribute row. For example, an event
                        ' with 2 sample data rows holding 50 attribute rows each yields 2 × 50 =
                        ' 100 rows for this method.
                        For Each AttrDataRow As DataRow In dta.GetAttributeDataGivenSampleData(SampleDataRow)

                            ' The new row is detached and takes the table's schema. It does not
                            ' appear in CoverPointsLayer_Data until the Add call after the With
                            ' block.
                            Dim CoverPointsRow As PELTALINDataAccess.PELTALINSummaryDataSet.CoverPointsLayer_DataRow = WorkingDataset.CoverPointsLayer_Data.NewCoverPointsLayer_DataRow()
                            ' Each column is set only when its source value exists. Any column
                            ' that is skipped keeps whatever value a new row starts with.
                            With CoverPointsRow
                                'populate all of the hierarchy stuff
                                'If assignable, then push into the table
                                If Not DataDefRow.IsStrataNull Then .Strata = DataDefRow.Strata '[fld_Strata]
                                ' The rest of the hierarchy columns follow the same null-guarded
                                ' copy. A null on the definition row leaves the output column
                                ' unset rather than throwing on the typed property.
                                If Not DataDefRow.IsPlotCountNull Then .PlotCount = DataDefRow.PlotCount '[fld_PlotCount]
                                If Not DataDefRow.IsRegUnitNull Then .RegUnit = DataDefRow.RegUnit '[fld_RegUnit]
                                If Not DataDefRow.IsProjUnitNull Then .ProjUnit = DataDefRow.ProjUnit '[fld_ProjUnit]
                                If Not DataDefRow.IsMacroplot_GUIDNull Then .Macroplot_GUID = DataDefRow.Macroplot_GUID '[fld_Stratum_GUID]
                                If Not DataDefRow.IsMacroplotNull Then .Macroplot = DataDefRow.Macroplot '[fld_Stratum]
                                If Not DataDefRow.IsMonStatusNull Then .MonStatus = DataDefRow.MonStatus '[fld_MonStatus]
                                If Not DataDefRow.IsMonStatusOrdNull Then .MonStatusOrd = DataDefRow.MonStatusOrd '[fld_MonStatusOrd]

                                'It might make sense to put all of this into the hierarchy building component
                                'but it isn't important to the summaries
                                If Not IsDBNull(SampleDataRow("NumTran")) Then .NumTran = CInt(SampleDataRow("NumTran"))
                                ' NumTran and NumPtsTran come from the sample data row. Every
                                ' attribute row under the same sample data row therefore repeats
                                ' the same two values.
                                If Not IsDBNull(SampleDataRow("NumPtsTran")) Then .NumPtsTran = CInt(SampleDataRow("NumPtsTran"))

                                ' Transect and point are read from the attribute row through CInt.
                                ' A value that cannot convert throws, which ends the whole fill
                                ' through the Catch below.
                                If Not IsDBNull(AttrDataRow("Tran")) Then .Transect = CInt(AttrDataRow("Tran"))
                                ' With both Transect and Point set, each output row carries its
                                ' position on the line, for example transect 2, point 17.
                                If Not IsDBNull(AttrDataRow("Point")) Then .Point = CInt(AttrDataRow("Point"))

                                'Find the species
                                If IsDBNull(AttrDataRow("TopCan")) Then
                                    ' A missing value is stored as the literal text "Null", not
                                    ' DBNull, so later steps receive a string in every species
                                    ' column.
                                    .TopCan = "Null"
                                Else
                                    ' The attribute value is used as the key into the current
                                    ' LocalSpecies table. The lookup gives Nothing when no local
                                    ' species has that key.
                                    Dim LocalSpeciesRow As PELTALINDataAccess.PELTALINDataSet.LocalSpeciesRow = My.Application.CurrentPELTALINDataInstance.DataSet.LocalSpecies.FindByLocalSpecies_GUID(AttrDataRow("TopCan"))
                                    If LocalSpeciesRow Is Nothing Then
                                        ' An unmatched key ends up the same as a missing value.
                                        ' Readers of the table cannot tell the two cases apart.
                                        .TopCan = "Null"
                                    Else
                                        ' The species symbol is stored, not its GUID, so the
                                        ' output table needs no later join to LocalSpecies.
                                        .TopCan = LocalSpeciesRow.LocalSpecies_Symbol
                                    End If
                                End If

                                'Find the first lower canopy record
                                If IsDBNull(AttrDataRow("LowCan1")) Then
                                    ' LowCan1 through LowCan5 repeat the TopCan pattern exactly. A
                                    ' missing value or an unmatched key gives "Null", and
                                    ' otherwise the LocalSpecies symbol is stored.
                                    .LowCan1 = "Null"
                                Else
                                    ' Each canopy column gets its own lookup. The same species
                                    ' appearing in several layers is found once per layer.
                                    Dim LocalSpeciesRow As PELTALINDataAccess.PELTALINDataSet.LocalSpeciesRow = My.Application.CurrentPELTALINDataInstance.DataSet.LocalSpecies.FindByLocalSpecies_GUID(AttrDataRow("LowCan1"))
                                    If LocalSpeciesRow Is Nothing Then
                                        .LowCan1 = "Null"
                                    Else
                                        ' The symbol is written to the layer's own column, keeping
                                        ' the layer order of the source record.
                                        .LowCan1 = LocalSpeciesRow.LocalSpecies_Symbol
                                    End If
                                End If

                                'Find the second lower canopy record
                                If IsDBNull(AttrDataRow("LowCan2")) Then
                                    .LowCan2 = "Null"
                                Else
                                    ' Second lower layer, same lookup and fallback as above.
                                    Dim LocalSpeciesRow As PELTALINDataAccess.PELTALINDataSet.LocalSpeciesRow = My.Application.CurrentPELTALINDataInstance.DataSet.LocalSpecies.FindByLocalSpecies_GUID(AttrDataRow("LowCan2"))
                                    If LocalSpeciesRow Is Nothing Then
                                        .LowCan2 = "Null"
                                    Else
                                        .LowCan2 = LocalSpeciesRow.LocalSpecies_Symbol
                                    End If
                                End If

                                'Find the third lower canopy record
                                If IsDBNull(AttrDataRow("LowCan3")) Then
                                    .LowCan3 = "Null"
                                Else
                                    ' Third lower layer, same lookup and fallback.
                                    Dim LocalSpeciesRow As PELTALINDataAccess.PELTALINDataSet.LocalSpeciesRow = My.Application.CurrentPELTALINDataInstance.DataSet.LocalSpecies.FindByLocalSpecies_GUID(AttrDataRow("LowCan3"))
                                    If LocalSpeciesRow Is Nothing Then
                                        .LowCan3 = "Null"
                                    Else
                                        .LowCan3 = LocalSpeciesRow.LocalSpecies_Symbol
                                    End If
                                End If

                                'Find the fourth lower canopy record
                                If IsDBNull(AttrDataRow("LowCan4")) Then
                                    .LowCan4 = "Null"
                                Else
                                    ' Fourth lower layer, same lookup and fallback.
                                    Dim LocalSpeciesRow As PELTALINDataAccess.PELTALINDataSet.LocalSpeciesRow = My.Application.CurrentPELTALINDataInstance.DataSet.LocalSpecies.FindByLocalSpecies_GUID(AttrDataRow("LowCan4"))
                                    If LocalSpeciesRow Is Nothing Then
                                        .LowCan4 = "Null"
                                    Else
                                        .LowCan4 = LocalSpeciesRow.LocalSpecies_Symbol
                                    End If
                                End If

                                'Find the fifth lower canopy record
                                If IsDBNull(AttrDataRow("LowCan5")) Then
                                    .LowCan5 = "Null"
                                Else
                                    ' Fifth lower layer, same lookup and fallback.
                                    Dim LocalSpeciesRow As PELTALINDataAccess.PELTALINDataSet.LocalSpeciesRow = My.Application.CurrentPELTALINDataInstance.DataSet.LocalSpecies.FindByLocalSpecies_GUID(AttrDataRow("LowCan5"))
                                    If LocalSpeciesRow Is Nothing Then
                                        .LowCan5 = "Null"
                                    Else
                                        .LowCan5 = LocalSpeciesRow.LocalSpecies_Symbol
                                    End If
                                End If

                                'Find the soil surface record
                                If IsDBNull(AttrDataRow("SoilSurf")) Then
                                    ' SoilSurf uses the same "Null" fallback as the canopy
                                    ' columns.
                                    .SoilSurf = "Null"
                                Else
                                    ' The soil surface value is also resolved through the
                                    ' LocalSpecies table. A soil surface entry therefore shows up
                                    ' only when it is recorded there as a local species.
                                    Dim LocalSpeciesRow As PELTALINDataAccess.PELTALINDataSet.LocalSpeciesRow = My.Application.CurrentPELTALINDataInstance.DataSet.LocalSpecies.FindByLocalSpecies_GUID(AttrDataRow("SoilSurf"))
                                    If LocalSpeciesRow Is Nothing Then
                                        .SoilSurf = "Null"
                                    Else
                                        .SoilSurf = LocalSpeciesRow.LocalSpecies_Symbol
                                    End If
                                End If
                            End With

                            ' Adding the row checks it against the table's constraints. A failure
                            ' throws, and the rows added before it stay in the table.
                            WorkingDataset.CoverPointsLayer_Data.AddCoverPointsLayer_DataRow(CoverPointsRow)

                        Next
                    Next

                Next

            End If

            'should pull from the QualMethod field
            'LF supplemental cover points ACMG 6c101c65-a4c1-4d39-bbea-8fd3b4713225
            'Shrub Cover (Interval Hit) b5d6c8e4-496a-10e6-a4ef-0678dd720000 only use 1-3 (not 4)
            'LF Cover Points OLD (hierarichal pick) 23104c5e-905f-4ffb-86c5-1c00dec2098b
            'LF Cover Points NEW (interval hit)7b113a9c-ef72-4ec1-a9df-2e8e74ef50f4
            pmMethod = _
                My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.Method.FindByMethod_GUID(New Guid("23104c5e-905f-4ffb-86c5-1c00dec2098b"))

            ' The second method is handled independently of the first. When both exist in the
            ' protocol, its rows are appended after the first method's rows with no merging. A
            ' point recorded under both methods then yields two output rows.
            If pmMethod IsNot Nothing Then
                'Get the appropriate table adapter associated with this method, level, and use
                Dim dta As PELTALINDataAccess.DataTableTableAdapter = My.Application.CurrentPELTALINDataInstance.DataTableFactory.GetDataTableTableAdapter(My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance, _
                                                                                                                                  pmMethod, _
                                                                                                                                  SampleEventRows, _
                                                                                                                                  My.Application.CurrentPELTALINDataInstance)

                ' Same walk as the first block: definition rows, then sample data rows, then
                ' attribute rows, using this method's adapter.
                For Each DataDefRow As PELTALINDataAccess.PELTALINSummaryDataSet.DataDefinitionRow In WorkingDataset.DataDefinition.Rows

                    ' The adapter is built for this method, so the rows returned here come from
                    ' that method's data and not from the first block's.
                    For Each SampleDataRow As DataRow In (dta.GetSampleDataGivenSampleEvent(My.Application.CurrentPELTALINDataInstance.DataSet.SampleEvent.FindBySampleEvent_GUID(DataDefRow.SampleEvent_GUID)))
                        ' Again one output row per attribute row.
                        For Each AttrDataRow As DataRow In dta.GetAttributeDataGivenSampleData(SampleDataRow)

                            ' New detached row, filled below and attached by the Add call at the
                            ' end of the loop body.
                            Dim CoverPointsRow As PELTALINDataAccess.PELTALINSummaryDataSet.CoverPointsLayer_DataRow = WorkingDataset.CoverPointsLayer_Data.NewCoverPointsLayer_DataRow()
                            ' Column filling matches the first block exactly, so both methods
                            ' produce rows of the same shape.
                            With CoverPointsRow
                                'populate all of the hierarchy stuff
                                'If assignable, then push into the table
                                If Not DataDefRow.IsStrataNull Then .Strata = DataDefRow.Strata '[fld_Strata]
                                ' Null-guarded hierarchy copies, as in the first block.
                                If Not DataDefRow.IsPlotCountNull Then .PlotCount = DataDefRow.PlotCount '[fld_PlotCount]
                                If Not DataDefRow.IsRegUnitNull Then .RegUnit = DataDefRow.RegUnit '[fld_RegUnit]
                                If Not DataDefRow.IsProjUnitNull Then .ProjUnit = DataDefRow.ProjUnit '[fld_ProjUnit]
                                If Not DataDefRow.IsMacroplot_GUIDNull Then .Macroplot_GUID = DataDefRow.Macroplot_GUID '[fld_Stratum_GUID]
                                If Not DataDefRow.IsMacroplotNull Then .Macroplot = DataDefRow.Macroplot '[fld_Stratum]
                                If Not DataDefRow.IsMonStatusNull Then .MonStatus = DataDefRow.MonStatus '[fld_MonStatus]
                                If Not DataDefRow.IsMonStatusOrdNull Then .MonStatusOrd = DataDefRow.MonStatusOrd '[fld_MonStatusOrd]

                                'It might make sense to put all of this into the hierarchy building component
                                'but it isn't important to the summaries
                                If Not IsDBNull(SampleDataRow("NumTran")) Then .NumTran = CInt(SampleDataRow("NumTran"))
                                ' Transect counts are again taken from the sample data row and
                                ' repeated for each of its attribute rows.
                                If Not IsDBNull(SampleDataRow("NumPtsTran")) Then .NumPtsTran = CInt(SampleDataRow("NumPtsTran"))

                                ' CInt conversion as in the first block. A value that cannot
                                ' convert ends the whole fill.
                                If Not IsDBNull(AttrDataRow("Tran")) Then .Transect = CInt(AttrDataRow("Tran"))
                                ' Point position within the transect.
                                If Not IsDBNull(AttrDataRow("Point")) Then .Point = CInt(AttrDataRow("Point"))

                                'Find the species
                                If IsDBNull(AttrDataRow("TopCan")) Then
                                    ' Missing top canopy gives the text "Null".
                                    .TopCan = "Null"
                                Else
                                    ' Lookup of the top canopy key in LocalSpecies.
                                    Dim LocalSpeciesRow As PELTALINDataAccess.PELTALINDataSet.LocalSpeciesRow = My.Application.CurrentPELTALINDataInstance.DataSet.LocalSpecies.FindByLocalSpecies_GUID(AttrDataRow("TopCan"))
                                    If LocalSpeciesRow Is Nothing Then
                                        ' Unmatched key, same "Null" text.
                                        .TopCan = "Null"
                                    Else
                                        ' Matched key, so the species symbol is stored.
                                        .TopCan = LocalSpeciesRow.LocalSpecies_Symbol
                                    End If
                                End If

                                'Find the first lower canopy record
                                If IsDBNull(AttrDataRow("LowCan1")) Then
                                    ' LowCan1 through LowCan5 and SoilSurf repeat the same
                                    ' three-way choice: missing value, unmatched key, or symbol.
                                    .LowCan1 = "Null"
                                Else
                                    ' First lower layer lookup.
                                    Dim LocalSpeciesRow As PELTALINDataAccess.PELTALINDataSet.LocalSpeciesRow = My.Application.CurrentPELTALINDataInstance.DataSet.LocalSpecies.FindByLocalSpecies_GUID(AttrDataRow("LowCan1"))
                                    If LocalSpeciesRow Is Nothing Then
                                        .LowCan1 = "Null"
                                    Else
                                        .LowCan1 = LocalSpeciesRow.LocalSpecies_Symbol
                                    End If
                                End If

                                'Find the second lower canopy record
                                If IsDBNull(AttrDataRow("LowCan2")) Then
                                    .LowCan2 = "Null"
                                Else
                                    ' Second lower layer lookup.
                                    Dim LocalSpeciesRow As PELTALINDataAccess.PELTALINDataSet.LocalSpeciesRow = My.Application.CurrentPELTALINDataInstance.DataSet.LocalSpecies.FindByLocalSpecies_GUID(AttrDataRow("LowCan2"))
                                    If LocalSpeciesRow Is Nothing Then
                                        .LowCan2 = "Null"
                                    Else
                                        .LowCan2 = LocalSpeciesRow.LocalSpecies_Symbol
                                    End If
                                End If

                                'Find the third lower canopy record
                                If IsDBNull(AttrDataRow("LowCan3")) Then
                                    .LowCan3 = "Null"
                                Else
                                    ' Third lower layer lookup.
                                    Dim LocalSpeciesRow As PELTALINDataAccess.PELTALINDataSet.LocalSpeciesRow = My.Application.CurrentPELTALINDataInstance.DataSet.LocalSpecies.FindByLocalSpecies_GUID(AttrDataRow("LowCan3"))
                                    If LocalSpeciesRow Is Nothing Then
                                        .LowCan3 = "Null"
                                    Else
                                        .LowCan3 = LocalSpeciesRow.LocalSpecies_Symbol
                                    End If
                                End If

                                'Find the fourth lower canopy record
                                If IsDBNull(AttrDataRow("LowCan4")) Then
                                    .LowCan4 = "Null"
                                Else
                                    ' Fourth lower layer lookup.
                                    Dim LocalSpeciesRow As PELTALINDataAccess.PELTALINDataSet.LocalSpeciesRow = My.Application.CurrentPELTALINDataInstance.DataSet.LocalSpecies.FindByLocalSpecies_GUID(AttrDataRow("LowCan4"))
                                    If LocalSpeciesRow Is Nothing Then
                                        .LowCan4 = "Null"
                                    Else
                                        .LowCan4 = LocalSpeciesRow.LocalSpecies_Symbol
                                    End If
                                End If

                                'Find the fifth lower canopy record
                                If IsDBNull(AttrDataRow("LowCan5")) Then
                                    .LowCan5 = "Null"
                                Else
                                    ' Fifth lower layer lookup.
                                    Dim LocalSpeciesRow As PELTALINDataAccess.PELTALINDataSet.LocalSpeciesRow = My.Application.CurrentPELTALINDataInstance.DataSet.LocalSpecies.FindByLocalSpecies_GUID(AttrDataRow("LowCan5"))
                                    If LocalSpeciesRow Is Nothing Then
                                        .LowCan5 = "Null"
                                    Else
                                        .LowCan5 = LocalSpeciesRow.LocalSpecies_Symbol
                                    End If
                                End If

                                'Find the soil surface record
                                If IsDBNull(AttrDataRow("SoilSurf")) Then
                                    .SoilSurf = "Null"
                                Else
                                    ' Soil surface lookup, again through LocalSpecies.
                                    Dim LocalSpeciesRow As PELTALINDataAccess.PELTALINDataSet.LocalSpeciesRow = My.Application.CurrentPELTALINDataInstance.DataSet.LocalSpecies.FindByLocalSpecies_GUID(AttrDataRow("SoilSurf"))
                                    If LocalSpeciesRow Is Nothing Then
                                        .SoilSurf = "Null"
                                    Else
                                        .SoilSurf = LocalSpeciesRow.LocalSpecies_Symbol
                                    End If
                                End If
                            End With

                            ' Row attached to CoverPointsLayer_Data after the first block's rows.
                            WorkingDataset.CoverPointsLayer_Data.AddCoverPointsLayer_DataRow(CoverPointsRow)

                        Next
                    Next

                Next

            End If

        Catch ex As Exception
            ' The exception is logged and then passed on to the caller. Whatever rows were added
            ' before the exception remain in the table.
            ExceptionHandling.LogExceptionInFunction(ex, False)
            ' A bare Throw rethrows the same exception object with its original stack trace. The
            ' caller sees the real point of failure rather than this line.
            Throw
        End Try

    End Sub

#End Region

#End Region

End Class
End Namespace
