Imports PELTALIN.DataAccessModule
Imports PELTALIN.DataAccessModule.PELTALINDataAccess
Imports PELTALIN.ErrorModule.ExceptionHandling
Imports PELTALIN.Utilities.UtilityModule

Namespace WinControls.Analysis
Partial Public Class Analysis_Builder
    Inherits PELTALIN.ClassLibrary.WinControls.AbstractBuilderControl

#Region " Summary Data "

    ''' <summary>
    ''' Merges each run of consecutive sorted PointSum rows that share the same group values into
    ''' one strata row. Cover is the summed Count as a percent of the points sampled, divided by
    ''' PlotCount. groupColumns is a List passed by reference value, so the removals and the added
    ''' Item column below also change the caller's list.
    ''' </summary>
    Private Sub FillDataSum_CoverPointsLayerData_StrataTable(ByRef WorkingDataset As PELTALINSummaryDataSet, _
            ByVal groupColumns As List(Of String))

        Dim sbSortString As New System.Text.StringBuilder
        Dim dsrCoverPointRow As PELTALINSummaryDataSet.DataSum_CoverPointsLayer_StrataRow = Nothing 'Throway row linked to new PointSum row
        Dim bCompared As Boolean = False
        Dim iPlotCount As Integer '# of grouping PlotIDs per stratum
        Dim iNumPtsTran As Integer, iNumTran As Integer  'Points per transect and transects per plot
        Dim iItemCount As Integer  'total species count per group

        Try
            'removes PlotID col from groups and adds key column to groupings
            If groupColumns.Contains(WorkingDataset.CF_Data.MacroplotColumn.ColumnName) Then
                ' Plot, transect and point columns are dropped so the counts pool across plots,
                ' transects and points within a stratum. Left in, every point would form its own
                ' group.
                groupColumns.Remove(WorkingDataset.CF_Data.MacroplotColumn.ColumnName)
            End If
            If groupColumns.Contains(WorkingDataset.CoverPointsLayer_Data.NumTranColumn.ColumnName) Then
                groupColumns.Remove(WorkingDataset.CoverPointsLayer_Data.NumTranColumn.ColumnName)
            End If
            If groupColumns.Contains(WorkingDataset.CoverPointsLayer_Data.NumPtsTranColumn.ColumnName) Then
                groupColumns.Remove(WorkingDataset.CoverPointsLayer_Data.NumPtsTranColumn.ColumnName)
            End If
            If groupColumns.Contains(WorkingDataset.CoverPointsLayer_Data.TransectColumn.ColumnName) Then
                groupColumns.Remove(WorkingDataset.CoverPointsLayer_Data.TransectColumn.ColumnName)
            End If
            If groupColumns.Contains(WorkingDataset.CoverPointsLayer_Data.PointColumn.ColumnName) Then
                groupColumns.Remove(WorkingDataset.CoverPointsLayer_Data.PointColumn.ColumnName)
            End If

            'adds name to grouping column if name is not already included
            If Not groupColumns.Contains(WorkingDataset.CoverPointsLayer_PointSum.ItemColumn.ColumnName) Then
                ' Item is always a grouping key, so each species gets its own cover value.
                groupColumns.Add(WorkingDataset.CoverPointsLayer_PointSum.ItemColumn.ColumnName)
            End If

            'sets up the sort string for the specific group tables' data
            For Each iGroupCol As String In groupColumns
                If sbSortString.Length > 0 Then sbSortString.Append(", ")
                sbSortString.Append(iGroupCol)
                sbSortString.Append(" ASC")
            Next

            'Sort the table by the sort string and returns the data in the new order
            WorkingDataset.CoverPointsLayer_PointSum.DefaultView.Sort = sbSortString.ToString
            Dim tempDV As DataView = WorkingDataset.CoverPointsLayer_PointSum.DefaultView
            ' ToTable copies the rows in view order, so the loop sees the sorted sequence.
            Dim tempTable As DataTable = tempDV.ToTable

            For Each datNode As DataRow In tempTable.Rows 'loops through every row of strata table

                bCompared = False 'sets to not be compared to a sibling row
                If dsrCoverPointRow IsNot Nothing Then 'begin compare if it is not the first row
                    'this is started after the second loop otherwise you are checking the first row against a sibling row which will be empty
                    bCompared = True
                    For Each iGroupCol As String In groupColumns 'every group column is checked in the dataset to check if a new strata row is to be built

                        ' A difference in any one grouping column is enough to close the current
                        ' group.
                        bCompared = CompareColumnValues(datNode(iGroupCol), dsrCoverPointRow(iGroupCol))

                        If bCompared = False Then 'if compared AND one value is not different then a sibling row can be built
                            Exit For 'the for loop can be exited after the passing of the first field, since that shows that a sibling row can be built
                        End If
                    Next

                    'builds a sibling row from the collected data
                    If bCompared = False Then 'if there are any fields that are different when compared then a new sibling row can be built
                        'generates cover percent by dividing the PointSum count by the product of the number of points per transect and number of transects. ( * 100 / plotcount if strata report)
                        If iNumTran > 0 And iNumPtsTran > 0 And iPlotCount > 0 Then dsrCoverPointRow.Cover = (iItemCount / (iNumTran * iNumPtsTran)) * 100 / iPlotCount
                        ' The finished group is added only when the next key differs. The last
                        ' group is handled after the loop.
                        WorkingDataset.DataSum_CoverPointsLayer_Strata.AddDataSum_CoverPointsLayer_StrataRow(dsrCoverPointRow)
                    End If

                End If 'the first row is skipped because bCompared is initialized to false

                If bCompared = False Then 'if flag is raised that row is not similar to the last row, this is always raised for the first row
                    'perpare new row for comparing with every row after it
                    dsrCoverPointRow = WorkingDataset.DataSum_CoverPointsLayer_Strata.NewDataSum_CoverPointsLayer_StrataRow()

                    For Each iGroupCol As String In groupColumns 'applies current nodes group information to the new row
                        ' Null group values are not copied, so the new row keeps the column's
                        ' default for them.
                        If Not IsDBNull(datNode(iGroupCol)) Then
                            dsrCoverPointRow(iGroupCol) = datNode(iGroupCol)
                        End If
                    Next

                    ' The count restarts for every group. NumTran, NumPtsTran and PlotCount are
                    ' read from the group's first row only and apply to the whole group.
                    iItemCount = 0
                    If datNode.IsNull("NumTran") Then
                        iNumTran = 0
                    Else
                        iNumTran = datNode("NumTran")
                    End If
                    If datNode.IsNull("NumPtsTran") Then
                        iNumPtsTran = 0
                    Else
                        iNumPtsTran = datNode("NumPtsTran")
                    End If
                    If datNode.IsNull("PlotCount") Then
                        iPlotCount = 0
                    Else
                        iPlotCount = datNode("PlotCount")
                    End If
                End If

                'add in count field to item count
                If Not datNode.IsNull("Item") And Not datNode.IsNull("Count") Then iItemCount += CInt(datNode("Count"))
            Next 'end of strata table loop

            'Fill in the remaining data to the DataSum_CoverPointsLayer table
            If dsrCoverPointRow IsNot Nothing Then
                ' Flushes the final group, which never meets a differing row. If the table is
                ' empty, dsrCoverPointRow stays Nothing and no row is added.
                If iNumTran > 0 And iNumPtsTran > 0 And iPlotCount > 0 Then dsrCoverPointRow.Cover = (iItemCount / (iNumTran * iNumPtsTran)) * 100 / iPlotCount
                WorkingDataset.DataSum_CoverPointsLayer_Strata.AddDataSum_CoverPointsLayer_StrataRow(dsrCoverPointRow)
            End If
            '----------------------------------Strata END--------------------------------------

        Catch ex As Exception
            ' Errors are logged and not rethrown, so the caller can receive a partly filled strata
            ' table.
            LogExceptionInFunction(ex, False)
        End Try

    End Sub

    ''' <summary>
    ''' Builds DataDefinition, then the raw DEQuad_Data rows, then either the per-plot or the strata
    ''' summary. Metric conversion is applied last, to the summary rows only.
    ''' </summary>
    Private Sub FillDEQuadSummaryData(ByRef WorkingDataset As PELTALINSummaryDataSet, ByVal StrataReport As Boolean)

        Dim qualfields As New List(Of String)

        Try
            qualfields.Add(WorkingDataset.DEQuad_Data.StrataColumn.ColumnName)
            qualfields.Add(WorkingDataset.DEQuad_Data.PlotCountColumn.ColumnName)
            qualfields.Add(WorkingDataset.DEQuad_Data.RegUnitColumn.ColumnName)
            qualfields.Add(WorkingDataset.DEQuad_Data.ProjUnitColumn.ColumnName)
            qualfields.Add(WorkingDataset.DEQuad_Data.MacroplotColumn.ColumnName)
            qualfields.Add(WorkingDataset.DEQuad_Data.MonStatusOrdColumn.ColumnName)
            qualfields.Add(WorkingDataset.DEQuad_Data.MonStatusColumn.ColumnName)
            qualfields.Add(WorkingDataset.DEQuad_Data.NumTranColumn.ColumnName)
            qualfields.Add(WorkingDataset.DEQuad_Data.NumQuadTranColumn.ColumnName)
            qualfields.Add(WorkingDataset.DEQuad_Data.TransectColumn.ColumnName)
            qualfields.Add(WorkingDataset.DEQuad_Data.QuadratColumn.ColumnName)
            qualfields.Add(WorkingDataset.DEQuad_Data.Spp_GUIDColumn.ColumnName)
            qualfields.Add(WorkingDataset.DEQuad_Data.ItemColumn.ColumnName)
            qualfields.Add(WorkingDataset.DEQuad_Data.StatusColumn.ColumnName)
            qualfields.Add(WorkingDataset.DEQuad_Data.SizeClColumn.ColumnName)
            qualfields.Add(WorkingDataset.DEQuad_Data.AgeClColumn.ColumnName)

            ' Must run first, because FillDEQuad_DataTable iterates DataDefinition to choose the
            ' sample events.
            FillDataDefinition(WorkingDataset)

            'Fill in the data: Note: the order of the filling is important, since the later filling occurs by
            'referencing keys from the parent tables.
            FillDEQuad_DataTable(WorkingDataset)
            If StrataReport = False Then
                FillDEQuad_DataSum(WorkingDataset, qualfields)
            Else
                FillDEQuad_DataSumStrata(WorkingDataset, qualfields)
            End If

            'Convert to Metric if needed
            If StrataReport = False Then
                ' Both methods reach DEQuad_Data in imperial units, because the second method's
                ' rows are converted to feet on load. Here the summed values are converted back
                ' only when Metric is selected.
                If radMetric.Checked = True Then
                    For Each row As PELTALINSummaryDataSet.DataSumDEQuadRow In WorkingDataset.DataSumDEQuad
                        With row
                            ' 0.3048 metres per foot. For example, 10 ft becomes 3.048 m.
                            If Not .IsHeightNull Then .Height = .Height * 0.3048
                            ' 10.7639104 square feet per square metre, so a per-square-foot value
                            ' becomes per square metre. For example, 0.5 becomes about 5.38.
                            If Not .IsSqFtmNull Then .SqFtm = .SqFtm * 10.7639104
                            ' 2.47105381 acres per hectare, so a per-acre value becomes per
                            ' hectare. For example, 2 becomes about 4.94.
                            If Not .IsAcreHaNull Then .AcreHa = .AcreHa * 2.47105381
                        End With
                    Next
                End If
            Else
                If radMetric.Checked = True Then
                    For Each row As PELTALINSummaryDataSet.DataSumDEQuad_StrataRow In WorkingDataset.DataSumDEQuad_Strata
                        With row
                            If Not .IsHeightNull Then .Height = .Height * 0.3048
                            If Not .IsSqFtmNull Then .SqFtm = .SqFtm * 10.7639104
                            If Not .IsAcreHaNull Then .AcreHa = .AcreHa * 2.47105381
                        End With
                    Next
                End If
            End If

        Catch ex As Exception
            ' Errors are logged and not rethrown, so a partly filled summary can reach the report.
            LogExceptionInFunction(ex, False)
        End Try

    End Sub

    ''' <summary>
    ''' Copies seedling and sapling records from two sampling methods into DEQuad_Data. Each
    ''' attribute row becomes one DEQuad_Data row, carrying its plot details from DataDefinition and
    ''' its sample-level values. The second method's lengths, area and height are converted to feet
    ''' on the way in.
    ''' </summary>
    Private Sub FillDEQuad_DataTable(ByRef WorkingDataset As PELTALINSummaryDataSet)

        Dim dtaSeedSap As DataTableTableAdapter
        Dim mrwMethod As ProtocolManagerDataAccess.PMDataSet.MethodRow
        Dim lstSamps As New List(Of PELTALINDataSet.SampleEventRow)
        Dim newdqrow As PELTALINSummaryDataSet.DEQuad_DataRow
        Dim LocalSpeciesRow As PELTALINDataSet.LocalSpeciesRow

        Try
            'create list of sample events
            For Each dataDefRow As PELTALINSummaryDataSet.DataDefinitionRow In WorkingDataset.DataDefinition
                ' The adapter is given every sample event in DataDefinition. The per-node loops
                ' below then pull each event's own rows.
                lstSamps.Add(My.Application.CurrentPELTALINDataInstance.DataSet.SampleEvent.FindBySampleEvent_GUID(dataDefRow.SampleEvent_GUID))
            Next

            'Adds data into the DEQuad_Data DataTable using vegetation data
            mrwMethod = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.Method.FindByMethod_GUID(New Guid("8860a105-b5a0-4038-8b20-9dda55a0ccd7"))
            ' When this method is not in the protocol, its records are skipped and no rows come
            ' from it.
            If mrwMethod IsNot Nothing Then

                'Retrieve data tables
                dtaSeedSap = My.Application.CurrentPELTALINDataInstance.DataTableFactory.GetDataTableTableAdapter(My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance, mrwMethod, lstSamps, My.Application.CurrentPELTALINDataInstance)

                For Each node As PELTALINSummaryDataSet.DataDefinitionRow In WorkingDataset.DataDefinition
                    ' Sample rows hold the per-event layout (transects, quadrat size, area).
                    ' Attribute rows hold the individual tallies, so the sample values are
                    ' repeated on every attribute row.
                    For Each SeedSapRow As DataRow In dtaSeedSap.GetSampleDataGivenSampleEvent(My.Application.CurrentPELTALINDataInstance.DataSet.SampleEvent.FindBySampleEvent_GUID(node.SampleEvent_GUID))
                        For Each attribRow As DataRow In dtaSeedSap.GetAttributeDataGivenSampleData(SeedSapRow)
                            'Edit the data as needed and load into the DataTable
                            newdqrow = WorkingDataset.DEQuad_Data.NewDEQuad_DataRow

                            With newdqrow

                                'load data from DataDefinition table
                                If Not node.IsStrataNull Then newdqrow.Strata = node.Strata
                                If Not node.IsPlotCountNull Then newdqrow.PlotCount = node.PlotCount
                                If Not node.IsRegUnitNull Then newdqrow.RegUnit = node.RegUnit
                                If Not node.IsProjUnitNull Then newdqrow.ProjUnit = node.ProjUnit
                                If Not node.IsMacroplot_GUIDNull Then newdqrow.Macroplot_GUID = node.Macroplot_GUID
                                If Not node.IsMacroplotNull Then newdqrow.Macroplot = node.Macroplot
                                If Not node.IsMonStatusNull Then newdqrow.MonStatus = node.MonStatus
                                If Not node.IsMonStatusOrdNull Then newdqrow.MonStatusOrd = node.MonStatusOrd

                                'Add sample data codes from SeedSap table
                                If Not IsDBNull(SeedSapRow("NumTran")) Then newdqrow.NumTran = SeedSapRow("NumTran")
                                If Not IsDBNull(SeedSapRow("NumQuadTran")) Then newdqrow.NumQuadTran = SeedSapRow("NumQuadTran")
                                If Not IsDBNull(SeedSapRow("QuadLen")) Then newdqrow.QuadLen = SeedSapRow("QuadLen")
                                If Not IsDBNull(SeedSapRow("QuadWid")) Then newdqrow.QuadWid = SeedSapRow("QuadWid")
                                If Not IsDBNull(SeedSapRow("Area")) Then newdqrow.Area = SeedSapRow("Area")

                                'Add attribute data codes from SeedSap table
                                If Not IsDBNull(attribRow("SubFrac")) Then newdqrow.SubFrac = attribRow("SubFrac")
                                If Not IsDBNull(attribRow("Transect")) Then newdqrow.Transect = attribRow("Transect")
                                If Not IsDBNull(attribRow("Quadrat")) Then newdqrow.Quadrat = attribRow("Quadrat")
                                ' A record with no species, or with a species not found in
                                ' LocalSpecies, is labelled "None" so it still groups and sums
                                ' under a common Item.
                                If (IsDBNull(attribRow("Spp_GUID"))) Then
                                    newdqrow.Item = "None"
                                Else
                                    ' Spp_GUID is kept even when the local species lookup fails.
                                    newdqrow.Spp_GUID = attribRow("Spp_GUID")
                                    LocalSpeciesRow = My.Application.CurrentPELTALINDataInstance.DataSet.LocalSpecies.FindByLocalSpecies_GUID(attribRow("Spp_GUID"))
                                    If LocalSpeciesRow Is Nothing Then
                                        newdqrow.Item = "None"
                                    Else
                                        newdqrow.Item = LocalSpeciesRow.LocalSpecies_Symbol
                                    End If
                                End If
                                If Not IsDBNull(attribRow("Status")) Then newdqrow.Status = attribRow("Status")
                                If Not IsDBNull(attribRow("SizeCl")) Then newdqrow.SizeCl = attribRow("SizeCl")
                                If Not IsDBNull(attribRow("AgeCl")) Then newdqrow.AgeCl = attribRow("AgeCl")
                                If Not IsDBNull(attribRow("Count")) Then newdqrow.Count = attribRow("Count")
                                If Not IsDBNull(attribRow("Height")) Then newdqrow.Height = attribRow("Height")

                            End With

                            WorkingDataset.DEQuad_Data.AddDEQuad_DataRow(newdqrow)

                        Next
                    Next

                Next

            Else
                'Error an DEQuad table is required for summary reports
            End If

            ' Same copy as above for the second method, except that its measurements are converted
            ' so they match the first method's units.
            mrwMethod = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.Method.FindByMethod_GUID(New Guid("4d1d7fd9-dfde-4b5f-ae28-556b3f7e7b67"))
            If mrwMethod IsNot Nothing Then

                'Retrieve data tables
                dtaSeedSap = My.Application.CurrentPELTALINDataInstance.DataTableFactory.GetDataTableTableAdapter(My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance, mrwMethod, lstSamps, My.Application.CurrentPELTALINDataInstance)

                For Each node As PELTALINSummaryDataSet.DataDefinitionRow In WorkingDataset.DataDefinition
                    For Each SeedSapRow As DataRow In dtaSeedSap.GetSampleDataGivenSampleEvent(My.Application.CurrentPELTALINDataInstance.DataSet.SampleEvent.FindBySampleEvent_GUID(node.SampleEvent_GUID))
                        For Each attribRow As DataRow In dtaSeedSap.GetAttributeDataGivenSampleData(SeedSapRow)
                            'Edit the data as needed and load into the DataTable
                            newdqrow = WorkingDataset.DEQuad_Data.NewDEQuad_DataRow

                            With newdqrow

                                'load data from DataDefinition table
                                If Not node.IsStrataNull Then newdqrow.Strata = node.Strata
                                If Not node.IsPlotCountNull Then newdqrow.PlotCount = node.PlotCount
                                If Not node.IsRegUnitNull Then newdqrow.RegUnit = node.RegUnit
                                If Not node.IsProjUnitNull Then newdqrow.ProjUnit = node.ProjUnit
                                If Not node.IsMacroplot_GUIDNull Then newdqrow.Macroplot_GUID = node.Macroplot_GUID
                                If Not node.IsMacroplotNull Then newdqrow.Macroplot = node.Macroplot
                                If Not node.IsMonStatusNull Then newdqrow.MonStatus = node.MonStatus
                                If Not node.IsMonStatusOrdNull Then newdqrow.MonStatusOrd = node.MonStatusOrd

                                'Add sample data codes from SeedSap table
                                If Not IsDBNull(SeedSapRow("NumTran")) Then newdqrow.NumTran = SeedSapRow("NumTran")
                                If Not IsDBNull(SeedSapRow("NumQuadTran")) Then newdqrow.NumQuadTran = SeedSapRow("NumQuadTran")
                                ' 3.2808399 feet per metre. For example, a 2 m quadrat length
                                ' becomes about 6.56 ft.
                                If Not IsDBNull(SeedSapRow("QuadLen")) Then newdqrow.QuadLen = SeedSapRow("QuadLen") * 3.2808399
                                If Not IsDBNull(SeedSapRow("QuadWid")) Then newdqrow.QuadWid = SeedSapRow("QuadWid") * 3.2808399
                                ' 10.7639104 square feet per square metre. For example, 1 m²
                                ' becomes about 10.76 ft².
                                If Not IsDBNull(SeedSapRow("Area")) Then newdqrow.Area = SeedSapRow("Area") * 10.7639104

                                'Add attribute data codes from SeedSap table
                                If Not IsDBNull(attribRow("SubFrac")) Then newdqrow.SubFrac = attribRow("SubFrac")
                                If Not IsDBNull(attribRow("Transect")) Then newdqrow.Transect = attribRow("Transect")
                                If Not IsDBNull(attribRow("Quadrat")) Then newdqrow.Quadrat = attribRow("Quadrat")
                                If (IsDBNull(attribRow("Spp_GUID"))) Then
                                    newdqrow.Item = "None"
                                Else
                                    newdqrow.Spp_GUID = attribRow("Spp_GUID")
                                    LocalSpeciesRow = My.Application.CurrentPELTALINDataInstance.DataSet.LocalSpecies.FindByLocalSpecies_GUID(attribRow("Spp_GUID"))
                                    If LocalSpeciesRow Is Nothing Then
                                        newdqrow.Item = "None"
                                    Else
                                        newdqrow.Item = LocalSpeciesRow.LocalSpecies_Symbol
                                    End If
                                End If
                                If Not IsDBNull(attribRow("Status")) Then newdqrow.Status = attribRow("Status")
                                If Not IsDBNull(attribRow("SizeCl")) Then newdqrow.SizeCl = attribRow("SizeCl")
                                If Not IsDBNull(attribRow("AgeCl")) Then newdqrow.AgeCl = attribRow("AgeCl")
                                If Not IsDBNull(attribRow("Count")) Then newdqrow.Count = attribRow("Count")
                                ' Height is converted from metres to feet. For example, 1.5 m
                                ' becomes about 4.92 ft.
                                If Not IsDBNull(attribRow("Height")) Then newdqrow.Height = attribRow("Height") * 3.2808

                            End With

                            WorkingDataset.DEQuad_Data.AddDEQuad_DataRow(newdqrow)

                        Next
                    Next

                Next

            Else

            End If

        Catch ex As Exception
            ' Errors are logged and not rethrown, so any rows added before the failure stay in
            ' DEQuad_Data.
            LogExceptionInFunction(ex, False)
        End Try

    End Sub

#End Region

End Class
End Namespace
