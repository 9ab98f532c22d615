' Turns canopy cover sample data into three tables of the summary dataset. FillCF_DataTable reads
' the attribute records of two protocol methods for every sample event named in DataDefinition,
' and writes one CF_Data row for each record. FillCF_DataSum and FillCF_DataSumStrata then read
' CF_Data, sort it by the caller's group columns, and fold each run of equal keys into one
' DataSumCF or DataSumCF_Strata row holding mean cover, cumulative frame frequencies and mean
' height. The summaries read only CF_Data, so it must be filled before either is called. Both
' summary methods remove names from the groupColumns list they are given, so the caller's list is
' changed.
#Region "Imports statements"

Imports PELTALIN.DataCapture.WinControls.Utilities
Imports PELTALIN.DataCapture.FIREDataExchange
Imports PELTALIN.DataCapture.DataExchangeCommon
Imports PELTALIN.DataCapture.WinControls.Maps

#Region "Contributor Imports"
#End Region 'Contributor Imports

#End Region 'Imports statements

Namespace WinControls.Analysis
    Partial Public Class Analysis_Builder
        Inherits PELTALIN.ClassLibrary.WinControls.AbstractBuilderControl

        ''' <summary>
        ''' Appends rows to WorkingDataset.CF_Data and does not clear it first, so a second call
        ''' adds a second copy of every row. Each DataDefinition row contributes one CF_Data row per
        ''' attribute record of each sample data record of its sample event. This is done for each
        ''' of the two methods whose GUIDs are found in the protocol dataset.
        ''' </summary>
        Private Sub FillCF_DataTable(ByRef WorkingDataset As PELTALIN.DataAccessModule.PELTALINDataAccess.PELTALINSummaryDataSet)
            Try
                ' Holds the sample event rows for the DataDefinition rows, in table order. The
                ' list is handed to the table adapter factory for both methods.
                Dim sampleEventList As New List(Of DataAccessModule.PELTALINDataAccess.PELTALINDataSet.SampleEventRow)
                Dim cfDataRow As DataAccessModule.PELTALINDataAccess.PELTALINSummaryDataSet.CF_DataRow

                ' This list is built once, up front, for the adapter factory. The same sample
                ' event lookup is repeated inside each method loop below to pick one event at a
                ' time.
                For Each dataDefinitionRow As DataAccessModule.PELTALINDataAccess.PELTALINSummaryDataSet.DataDefinitionRow In WorkingDataset.DataDefinition.Rows
                    sampleEventList.Add(My.Application.CurrentPELTALINDataInstance.DataSet.SampleEvent.FindBySampleEvent_GUID(dataDefinitionRow.SampleEvent_GUID))
                Next

                ''Canopy Cover - Integrated (Line intercept)
                Dim canopyCoverIntegrated_Method As DataAccessModule.ProtocolManagerDataAccess.PMDataSet.MethodRow = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.Method.FindByMethod_GUID(New Guid("e27983b9-f434-4510-afd2-a1c81133aa03"))

                ' When the protocol has no method with this GUID, the whole block is skipped and
                ' no rows are added for it. The second method's block below still runs.
                If canopyCoverIntegrated_Method IsNot Nothing Then
                    ' The adapter is built for this method and the sample events gathered above.
                    ' It supplies both the sample data records and the attribute records beneath
                    ' them.
                    Dim canopyCoverIntegrated_DataTableTableAdapter As DataAccessModule.PELTALINDataAccess.DataTableTableAdapter = My.Application.CurrentPELTALINDataInstance.DataTableFactory.GetDataTableTableAdapter(My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance, canopyCoverIntegrated_Method, sampleEventList, My.Application.CurrentPELTALINDataInstance)

                    ' DataDefinition is walked again so that each CF_Data row can copy that row's
                    ' stratum, plot count, unit, macroplot and monitoring status fields.
                    For Each dataDefRow As DataAccessModule.PELTALINDataAccess.PELTALINSummaryDataSet.DataDefinitionRow In WorkingDataset.DataDefinition.Rows
                        For Each sampleData0 As DataRow In canopyCoverIntegrated_DataTableTableAdapter.GetSampleDataGivenSampleEvent(My.Application.CurrentPELTALINDataInstance.DataSet.SampleEvent.FindBySampleEvent_GUID(dataDefRow.SampleEvent_GUID))
                            ' Each attribute record becomes exactly one CF_Data row, so a sample
                            ' data record with no attribute records contributes nothing.
                            Dim attributeRows0() As DataRow = canopyCoverIntegrated_DataTableTableAdapter.GetAttributeDataGivenSampleData(sampleData0)
                            For index As Integer = 0 To attributeRows0.Length - 1
                                Dim canopyCovInt_AtData0 As DataRow = attributeRows0(index)
                                ' A fresh row is created per attribute record. It is not part of
                                ' the table until AddCF_DataRow below, so any column not set here
                                ' stays null.
                                cfDataRow = WorkingDataset.CF_Data.NewCF_DataRow
                                With cfDataRow
                                    ' Each DataDefinition field is copied only when set, leaving
                                    ' the CF_Data column null otherwise. FillCF_DataSumStrata
                                    ' later reads a null PlotCount as zero.
                                    If Not dataDefRow.IsStrataNull Then
                                        cfDataRow.Strata = dataDefRow.Strata
                                    End If
                                    If Not dataDefRow.IsPlotCountNull Then
                                        cfDataRow.PlotCount = dataDefRow.PlotCount
                                    End If
                                    If Not dataDefRow.IsRegUnitNull Then
                                        cfDataRow.RegUnit = dataDefRow.RegUnit
                                    End If
                                    If Not dataDefRow.IsProjUnitNull Then
                                        cfDataRow.ProjUnit = dataDefRow.ProjUnit
                                    End If
                                    If Not dataDefRow.IsMacroplot_GUIDNull Then
                                        cfDataRow.Macroplot_GUID = dataDefRow.Macroplot_GUID
                                    End If
                                    If Not dataDefRow.IsMacroplotNull Then
                                        cfDataRow.Macroplot = dataDefRow.Macroplot
                                    End If
                                    If Not dataDefRow.IsMonStatusNull Then
                                        cfDataRow.MonStatus = dataDefRow.MonStatus
                                    End If
                                    If Not dataDefRow.IsMonStatusOrdNull Then
                                        cfDataRow.MonStatusOrd = dataDefRow.MonStatusOrd
                                    End If

                                    'Number of Transects 
                                    If Not IsDBNull(sampleData0("NumTran")) Then
                                        ' NumTran and NumQuadTran come from the sample record, so
                                        ' every attribute row of one sample carries the same
                                        ' counts. The summaries read them from the first row of
                                        ' each group only.
                                        cfDataRow.NumTran = CInt(sampleData0("NumTran"))
                                    End If

                                    ' Number of Transect Quadrats  
                                    If Not IsDBNull(sampleData0("NumQuadTran")) Then
                                        cfDataRow.NumQuadTran = CInt(sampleData0("NumQuadTran"))
                                    End If

                                    'Transect
                                    If Not IsDBNull(canopyCovInt_AtData0("Transect")) Then
                                        ' Transect and Quadrat are copied for each attribute row,
                                        ' but both summary methods drop them from the grouping
                                        ' keys.
                                        cfDataRow.Transect = CInt(canopyCovInt_AtData0("Transect"))
                                    End If

                                    'Quadrat
                                    If Not IsDBNull(canopyCovInt_AtData0("Quadrat")) Then
                                        cfDataRow.Quadrat = CInt(canopyCovInt_AtData0("Quadrat"))
                                    End If


                                    ' Item falls back to the text None both when no species is
                                    ' recorded and when the GUID is not in LocalSpecies. In the
                                    ' second case Spp_GUID is still stored, so rows can share Item
                                    ' None while differing in Spp_GUID.
                                    If IsDBNull(canopyCovInt_AtData0("Spp_GUID")) Then
                                        cfDataRow.Item = "None"
                                    Else
                                        cfDataRow.Spp_GUID = CType(canopyCovInt_AtData0("Spp_GUID"), Guid)
                                        Dim localSpeciesRow As DataAccessModule.PELTALINDataAccess.PELTALINDataSet.LocalSpeciesRow = My.Application.CurrentPELTALINDataInstance.DataSet.LocalSpecies.FindByLocalSpecies_GUID(CType(canopyCovInt_AtData0("Spp_GUID"), Guid))
                                        If localSpeciesRow Is Nothing Then
                                            cfDataRow.Item = "None"
                                        Else
                                            ' Item holds the local species symbol, so grouping on
                                            ' Item in the summaries groups by that symbol.
                                            cfDataRow.Item = localSpeciesRow.LocalSpecies_Symbol
                                        End If
                                    End If

                                    'Status
                                    If Not IsDBNull(canopyCovInt_AtData0("Status")) Then
                                        cfDataRow.Status = CStr(canopyCovInt_AtData0("Status"))
                                    End If

                                    'Type or Cover
                                    If Not IsDBNull(canopyCovInt_AtData0("TypeCov")) Then
                                        cfDataRow.TypeCov = CStr(canopyCovInt_AtData0("TypeCov"))
                                    End If

                                    'Cover
                                    If Not IsDBNull(canopyCovInt_AtData0("Cover")) Then
                                        ' Cover is stored as recorded. FillCF_DataSum sums it per
                                        ' group and divides by NumTran times NumQuadTran.
                                        cfDataRow.Cover = CDbl(canopyCovInt_AtData0("Cover"))
                                    End If

                                    'NRF
                                    If Not IsDBNull(canopyCovInt_AtData0("NRF")) Then
                                        ' NRF is stored as an integer. The summaries count the
                                        ' values 1 to 4 into cumulative frame totals and ignore
                                        ' any other value.
                                        cfDataRow.NRF = CInt(canopyCovInt_AtData0("NRF"))
                                    End If

                                    'Height
                                    If Not IsDBNull(canopyCovInt_AtData0("Height")) Then
                                        ' Height from this method is copied unchanged, unlike in
                                        ' the second block, which scales it.
                                        cfDataRow.Height = CDbl(canopyCovInt_AtData0("Height"))
                                    End If

                                End With

                                ' Row order in CF_Data does not matter to the summaries, because
                                ' they sort before grouping.
                                WorkingDataset.CF_Data.AddCF_DataRow(cfDataRow)
                            Next index
                        Next sampleData0
                    Next dataDefRow
                Else
                End If

                'Canopy Cover - Integrated (Ocular)
                canopyCoverIntegrated_Method = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.Method.FindByMethod_GUID(New Guid("55ab4f28-3c76-4b90-9549-0b1a4fc08d91"))

                ' Same flow as the block above, for the second method. The rows go into the same
                ' CF_Data table, and no column set here marks which method a row came from.
                If canopyCoverIntegrated_Method IsNot Nothing Then
                    ''''''''''''''''''''''''''''''''''''''Query "Canopy Cover - Integrated" to create the DataTableTableAdapter
                    Dim canopyCoverIntegrated_DataTableTableAdapter As DataAccessModule.PELTALINDataAccess.DataTableTableAdapter = My.Application.CurrentPELTALINDataInstance.DataTableFactory.GetDataTableTableAdapter(My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance, canopyCoverIntegrated_Method, sampleEventList, My.Application.CurrentPELTALINDataInstance)

                    ''Populate the rows for each macroplot.
                    For Each dataDefRow As DataAccessModule.PELTALINDataAccess.PELTALINSummaryDataSet.DataDefinitionRow In WorkingDataset.DataDefinition.Rows
                        For Each sampleData0 As DataRow In canopyCoverIntegrated_DataTableTableAdapter.GetSampleDataGivenSampleEvent(My.Application.CurrentPELTALINDataInstance.DataSet.SampleEvent.FindBySampleEvent_GUID(dataDefRow.SampleEvent_GUID))
                            Dim attributeRows0() As DataRow = canopyCoverIntegrated_DataTableTableAdapter.GetAttributeDataGivenSampleData(sampleData0)
                            For index As Integer = 0 To attributeRows0.Length - 1
                                Dim canopyCovInt_AtData0 As DataRow = attributeRows0(index)
                                ' Each attribute record again yields one new CF_Data row, with the
                                ' DataDefinition fields copied only when not null.
                                cfDataRow = WorkingDataset.CF_Data.NewCF_DataRow
                                With cfDataRow
                                    If Not dataDefRow.IsStrataNull Then
                                        cfDataRow.Strata = dataDefRow.Strata
                                    End If
                                    If Not dataDefRow.IsPlotCountNull Then
                                        cfDataRow.PlotCount = dataDefRow.PlotCount
                                    End If
                                    If Not dataDefRow.IsRegUnitNull Then
                                        cfDataRow.RegUnit = dataDefRow.RegUnit
                                    End If
                                    If Not dataDefRow.IsProjUnitNull Then
                                        cfDataRow.ProjUnit = dataDefRow.ProjUnit
                                    End If
                                    If Not dataDefRow.IsMacroplot_GUIDNull Then
                                        cfDataRow.Macroplot_GUID = dataDefRow.Macroplot_GUID
                                    End If
                                    If Not dataDefRow.IsMacroplotNull Then
                                        cfDataRow.Macroplot = dataDefRow.Macroplot
                                    End If
                                    If Not dataDefRow.IsMonStatusNull Then
                                        cfDataRow.MonStatus = dataDefRow.MonStatus
                                    End If
                                    If Not dataDefRow.IsMonStatusOrdNull Then
                                        cfDataRow.MonStatusOrd = dataDefRow.MonStatusOrd
                                    End If

                                    'Number of Transects 
                                    If Not IsDBNull(sampleData0("NumTran")) Then
                                        cfDataRow.NumTran = CInt(sampleData0("NumTran"))
                                    End If

                                    ' Number of Transect Quadrats  
                                    If Not IsDBNull(sampleData0("NumQuadTran")) Then
                                        cfDataRow.NumQuadTran = CInt(sampleData0("NumQuadTran"))
                                    End If

                                    'Transect
                                    If Not IsDBNull(canopyCovInt_AtData0("Transect")) Then
                                        cfDataRow.Transect = CInt(canopyCovInt_AtData0("Transect"))
                                    End If

                                    'Quadrat
                                    If Not IsDBNull(canopyCovInt_AtData0("Quadrat")) Then
                                        cfDataRow.Quadrat = CInt(canopyCovInt_AtData0("Quadrat"))
                                    End If

                                    ' Same species fallback as above: None is used for a missing
                                    ' or unknown species GUID.
                                    If IsDBNull(canopyCovInt_AtData0("Spp_GUID")) Then
                                        cfDataRow.Item = "None"
                                    Else
                                        cfDataRow.Spp_GUID = CType(canopyCovInt_AtData0("Spp_GUID"), Guid)
                                        Dim localSpeciesRow As DataAccessModule.PELTALINDataAccess.PELTALINDataSet.LocalSpeciesRow = My.Application.CurrentPELTALINDataInstance.DataSet.LocalSpecies.FindByLocalSpecies_GUID(CType(canopyCovInt_AtData0("Spp_GUID"), Guid))
                                        If localSpeciesRow Is Nothing Then
                                            cfDataRow.Item = "None"
                                        Else
                                            cfDataRow.Item = localSpeciesRow.LocalSpecies_Symbol
                                        End If
                                    End If

                                    'Status
                                    If Not IsDBNull(canopyCovInt_AtData0("Status")) Then
                                        cfDataRow.Status = CStr(canopyCovInt_AtData0("Status"))
                                    End If

                                    'Type or Cover
                                    If Not IsDBNull(canopyCovInt_AtData0("TypeCov")) Then
                                        cfDataRow.TypeCov = CStr(canopyCovInt_AtData0("TypeCov"))
                                    End If

                                    'Cover
                                    If Not IsDBNull(canopyCovInt_AtData0("Cover")) Then
                                        cfDataRow.Cover = CDbl(canopyCovInt_AtData0("Cover"))
                                    End If

                                    'NRF
                                    If Not IsDBNull(canopyCovInt_AtData0("NRF")) Then
                                        cfDataRow.NRF = CInt(canopyCovInt_AtData0("NRF"))
                                    End If

                                    'Height
                                    If Not IsDBNull(canopyCovInt_AtData0("Height")) Then
                                        ' Only in this block is Height multiplied by 3.2808. A
                                        ' recorded 2 becomes 6.5616, while the same value from the
                                        ' first block stays 2. If rows from both methods share a
                                        ' group, the two kinds of height are averaged together.
                                        cfDataRow.Height = CDbl(canopyCovInt_AtData0("Height")) * 3.2808
                                    End If

                                End With

                                ' These rows land after all rows from the first method's block.
                                WorkingDataset.CF_Data.AddCF_DataRow(cfDataRow)
                            Next index
                        Next sampleData0
                    Next dataDefRow
                Else
                End If

            Catch ex As Exception
                ' Any exception ends the fill, and rows already added stay in CF_Data, so the
                ' table may hold only part of the data.
                ErrorModule.ExceptionHandling.LogExceptionInFunction(ex, False)
            End Try
        End Sub

        ''' <summary>
        ''' Builds one DataSumCF row per distinct combination of the group columns by walking
        ''' CF_Data in sorted order and noticing when the key changes. Rows are appended to
        ''' DataSumCF without clearing it, and groupColumns is edited in place.
        ''' </summary>
        Private Sub FillCF_DataSum(ByRef WorkingDataset As PELTALIN.DataAccessModule.PELTALINDataAccess.PELTALINSummaryDataSet, groupColumns As List(Of String))
            Try
                ' Builds a sort expression such as "Item ASC, Macroplot ASC" from the remaining
                ' group columns, in list order.
                Dim sortDefine As New System.Text.StringBuilder
                ' The current group's output row. It stays Nothing until the first CF_Data row is
                ' read, which marks that no group is open yet.
                Dim dataSumCFRow As DataAccessModule.PELTALINDataAccess.PELTALINSummaryDataSet.DataSumCFRow = Nothing
                Dim rowFitsIn As Boolean = False

                Dim dataView As System.Data.DataView
                Dim _DataTableFromView As System.Data.DataTable

                ' Running state for the open group. The two counts come from the group's first
                ' row, and the totals grow with each row and are reset when a new group starts.
                Dim NumTran As Integer
                Dim NumQuadTran As Integer
                Dim RowCovTotal As Double
                Dim HeightTotal As Double
                Dim HeightRecs As Integer
                Dim NRFTotalF1 As Double
                Dim NRFTotalF2 As Double
                Dim NRFTotalF3 As Double
                Dim NRFTotalF4 As Double

                'Remove any columns that should not be grouped by
                If groupColumns.Contains(WorkingDataset.CF_Data.NumTranColumn.ColumnName) Then
                    groupColumns.Remove(WorkingDataset.CF_Data.NumTranColumn.ColumnName)
                End If

                If groupColumns.Contains(WorkingDataset.CF_Data.NumQuadTranColumn.ColumnName) Then
                    groupColumns.Remove(WorkingDataset.CF_Data.NumQuadTranColumn.ColumnName)
                End If

                If groupColumns.Contains(WorkingDataset.CF_Data.TransectColumn.ColumnName) Then
                    groupColumns.Remove(WorkingDataset.CF_Data.TransectColumn.ColumnName)
                End If

                If groupColumns.Contains(WorkingDataset.CF_Data.QuadratColumn.ColumnName) Then
                    groupColumns.Remove(WorkingDataset.CF_Data.QuadratColumn.ColumnName)
                End If

                ' With an empty list the sort string stays empty and the view is unsorted. Every
                ' row then joins one group, giving a single summary row.
                For Each colname As String In groupColumns
                    If sortDefine.Length > 0 Then
                        sortDefine.Append(", ")
                    End If
                    sortDefine.Append(colname)
                    sortDefine.Append(" ASC")
                Next

                'Sort the data according to the offset value
                WorkingDataset.CF_Data.DefaultView.Sort = sortDefine.ToString

                'Create a dataview using the table sorted according to the above group by clause
                dataView = WorkingDataset.CF_Data.DefaultView
                ' ToTable copies the view's rows in sorted order, so rows with equal keys are
                ' adjacent; the single-pass grouping below depends on that. Setting
                ' DefaultView.Sort also leaves CF_Data's default view sorted after this method
                ' returns.
                _DataTableFromView = dataView.ToTable()

                'Loop through the sorted dataview
                For Each row As System.Data.DataRow In _DataTableFromView.Rows
                    ' Reset for each row. It stays False for the first row, so that row opens the
                    ' first group.
                    rowFitsIn = False

                    If dataSumCFRow IsNot Nothing Then
                        rowFitsIn = True

                        For Each col As String In groupColumns
                            ' Each group column is compared with the value already copied into the
                            ' open output row, and the first mismatch ends the check. A key that
                            ' was null in the group's first row was never copied, so later rows
                            ' are compared against the output row's unset value.
                            rowFitsIn = CompareColumnValues(row.Item(col), dataSumCFRow.Item(col))
                            If rowFitsIn = False Then
                                'Does not fit into group
                                Exit For
                            End If
                        Next
                        ' A key change closes the open group: its averages are computed from the
                        ' running totals and the row is added, before a new row is opened below.
                        If rowFitsIn = False Then
                            ' Cover is left unset when either count is zero. Example: covers 10,
                            ' 20 and 30 with NumTran 2 and NumQuadTran 3 give 60 / (2 * 3) = 10.
                            If NumTran = 0 Or NumQuadTran = 0 Then
                            Else
                                dataSumCFRow.Cover = RowCovTotal / (NumTran * NumQuadTran)
                            End If

                            If NumTran = 0 Or NumQuadTran = 0 Then
                            Else
                                ' Each frame value is its cumulative count as a percentage of the
                                ' quadrats. Example: 3 hits in frame 4 over 2 by 3 quadrats gives
                                ' Frame4 = 3 / 6 * 100 = 50.
                                dataSumCFRow.Frame1 = (NRFTotalF1 / (NumTran * NumQuadTran)) * 100
                            End If

                            If NumTran = 0 Or NumQuadTran = 0 Then
                            Else
                                dataSumCFRow.Frame2 = (NRFTotalF2 / (NumTran * NumQuadTran)) * 100
                            End If

                            If NumTran = 0 Or NumQuadTran = 0 Then
                            Else
                                dataSumCFRow.Frame3 = (NRFTotalF3 / (NumTran * NumQuadTran)) * 100
                            End If

                            If NumTran = 0 Or NumQuadTran = 0 Then
                            Else
                                dataSumCFRow.Frame4 = (NRFTotalF4 / (NumTran * NumQuadTran)) * 100
                            End If

                            If HeightRecs = 0 Then
                            Else
                                ' This is the mean of positive heights only, because zero and
                                ' missing heights never add to HeightRecs.
                                dataSumCFRow.Height = (HeightTotal / HeightRecs)
                            End If

                            WorkingDataset.DataSumCF.AddDataSumCFRow(dataSumCFRow)
                        End If
                    End If

                    ' Runs both for the very first row and right after a group was closed.
                    If Not rowFitsIn Then
                        'Create new record                        
                        dataSumCFRow = WorkingDataset.DataSumCF.NewDataSumCFRow()

                        For Each col As String In groupColumns
                            ' Null key values are not copied, leaving that output column at its
                            ' default.
                            If Not IsDBNull(row.Item(col)) Then
                                dataSumCFRow.Item(col) = row.Item(col)
                            End If
                        Next

                        'Populate dataSumCFRow
                        If row.IsNull("NumTran") Then
                            NumTran = 0
                        Else
                            ' The counts are taken from the group's first row only. Values on
                            ' later rows of the group are not read.
                            NumTran = CInt(row.Item("NumTran"))
                        End If

                        If row.IsNull("NumQuadTran") Then
                            NumQuadTran = 0
                        Else
                            NumQuadTran = CInt(row.Item("NumQuadTran"))
                        End If

                        ' Totals restart at zero. The current row is then added by the steps
                        ' below, which run for every row, including the one that opened the group.
                        RowCovTotal = 0

                        NRFTotalF1 = 0
                        NRFTotalF2 = 0
                        NRFTotalF3 = 0
                        NRFTotalF4 = 0

                        HeightTotal = 0
                        HeightRecs = 0

                    End If

                    'Process the data here
                    If Not row.IsNull("Cover") Then
                        RowCovTotal += CDbl(row.Item("Cover"))
                    End If

                    'Populate the NRF Frequency count totals
                    If Not row.IsNull("NRF") Then
                        ' NRF counts cumulatively: a value n adds one to frame n and to every
                        ' higher frame. Example: rows with NRF 1, 2 and 4 give F1 = 1, F2 = 2, F3
                        ' = 2, F4 = 3.
                        If CDbl(row("NRF")) = 1 Then
                            NRFTotalF1 += 1
                            NRFTotalF2 += 1
                            NRFTotalF3 += 1
                            NRFTotalF4 += 1
                        ElseIf CDbl(row("NRF")) = 2 Then
                            NRFTotalF2 += 1
                            NRFTotalF3 += 1
                            NRFTotalF4 += 1
                        ElseIf CDbl(row("NRF")) = 3 Then
                            NRFTotalF3 += 1
                            NRFTotalF4 += 1
                        ElseIf CDbl(row("NRF")) = 4 Then
                            NRFTotalF4 += 1
                        End If
                    End If

                    ' AndAlso keeps CDbl from running on a null Height.
                    If Not row.IsNull("Height") AndAlso CDbl(row("Height")) > 0 Then
                        HeightTotal += CDbl(row("Height"))
                        HeightRecs += 1
                    End If

                Next 'End Sorted dataview, looping through each record

                'Write last row
                If dataSumCFRow IsNot Nothing Then
                    ' The last open group is not written inside the loop, because writing only
                    ' happens on a key change, so the same averages are applied here. With an
                    ' empty CF_Data no row was opened and nothing is written.
                    If NumTran = 0 Or NumQuadTran = 0 Then
                    Else
                        dataSumCFRow.Cover = RowCovTotal / (NumTran * NumQuadTran)
                    End If

                    If NumTran = 0 Or NumQuadTran = 0 Then
                    Else
                        dataSumCFRow.Frame1 = (NRFTotalF1 / (NumTran * NumQuadTran)) * 100
                    End If

                    If NumTran = 0 Or NumQuadTran = 0 Then
                    Else
                        dataSumCFRow.Frame2 = (NRFTotalF2 / (NumTran * NumQuadTran)) * 100
                    End If

                    If NumTran = 0 Or NumQuadTran = 0 Then
                    Else
                        dataSumCFRow.Frame3 = (NRFTotalF3 / (NumTran * NumQuadTran)) * 100
                    End If

                    If NumTran = 0 Or NumQuadTran = 0 Then
                    Else
                        dataSumCFRow.Frame4 = (NRFTotalF4 / (NumTran * NumQuadTran)) * 100
                    End If

                    If HeightRecs = 0 Then
                    Else
                        dataSumCFRow.Height = (HeightTotal / HeightRecs)
                    End If

                    WorkingDataset.DataSumCF.AddDataSumCFRow(dataSumCFRow)
                End If

            Catch ex As Exception
                ' Any exception stops the summary, and groups already added stay in DataSumCF.
                ErrorModule.ExceptionHandling.LogExceptionInFunction(ex, False)
            End Try
        End Sub

        ''' <summary>
        ''' Uses the same sorted-run grouping as FillCF_DataSum but writes DataSumCF_Strata.
        ''' Macroplot is also removed from the keys, so rows of several macroplots fall into one
        ''' group. Each cover and frame value is then divided again by the group's plot count.
        ''' </summary>
        Private Sub FillCF_DataSumStrata(ByRef WorkingDataset As PELTALIN.DataAccessModule.PELTALINDataAccess.PELTALINSummaryDataSet, _
                                         groupColumns As List(Of String))
            Try
                Dim sortDefine As New System.Text.StringBuilder
                Dim dataSumCFStrataRow As DataAccessModule.PELTALINDataAccess.PELTALINSummaryDataSet.DataSumCF_StrataRow = Nothing
                Dim rowFitsIn As Boolean = False

                Dim dataView As System.Data.DataView
                Dim _DataTableFromView As System.Data.DataTable

                ' Holds the PlotCount of the group's first row. A zero or null value leaves the
                ' group's cover and frame values unset.
                Dim plotCount As Integer
                Dim NumTran As Integer
                Dim NumQuadTran As Integer
                Dim RowCovTotal As Double
                Dim HeightTotal As Double
                Dim HeightRecs As Integer
                Dim NRFTotalF1 As Double
                Dim NRFTotalF2 As Double
                Dim NRFTotalF3 As Double
                Dim NRFTotalF4 As Double

                'Remove any columns that should not be grouped by                
                If groupColumns.Contains(WorkingDataset.CF_Data.MacroplotColumn.ColumnName) Then
                    ' Dropping Macroplot merges the plots into one group per remaining key. The
                    ' other four removals match FillCF_DataSum.
                    groupColumns.Remove(WorkingDataset.CF_Data.MacroplotColumn.ColumnName)
                End If


                If groupColumns.Contains(WorkingDataset.CF_Data.NumTranColumn.ColumnName) Then
                    groupColumns.Remove(WorkingDataset.CF_Data.NumTranColumn.ColumnName)
                End If

                If groupColumns.Contains(WorkingDataset.CF_Data.NumQuadTranColumn.ColumnName) Then
                    groupColumns.Remove(WorkingDataset.CF_Data.NumQuadTranColumn.ColumnName)
                End If

                If groupColumns.Contains(WorkingDataset.CF_Data.TransectColumn.ColumnName) Then
                    groupColumns.Remove(WorkingDataset.CF_Data.TransectColumn.ColumnName)
                End If

                If groupColumns.Contains(WorkingDataset.CF_Data.QuadratColumn.ColumnName) Then
                    groupColumns.Remove(WorkingDataset.CF_Data.QuadratColumn.ColumnName)
                End If

                For Each colname As String In groupColumns
                    If sortDefine.Length > 0 Then
                        sortDefine.Append(", ")
                    End If
                    sortDefine.Append(colname)
                    sortDefine.Append(" ASC")
                Next


                ''Sort the data according to the offset value
                WorkingDataset.CF_Data.DefaultView.Sort = sortDefine.ToString
                ''Create a dataview using the table sorted according to the above group by 
                ''clause
                dataView = WorkingDataset.CF_Data.DefaultView
                ' Sorted copy, as in FillCF_DataSum; the adjacency of equal keys is what lets one
                ' pass build the groups.
                _DataTableFromView = dataView.ToTable()

                ''Loop through the sorted dataview
                For Each row As System.Data.DataRow In _DataTableFromView.Rows
                    rowFitsIn = False

                    If dataSumCFStrataRow IsNot Nothing Then
                        rowFitsIn = True

                        For Each col As String In groupColumns
                            ' Uses the same key check as FillCF_DataSum, against the values copied
                            ' into the open strata row.
                            rowFitsIn = CompareColumnValues(row.Item(col), dataSumCFStrataRow.Item(col))
                            If rowFitsIn = False Then
                                'Does not fit into group
                                Exit For
                            End If
                        Next
                        If rowFitsIn = False Then
                            If NumTran = 0 Or NumQuadTran = 0 Or plotCount = 0 Then
                            Else
                                ' Example: a group cover total of 120 with NumTran 2, NumQuadTran
                                ' 3 and plotCount 4 gives (120 / 6) / 4 = 5. The first row's
                                ' counts are applied to every macroplot in the group.
                                dataSumCFStrataRow.Cover = (RowCovTotal / (NumTran * NumQuadTran)) / plotCount
                            End If

                            If NumTran = 0 Or NumQuadTran = 0 Or plotCount = 0 Then
                            Else
                                ' Example: a frame 1 total of 6, with 6 quadrats and 4 plots,
                                ' gives (6 / 6 * 100) / 4 = 25.
                                dataSumCFStrataRow.Frame1 = ((NRFTotalF1 / (NumTran * NumQuadTran)) * 100) / plotCount
                            End If

                            If NumTran = 0 Or NumQuadTran = 0 Or plotCount = 0 Then
                            Else
                                dataSumCFStrataRow.Frame2 = ((NRFTotalF2 / (NumTran * NumQuadTran)) * 100) / plotCount
                            End If

                            If NumTran = 0 Or NumQuadTran = 0 Or plotCount = 0 Then
                            Else
                                dataSumCFStrataRow.Frame3 = ((NRFTotalF3 / (NumTran * NumQuadTran)) * 100) / plotCount
                            End If

                            If NumTran = 0 Or NumQuadTran = 0 Or plotCount = 0 Then
                            Else
                                dataSumCFStrataRow.Frame4 = ((NRFTotalF4 / (NumTran * NumQuadTran)) * 100) / plotCount
                            End If

                            If HeightRecs = 0 Then
                            Else
                                ' Height is not divided by plotCount; it stays the mean of all
                                ' positive heights in the group, across its plots.
                                dataSumCFStrataRow.Height = (HeightTotal / HeightRecs)
                            End If

                            WorkingDataset.DataSumCF_Strata.AddDataSumCF_StrataRow(dataSumCFStrataRow)

                        End If
                    End If

                    If Not rowFitsIn Then
                        ''Create new record                        
                        dataSumCFStrataRow = WorkingDataset.DataSumCF_Strata.NewDataSumCF_StrataRow()

                        For Each col As String In groupColumns
                            If Not IsDBNull(row.Item(col)) Then
                                dataSumCFStrataRow.Item(col) = row.Item(col)
                            End If
                        Next

                        ''Populate dataSumCFStrataRow
                        If row.IsNull("NumTran") Then
                            NumTran = 0
                        Else
                            NumTran = CInt(row.Item("NumTran"))
                        End If

                        If row.IsNull("NumQuadTran") Then
                            NumQuadTran = 0
                        Else
                            NumQuadTran = CInt(row.Item("NumQuadTran"))
                        End If

                        If row.IsNull("PlotCount") Then
                            plotCount = 0
                        Else
                            ' PlotCount reaches CF_Data from DataDefinition; a null there becomes
                            ' zero here and leaves cover and frame values unset.
                            plotCount = CInt(row.Item("PlotCount"))
                        End If


                        RowCovTotal = 0
                        NRFTotalF1 = 0
                        NRFTotalF2 = 0
                        NRFTotalF3 = 0
                        NRFTotalF4 = 0

                        HeightTotal = 0
                        HeightRecs = 0

                    End If

                    ''Process the data here                    
                    If Not row.IsNull("Cover") Then
                        RowCovTotal += CDbl(row.Item("Cover"))
                    End If

                    ''Populate the NRF Frequency count totals
                    If Not row.IsNull("NRF") Then
                        ' The cumulative frame counting is the same as in FillCF_DataSum; NRF
                        ' values outside 1 to 4 add nothing.
                        If CDbl(row("NRF")) = 1 Then
                            NRFTotalF1 += 1
                            NRFTotalF2 += 1
                            NRFTotalF3 += 1
                            NRFTotalF4 += 1
                        ElseIf CDbl(row("NRF")) = 2 Then
                            NRFTotalF2 += 1
                            NRFTotalF3 += 1
                            NRFTotalF4 += 1
                        ElseIf CDbl(row("NRF")) = 3 Then
                            NRFTotalF3 += 1
                            NRFTotalF4 += 1
                        ElseIf CDbl(row("NRF")) = 4 Then
                            NRFTotalF4 += 1
                        End If
                    End If

                    If Not row.IsNull("Height") AndAlso CDbl(row("Height")) > 0 Then
                        HeightTotal += CDbl(row("Height"))
                        HeightRecs += 1
                    End If

                Next 'End Sorted dataview, looping through each record

                ''Write last row
                If dataSumCFStrataRow IsNot Nothing Then
                    ' Writes the last open group, as FillCF_DataSum does, including the extra
                    ' division by plotCount.
                    If NumTran = 0 Or NumQuadTran = 0 Or plotCount = 0 Then
                    Else
                        dataSumCFStrataRow.Cover = (RowCovTotal / (NumTran * NumQuadTran)) / plotCount
                    End If

                    If NumTran = 0 Or NumQuadTran = 0 Or plotCount = 0 Then
                    Else
                        dataSumCFStrataRow.Frame1 = ((NRFTotalF1 / (NumTran * NumQuadTran)) * 100) / plotCount
                    End If

                    If NumTran = 0 Or NumQuadTran = 0 Or plotCount = 0 Then
                    Else
                        dataSumCFStrataRow.Frame2 = ((NRFTotalF2 / (NumTran * NumQuadTran)) * 100) / plotCount
                    End If

                    If NumTran = 0 Or NumQuadTran = 0 Or plotCount = 0 Then
                    Else
                        dataSumCFStrataRow.Frame3 = ((NRFTotalF3 / (NumTran * NumQuadTran)) * 100) / plotCount
                    End If

                    If NumTran = 0 Or NumQuadTran = 0 Or plotCount = 0 Then
                    Else
                        dataSumCFStrataRow.Frame4 = ((NRFTotalF4 / (NumTran * NumQuadTran)) * 100) / plotCount
                    End If

                    If HeightRecs = 0 Then
                    Else
                        dataSumCFStrataRow.Height = (HeightTotal / HeightRecs)
                    End If

                    WorkingDataset.DataSumCF_Strata.AddDataSumCF_StrataRow(dataSumCFStrataRow)
                End If

            Catch ex As Exception
                ' Any exception stops the strata summary, and groups already added stay in
                ' DataSumCF_Strata.
                ErrorModule.ExceptionHandling.LogExceptionInFunction(ex, False)
            End Try
        End Sub

    End Class
End Namespace
