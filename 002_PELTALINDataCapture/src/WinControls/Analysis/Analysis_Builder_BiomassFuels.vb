' Builds forest floor fuel summary rows in the DataSumFL_Temp table of the working summary
' dataset. It first fills DataDefinition and gathers the sample events those rows point to. Then,
' for each of two protocol methods looked up by fixed GUIDs, it gets a table adapter and walks
' every sample-data row and attribute row of each sample event, emitting one temp row per
' attribute row. Each row copies plot-level fields from its DataDefinition row and derives fuel
' loads from the attribute columns, splitting the large-diameter classes into sound and rotten
' parts across size pools. The second method's loads are multiplied by 4.4609, while the first
' method's are stored as read.
Imports System.Windows.Forms
Imports Microsoft.ReportingServices
Imports System.Math
Imports PELTALIN.DataAccessModule.PELTALINDataAccess
Imports PELTALIN.DataAccessModule.ProtocolManagerDataAccess
Imports PELTALIN.ErrorModule
Imports PELTALIN.Nrcs.Band
Imports PELTALIN.Calculations
Imports System.Collections.Generic
Imports PELTALIN.ClassLibrary.WinControls


Namespace WinControls.Analysis


    Partial Public Class Analysis_Builder
        Inherits AbstractBuilderControl

        ''' <summary>
        ''' fills the data for data sum table, with data for summary by Forest Floor
        ''' </summary>
        ''' <param name="WorkingDataset"></param>
        ''' <remarks></remarks>
        Private Sub FillBiomassFuels_FLDataSum(ByRef WorkingDataset As PELTALINSummaryDataSet)
            ' Any exception from lookups, adapters or casts jumps to the Catch, where it is logged
            ' rather than rethrown, so the caller gets a partly filled DataSumFL_Temp table
            ' instead of an error.
            Try


                ' Reassigned in each method block, so each block reads through an adapter built
                ' for its own method over the same sample-event list.
                Dim adapter As DataTableTableAdapter
                ' Holds the method row found by GUID; Nothing means that method is not in the
                ' protocol dataset and its block is skipped.
                Dim m As PMDataSet.MethodRow
                ' Replaced by a fresh NewDataSumFL_TempRow for every attribute row, so no value
                ' carries over from one output row to the next.
                Dim newRow As PELTALINSummaryDataSet.DataSumFL_TempRow
                ' Sample events in DataDefinition order, handed to the adapter factory by both
                ' method blocks.
                Dim s As New List(Of PELTALINDataSet.SampleEventRow)


                ' Must run before anything else, because the list below and both sets of nested
                ' loops iterate WorkingDataset.DataDefinition; without it no rows are produced.
                FillDataDefinition(WorkingDataset)

                'create the list of sample event rows for use by caluclate method Sub
                For Each row As PELTALINSummaryDataSet.DataDefinitionRow In WorkingDataset.DataDefinition.Rows

                    s.Add(My.Application.CurrentPELTALINDataInstance.DataSet.SampleEvent.FindBySampleEvent_GUID(row.SampleEvent_GUID))

                Next

                'woody
                m = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.Method.FindByMethod_GUID(New Guid("f073cdca-f4bc-4131-963b-3399f340ee00"))
                ' When the first method is absent, this block adds nothing and execution still
                ' moves on to the second method.
                If m IsNot Nothing Then


                    ' The adapter is tied to method m and the events in s; its two Get methods
                    ' below supply the sample rows and their attribute rows.
                    adapter = My.Application.CurrentPELTALINDataInstance.DataTableFactory.GetDataTableTableAdapter(My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance, _
                                                                                                              m, _
                                                                                                              s, _
                                                                                                              My.Application.CurrentPELTALINDataInstance)

                    For Each row As PELTALINSummaryDataSet.DataDefinitionRow In WorkingDataset.DataDefinition.Rows


                        ' The sample event is looked up again by GUID for each definition row, and
                        ' every sample-data row the adapter returns for it is visited.
                        For Each s_r As Data.DataRow In adapter.GetSampleDataGivenSampleEvent(My.Application.CurrentPELTALINDataInstance.DataSet.SampleEvent.FindBySampleEvent_GUID(row.SampleEvent_GUID))

                            ' One output row is made per attribute row, so a sample with several
                            ' attribute rows contributes several temp rows, each carrying the same
                            ' plot fields.
                            For Each a_r As Data.DataRow In adapter.GetAttributeDataGivenSampleData(s_r)


                                newRow = WorkingDataset.DataSumFL_Temp.NewDataSumFL_TempRow

                                With newRow

                                    'populate the plot data fields
                                    If Not row.IsStrataNull Then
                                        ' Each plot-level field is copied only when set on the
                                        ' definition row, so a missing value stays null in the
                                        ' temp row rather than becoming a default.
                                        newRow.Strata = row.Strata
                                    End If

                                    If Not row.IsPlotCountNull Then
                                        newRow.PlotCount = row.PlotCount
                                    End If

                                    If Not row.IsRegUnitNull Then
                                        newRow.RegUnit = row.RegUnit
                                    End If

                                    If Not row.IsProjUnitNull Then
                                        newRow.ProjUnit = row.ProjUnit
                                    End If

                                    If Not row.IsMacroplotNull Then
                                        newRow.Macroplot = row.Macroplot
                                    End If

                                    If Not row.IsMacroplot_GUIDNull Then
                                        newRow.Macroplot_GUID = row.Macroplot_GUID
                                    End If

                                    If Not row.IsMonStatusNull Then
                                        newRow.MonStatus = row.MonStatus
                                    End If

                                    If Not row.IsMonStatusOrdNull Then
                                        newRow.MonStatusOrd = row.MonStatusOrd
                                    End If

                                    'populate woody data fields

                                    If Not IsDBNull(a_r("OneHr")) Then
                                        ' In this block the fine-fuel and litter columns are
                                        ' copied without any scaling.
                                        newRow.OneHr = a_r("OneHr")
                                    End If

                                    If Not IsDBNull(a_r("TenHr")) Then
                                        newRow.TenHr = a_r("TenHr")
                                    End If

                                    If Not IsDBNull(a_r("HunHr")) Then
                                        newRow.HunHr = a_r("HunHr")
                                    End If

                                    If Not IsDBNull(a_r("UppDuff")) And Not IsDBNull(a_r("LowDuff")) Then
                                        ' Duff is the sum of upper and lower duff and is written
                                        ' only when both are present; if either is null, Duff
                                        ' stays null rather than holding one part alone.
                                        newRow.Duff = CDbl(a_r("UppDuff")) + CDbl(a_r("LowDuff"))
                                    End If

                                    If Not IsDBNull(a_r("Litter")) Then
                                        newRow.Litter = a_r("Litter")
                                    End If

                                    'data for 3 to 6 and 6 to 12 pools
                                    If Not IsDBNull(a_r("GT3To9In")) And Not IsDBNull(a_r("PctGT3To9InRott")) Then
                                        ' The rot percentage (0 to 100) becomes a fraction, and
                                        ' the 3 to 9 in. load is split 0.269 to the 3-6 pool and
                                        ' 0.731 to the 6-12 pool, each into sound and rotten
                                        ' parts. Example: GT3To9In 10 with 20 percent rotten gives
                                        ' 3-6 sound 2.152 and rotten 0.538, and 6-12 sound 5.848
                                        ' and rotten 1.462; the four parts add back to 10.
                                        newRow.Th_3_6_Snd = CDbl(a_r("GT3To9In")) * (1 - (CDbl(a_r("PctGT3To9InRott")) / 100)) * 0.269
                                        newRow.Th_3_6_Rot = CDbl(a_r("GT3To9In")) * ((CDbl(a_r("PctGT3To9InRott")) / 100)) * 0.269
                                        newRow.Th_6_12_Snd = CDbl(a_r("GT3To9In")) * (1 - (CDbl(a_r("PctGT3To9InRott")) / 100)) * 0.731
                                        newRow.Th_6_12_Rot = CDbl(a_r("GT3To9In")) * ((CDbl(a_r("PctGT3To9InRott")) / 100)) * 0.731
                                    End If

                                    ' With no rot percentage the whole load counts as sound, and
                                    ' both rotten columns stay null.
                                    If Not IsDBNull(a_r("GT3To9In")) And IsDBNull(a_r("PctGT3To9InRott")) Then
                                        newRow.Th_3_6_Snd = CDbl(a_r("GT3To9In")) * 0.269
                                        newRow.Th_6_12_Snd = CDbl(a_r("GT3To9In")) * 0.731
                                    End If

                                    'data for 6-12 and 12-20
                                    If Not IsDBNull(a_r("GT9To20In")) And Not IsDBNull(a_r("PctGT9To20Rott")) Then

                                        ' The 6-12 pool may already hold the share from the 3 to 9
                                        ' in. class, so the 0.194 share of the 9 to 20 in. load is
                                        ' added to it. A typed column cannot be read while it is
                                        ' null, which is why the null check chooses between adding
                                        ' and assigning. Continuing the example, GT9To20In 5 with
                                        ' 40 percent rotten adds 0.582, giving 6.43 sound.
                                        If Not newRow.IsTh_6_12_SndNull Then
                                            newRow.Th_6_12_Snd += (CDbl(a_r("GT9To20In")) * (1 - (CDbl(a_r("PctGT9To20Rott")) / 100)) * 0.194)
                                        Else
                                            newRow.Th_6_12_Snd = (CDbl(a_r("GT9To20In")) * (1 - (CDbl(a_r("PctGT9To20Rott")) / 100)) * 0.194)
                                        End If

                                        ' In the example, 0.388 is added to the rotten 1.462,
                                        ' giving 1.85. If the 3 to 9 in. class had no rot
                                        ' percentage, this column is still null and is simply
                                        ' assigned.
                                        If Not newRow.IsTh_6_12_RotNull Then
                                            newRow.Th_6_12_Rot += (CDbl(a_r("GT9To20In")) * ((CDbl(a_r("PctGT9To20Rott")) / 100)) * 0.194)
                                        Else
                                            newRow.Th_6_12_Rot = (CDbl(a_r("GT9To20In")) * ((CDbl(a_r("PctGT9To20Rott")) / 100)) * 0.194)
                                        End If

                                        ' The 12-20 pool receives the remaining 0.806 share. It is
                                        ' assigned rather than added because no earlier step
                                        ' writes it. In the example this gives 2.418 sound and
                                        ' 1.612 rotten.
                                        newRow.Th_12_20_Snd = (CDbl(a_r("GT9To20In")) * (1 - (CDbl(a_r("PctGT9To20Rott")) / 100)) * 0.806)
                                        newRow.Th_12_20_Rot = (CDbl(a_r("GT9To20In")) * ((CDbl(a_r("PctGT9To20Rott")) / 100)) * 0.806)

                                    End If

                                    ' With no rot percentage only the sound columns get the 9 to
                                    ' 20 in. load, and Th_6_12_Rot keeps whatever the 3 to 9 in.
                                    ' step left there.
                                    If Not IsDBNull(a_r("GT9To20In")) And IsDBNull(a_r("PctGT9To20Rott")) Then

                                        If Not newRow.IsTh_6_12_SndNull Then
                                            newRow.Th_6_12_Snd += (CDbl(a_r("GT9To20In")) * 0.194)
                                        Else
                                            newRow.Th_6_12_Snd = (CDbl(a_r("GT9To20In")) * 0.194)
                                        End If

                                        newRow.Th_12_20_Snd = (CDbl(a_r("GT9To20In")) * 0.806)

                                    End If

                                    ' The load over 20 in. goes entirely into the 20-35 pool with
                                    ' no size split; only the sound and rotten division applies.
                                    If Not IsDBNull(a_r("GT20In")) And Not IsDBNull(a_r("PctGT20InRott")) Then
                                        newRow.Th_20_35_Snd = (CDbl(a_r("GT20In")) * (1 - (CDbl(a_r("PctGT20InRott")) / 100)))
                                        newRow.Th_20_35_Rot = (CDbl(a_r("GT20In")) * ((CDbl(a_r("PctGT20InRott")) / 100)))

                                    End If

                                    If Not IsDBNull(a_r("GT20In")) And IsDBNull(a_r("PctGT20InRott")) Then
                                        newRow.Th_20_35_Snd = (a_r("GT20In"))
                                    End If

                                    ' Set to 1 on every row, so summing this column counts the
                                    ' attribute rows added.
                                    newRow.PlotCountFine = 1

                                End With

                                ' The row is appended only after all of its columns are set. Rows
                                ' appended before an exception stay in the table, because nothing
                                ' removes them.
                                WorkingDataset.DataSumFL_Temp.AddDataSumFL_TempRow(newRow)

                            Next

                        Next

                    Next

                Else

                    'this case for data that is not of the 2005+ NAFP protocol (i.e. many of the R8 data sets)
                    'the data linkages are a bit different because a macroplot record exists, so there may 
                    'be a need to retrieve a game and fish record (if it exist) for a given macroplot
                    'essentially the main difference is that instead of start at the plot, you start at the macroplot level
                    'and roll up other data to the macroplot level.

                End If

                ' The second method is looked up whether or not the first was found, and its rows
                ' go into the same table after the first block's rows.
                m = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.Method.FindByMethod_GUID(New Guid("70e6bc96-1bba-4635-b947-cd1928f80751"))
                If m IsNot Nothing Then


                    ' A new adapter is built for this method over the same sample-event list s.
                    adapter = My.Application.CurrentPELTALINDataInstance.DataTableFactory.GetDataTableTableAdapter(My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance, _
                                                                                                              m, _
                                                                                                              s, _
                                                                                                              My.Application.CurrentPELTALINDataInstance)

                    For Each row As PELTALINSummaryDataSet.DataDefinitionRow In WorkingDataset.DataDefinition.Rows


                        For Each s_r As Data.DataRow In adapter.GetSampleDataGivenSampleEvent(My.Application.CurrentPELTALINDataInstance.DataSet.SampleEvent.FindBySampleEvent_GUID(row.SampleEvent_GUID))

                            For Each a_r As Data.DataRow In adapter.GetAttributeDataGivenSampleData(s_r)


                                ' Same row layout and null rules as the first block. Only the
                                ' final multiplication by 4.4609 on every load differs.
                                newRow = WorkingDataset.DataSumFL_Temp.NewDataSumFL_TempRow

                                With newRow

                                    'populate the plot data fields
                                    If Not row.IsStrataNull Then
                                        newRow.Strata = row.Strata
                                    End If

                                    If Not row.IsPlotCountNull Then
                                        newRow.PlotCount = row.PlotCount
                                    End If

                                    If Not row.IsRegUnitNull Then
                                        newRow.RegUnit = row.RegUnit
                                    End If

                                    If Not row.IsProjUnitNull Then
                                        newRow.ProjUnit = row.ProjUnit
                                    End If

                                    If Not row.IsMacroplotNull Then
                                        newRow.Macroplot = row.Macroplot
                                    End If

                                    If Not row.IsMacroplot_GUIDNull Then
                                        newRow.Macroplot_GUID = row.Macroplot_GUID
                                    End If

                                    If Not row.IsMonStatusNull Then
                                        newRow.MonStatus = row.MonStatus
                                    End If

                                    If Not row.IsMonStatusOrdNull Then
                                        newRow.MonStatusOrd = row.MonStatusOrd
                                    End If

                                    'populate woody data fields

                                    If Not IsDBNull(a_r("OneHr")) Then
                                        ' Each load here is multiplied by 4.4609 after the same
                                        ' arithmetic as above; for example, OneHr 2 becomes
                                        ' 8.9218.
                                        newRow.OneHr = CDbl(a_r("OneHr")) * 4.4609
                                    End If

                                    If Not IsDBNull(a_r("TenHr")) Then
                                        newRow.TenHr = CDbl(a_r("TenHr")) * 4.4609
                                    End If

                                    If Not IsDBNull(a_r("HunHr")) Then
                                        newRow.HunHr = CDbl(a_r("HunHr")) * 4.4609
                                    End If

                                    If Not IsDBNull(a_r("UppDuff")) And Not IsDBNull(a_r("LowDuff")) Then
                                        ' Upper and lower duff are summed before scaling: 1.5 plus
                                        ' 2.5 gives 4, which becomes 17.8436.
                                        newRow.Duff = (CDbl(a_r("UppDuff")) + CDbl(a_r("LowDuff"))) * 4.4609
                                    End If

                                    If Not IsDBNull(a_r("Litter")) Then
                                        newRow.Litter = CDbl(a_r("Litter")) * 4.4609
                                    End If

                                    'data for 3 to 6 and 6 to 12 pools
                                    If Not IsDBNull(a_r("GT3To9In")) And Not IsDBNull(a_r("PctGT3To9InRott")) Then
                                        ' The same 0.269 and 0.731 split of the 3 to 9 in. class,
                                        ' with each part scaled afterward. In the earlier example,
                                        ' 3-6 sound becomes 2.152 times 4.4609.
                                        newRow.Th_3_6_Snd = (CDbl(a_r("GT3To9In")) * (1 - (CDbl(a_r("PctGT3To9InRott")) / 100)) * 0.269) * 4.4609
                                        newRow.Th_3_6_Rot = (CDbl(a_r("GT3To9In")) * ((CDbl(a_r("PctGT3To9InRott")) / 100)) * 0.269) * 4.4609
                                        newRow.Th_6_12_Snd = (CDbl(a_r("GT3To9In")) * (1 - (CDbl(a_r("PctGT3To9InRott")) / 100)) * 0.731) * 4.4609
                                        newRow.Th_6_12_Rot = (CDbl(a_r("GT3To9In")) * ((CDbl(a_r("PctGT3To9InRott")) / 100)) * 0.731) * 4.4609
                                    End If

                                    If Not IsDBNull(a_r("GT3To9In")) And IsDBNull(a_r("PctGT3To9InRott")) Then
                                        newRow.Th_3_6_Snd = (CDbl(a_r("GT3To9In")) * 0.269) * 4.4609
                                        newRow.Th_6_12_Snd = (CDbl(a_r("GT3To9In")) * 0.731) * 4.4609
                                    End If

                                    'data for 6-12 and 12-20
                                    If Not IsDBNull(a_r("GT9To20In")) And Not IsDBNull(a_r("PctGT9To20Rott")) Then

                                        ' Already-scaled values are added to already-scaled
                                        ' values, so accumulating into the 6-12 pool gives the
                                        ' same result as scaling the unscaled total.
                                        If Not newRow.IsTh_6_12_SndNull Then
                                            newRow.Th_6_12_Snd += ((CDbl(a_r("GT9To20In")) * (1 - (CDbl(a_r("PctGT9To20Rott")) / 100)) * 0.194)) * 4.4609
                                        Else
                                            newRow.Th_6_12_Snd = ((CDbl(a_r("GT9To20In")) * (1 - (CDbl(a_r("PctGT9To20Rott")) / 100)) * 0.194)) * 4.4609
                                        End If

                                        If Not newRow.IsTh_6_12_RotNull Then
                                            newRow.Th_6_12_Rot += ((CDbl(a_r("GT9To20In")) * ((CDbl(a_r("PctGT9To20Rott")) / 100)) * 0.194)) * 4.4609
                                        Else
                                            newRow.Th_6_12_Rot = ((CDbl(a_r("GT9To20In")) * ((CDbl(a_r("PctGT9To20Rott")) / 100)) * 0.194)) * 4.4609
                                        End If

                                        ' As in the first block, the 12-20 pool is assigned only
                                        ' from the 9 to 20 in. class, here with scaling.
                                        newRow.Th_12_20_Snd = ((CDbl(a_r("GT9To20In")) * (1 - (CDbl(a_r("PctGT9To20Rott")) / 100)) * 0.806)) * 4.4609
                                        newRow.Th_12_20_Rot = ((CDbl(a_r("GT9To20In")) * ((CDbl(a_r("PctGT9To20Rott")) / 100)) * 0.806)) * 4.4609

                                    End If

                                    If Not IsDBNull(a_r("GT9To20In")) And IsDBNull(a_r("PctGT9To20Rott")) Then

                                        If Not newRow.IsTh_6_12_SndNull Then
                                            newRow.Th_6_12_Snd += ((CDbl(a_r("GT9To20In")) * 0.194)) * 4.4609
                                        Else
                                            newRow.Th_6_12_Snd = ((CDbl(a_r("GT9To20In")) * 0.194)) * 4.4609
                                        End If

                                        newRow.Th_12_20_Snd = ((CDbl(a_r("GT9To20In")) * 0.806)) * 4.4609

                                    End If

                                    ' The whole over-20 in. load goes to the 20-35 pool, split by
                                    ' rot only and then scaled.
                                    If Not IsDBNull(a_r("GT20In")) And Not IsDBNull(a_r("PctGT20InRott")) Then
                                        newRow.Th_20_35_Snd = ((CDbl(a_r("GT20In")) * (1 - (CDbl(a_r("PctGT20InRott")) / 100)))) * 4.4609
                                        newRow.Th_20_35_Rot = ((CDbl(a_r("GT20In")) * ((CDbl(a_r("PctGT20InRott")) / 100)))) * 4.4609

                                    End If

                                    If Not IsDBNull(a_r("GT20In")) And IsDBNull(a_r("PctGT20InRott")) Then
                                        newRow.Th_20_35_Snd = ((CDbl(a_r("GT20In")))) * 4.4609
                                    End If

                                    newRow.PlotCountFine = 1

                                End With

                                ' Appended to the same DataSumFL_Temp table as the first block's
                                ' rows, with nothing to tell the two methods apart.
                                WorkingDataset.DataSumFL_Temp.AddDataSumFL_TempRow(newRow)

                            Next

                        Next

                    Next

                Else

                    'this case for data that is not of the 2005+ NAFP protocol (i.e. many of the R8 data sets)
                    'the data linkages are a bit different because a macroplot record exists, so there may 
                    'be a need to retrieve a game and fish record (if it exist) for a given macroplot
                    'essentially the main difference is that instead of start at the plot, you start at the macroplot level
                    'and roll up other data to the macroplot level.

                End If

            Catch ex As Exception
                ' Handling ends here, so once an exception is raised the rest of the current block
                ' and any later block add no further rows.
                LogExceptionInFunction(ex, False)
            End Try

        End Sub

    End Class
End Namespace
