' Purpose:
'	Started with form, strip out form and leave only interface stuff and methods specific to product (computation for now)

Imports PELTALIN.DataAccessModule

Namespace WinControls.Analysis
Partial Public Class Analysis_Builder
    Inherits ClassLibrary.WinControls.AbstractBuilderControl

#Region "Local Methods"

    ''' <summary>
    ''' Builds the line-intercept summary tables in WorkingDataset in a fixed order. It fills the
    ''' definition rows first, then one LI_Data row per attribute record, then per-transect totals
    ''' in LI_TranSum, then either the plain or the strata roll-up depending on StrataReport. Each
    ''' step reads the table the previous step filled, so the calls cannot be reordered. The same
    ''' groupColumns list goes to both grouping steps; FillLI_DataSum removes entries from it, so
    ''' the list is shorter afterwards.
    ''' </summary>
    Private Sub FillLISummaryData(ByRef WorkingDataset As PELTALINDataAccess.PELTALINSummaryDataSet, ByVal StrataReport As Boolean)
        Try
            ' Group key for per-transect totals: a row stays in the current group only while every
            ' one of these columns matches. The sort uses the same order, so strata-level keys
            ' come first, then transect fields, then species and class fields.
            Dim groupColumns As List(Of String) = New List(Of String)

            groupColumns.Add(WorkingDataset.LI_Data.StrataColumn.ColumnName)
            groupColumns.Add(WorkingDataset.LI_Data.PlotCountColumn.ColumnName)

            groupColumns.Add(WorkingDataset.LI_Data.RegUnitColumn.ColumnName)
            groupColumns.Add(WorkingDataset.LI_Data.ProjUnitColumn.ColumnName)
            groupColumns.Add(WorkingDataset.LI_Data.MacroplotColumn.ColumnName)
            groupColumns.Add(WorkingDataset.LI_Data.MonStatusOrdColumn.ColumnName)
            groupColumns.Add(WorkingDataset.LI_Data.MonStatusColumn.ColumnName)

            groupColumns.Add(WorkingDataset.LI_Data.NumTranColumn.ColumnName)
            groupColumns.Add(WorkingDataset.LI_Data.TransectLenColumn.ColumnName)
            groupColumns.Add(WorkingDataset.LI_Data.TransectColumn.ColumnName)

            groupColumns.Add(WorkingDataset.LI_Data.Spp_GUIDColumn.ColumnName)
            groupColumns.Add(WorkingDataset.LI_Data.ItemColumn.ColumnName)
            groupColumns.Add(WorkingDataset.LI_Data.StatusColumn.ColumnName)
            groupColumns.Add(WorkingDataset.LI_Data.SizeClColumn.ColumnName)
            groupColumns.Add(WorkingDataset.LI_Data.AgeClColumn.ColumnName)
            groupColumns.Add(WorkingDataset.LI_Data.TypeCovColumn.ColumnName)

            ' Must run before FillLI_DataTable, which walks WorkingDataset.DataDefinition rows to
            ' find sample events and copy strata-level fields.
            FillDataDefinition(WorkingDataset)

            'Summary tables
            FillLI_DataTable(WorkingDataset)
            FillLI_TranSumDataTable(WorkingDataset, groupColumns)
            ' Only one roll-up is built per call; the other summary table is not touched here.
            If (StrataReport = False) Then
                FillLI_DataSum(WorkingDataset, groupColumns)
            Else : FillLI_DataSumStrata(WorkingDataset, groupColumns)
            End If

            'recalc for metric
            If StrataReport = False Then
                ' With metric checked, final summary heights are multiplied by 0.3048, e.g. 10
                ' becomes 3.048. LI_Data and LI_TranSum keep the unconverted values. Only Height
                ' changes; Cover is a percentage and needs no conversion.
                If radMetric.Checked = True Then
                    For Each row As PELTALINDataAccess.PELTALINSummaryDataSet.DataSumLIRow In WorkingDataset.DataSumLI.Rows
                        ' Null heights are skipped because reading a typed column that holds
                        ' DBNull throws.
                        If row.IsHeightNull = False Then row.Height = row.Height * 0.3048
                    Next
                End If
            Else
                ' Same conversion for the strata roll-up rows.
                If radMetric.Checked = True Then
                    For Each row As PELTALINDataAccess.PELTALINSummaryDataSet.DataSumLI_StrataRow In WorkingDataset.DataSumLI_Strata.Rows
                        If row.IsHeightNull = False Then row.Height = row.Height * 0.3048
                    Next
                End If
            End If

        Catch ex As Exception
            ' Exceptions are logged and swallowed, so the caller gets whatever tables were filled
            ' before the failure.
            ErrorModule.ExceptionHandling.LogExceptionInFunction(ex, False)
        End Try
    End Sub

    ''' <summary>
    ''' Flattens raw line-intercept records into WorkingDataset.LI_Data, once for each of two fixed
    ''' protocol methods. For each definition row, the sample event yields sample rows, each sample
    ''' row yields attribute rows, and each attribute row becomes one LI_Data row. Strata-level
    ''' fields come from the definition row, transect count and length from the sample row, and
    ''' measured values from the attribute row. A method that is not found in the protocol dataset
    ''' is skipped without error.
    ''' </summary>
    Private Sub FillLI_DataTable(ByRef WorkingDataset As PELTALINDataAccess.PELTALINSummaryDataSet)
        ' Purpose: Filling the CoverHeight_Data table.

        Try
            Dim dataTableTA As PELTALINDataAccess.DataTableTableAdapter
            Dim method As ProtocolManagerDataAccess.PMDataSet.MethodRow

            'Get a list of SampleEvents that we will need for this retrieve.
            Dim seList As New List(Of PELTALINDataAccess.PELTALINDataSet.SampleEventRow)
            ' The adapter for each method is built from the sample events of all definition rows,
            ' in definition order.
            For Each dataDefinitionRow As PELTALINDataAccess.PELTALINSummaryDataSet.DataDefinitionRow In WorkingDataset.DataDefinition.Rows
                seList.Add(My.Application.CurrentPELTALINDataInstance.DataSet.SampleEvent.FindBySampleEvent_GUID(dataDefinitionRow.SampleEvent_GUID))
            Next

            Dim itemRow As PELTALINDataAccess.PELTALINSummaryDataSet.LI_DataRow
            Dim localSpecies As PELTALINDataAccess.PELTALINDataSet.LocalSpeciesRow

            'NPS LI
            method = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.Method.FindByMethod_GUID(New Guid("916B5CA7-51A7-4DAE-919F-FBFFCD99C9D1"))
            If Not (method Is Nothing) Then
                ' One adapter serves every definition row for this method; rows are then pulled
                ' per sample event.
                dataTableTA = My.Application.CurrentPELTALINDataInstance.DataTableFactory.GetDataTableTableAdapter(My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance, method, seList, My.Application.CurrentPELTALINDataInstance)

                'close old stuff if one on each tab
                For Each Strata As PELTALINDataAccess.PELTALINSummaryDataSet.DataDefinitionRow In WorkingDataset.DataDefinition.Rows
                    For Each sampleRow As Data.DataRow In dataTableTA.GetSampleDataGivenSampleEvent(My.Application.CurrentPELTALINDataInstance.DataSet.SampleEvent.FindBySampleEvent_GUID(Strata.SampleEvent_GUID))
                        Dim attributeRows() As Data.DataRow = dataTableTA.GetAttributeDataGivenSampleData(sampleRow)

                        For Each attributeRow As Data.DataRow In attributeRows
                            'safety first
                            itemRow = WorkingDataset.LI_Data.NewLI_DataRow

                            ' Each nullable field is copied only when its source holds a value.
                            ' Otherwise the typed column stays DBNull, so grouping and averaging
                            ' see a null rather than a default zero.
                            With itemRow
                                'Diffrent from sql query but OK we need it since MySQL doesn't handle it well. 
                                If Not (Strata.IsStrataNull) Then itemRow.Strata = Strata.Strata
                                If Not (Strata.IsPlotCountNull) Then itemRow.PlotCount = Strata.PlotCount

                                If Not (Strata.IsRegUnitNull) Then itemRow.RegUnit = Strata.RegUnit
                                If Not (Strata.IsProjUnitNull) Then itemRow.ProjUnit = Strata.ProjUnit
                                If Not (Strata.IsMacroplot_GUIDNull) Then itemRow.Macroplot_GUID = Strata.Macroplot_GUID
                                If Not (Strata.IsMacroplotNull) Then itemRow.Macroplot = Strata.Macroplot
                                If Not (Strata.IsMonStatusNull) Then itemRow.MonStatus = Strata.MonStatus
                                If Not (Strata.IsMonStatusOrdNull) Then itemRow.MonStatusOrd = Strata.MonStatusOrd

                                ' CInt rounds a fractional value to the nearest whole number with
                                ' ties to even, so 50.5 would become 50.
                                If Not (IsDBNull(sampleRow("NumTran"))) Then itemRow.NumTran = CInt(sampleRow("NumTran"))
                                If Not (IsDBNull(sampleRow("TranLen"))) Then itemRow.TransectLen = CInt(sampleRow("TranLen"))

                                '****↓ Different Section↓ ****
                                If Not (IsDBNull(attributeRow("SubFrac"))) Then itemRow.SubFrac = CDbl(attributeRow("SubFrac"))
                                If Not (IsDBNull(attributeRow("Transect"))) Then itemRow.Transect = CInt(attributeRow("Transect"))
                                ' A missing species GUID and a GUID with no local species both
                                ' give Item "None". In the second case Spp_GUID is still set, and
                                ' because Spp_GUID is a group column the two cases fall into
                                ' different groups.
                                If (IsDBNull(attributeRow("Spp_GUID"))) Then
                                    itemRow.Item = "None"
                                Else
                                    itemRow.Spp_GUID = CType(attributeRow("Spp_GUID"), Guid)
                                    localSpecies = My.Application.CurrentPELTALINDataInstance.DataSet.LocalSpecies.FindByLocalSpecies_GUID(CType(attributeRow("Spp_GUID"), Guid))
                                    If localSpecies Is Nothing Then
                                        itemRow.Item = "None"
                                    Else : itemRow.Item = localSpecies.LocalSpecies_Symbol
                                    End If
                                End If
                                ' Class fields are kept as strings and become part of the group
                                ' key.
                                If Not (IsDBNull(attributeRow("Status"))) Then itemRow.Status = CStr(attributeRow("Status"))
                                If Not (IsDBNull(attributeRow("SizeCl"))) Then itemRow.SizeCl = CStr(attributeRow("SizeCl"))
                                If Not (IsDBNull(attributeRow("AgeCl"))) Then itemRow.AgeCl = CStr(attributeRow("AgeCl"))
                                If Not (IsDBNull(attributeRow("TypeCov"))) Then itemRow.TypeCov = CStr(attributeRow("TypeCov"))
                                If Not (IsDBNull(attributeRow("Int"))) Then itemRow.Int = CDbl(attributeRow("Int"))
                                ' Height is copied as stored for this method, unlike the second
                                ' method below, which converts.
                                If Not (IsDBNull(attributeRow("Height"))) Then itemRow.Height = CDbl(attributeRow("Height"))
                                '****↑ End Different Section↑ ****

                            End With

                            ' Insertion order does not matter, since FillLI_TranSumDataTable sorts
                            ' LI_Data before grouping.
                            WorkingDataset.LI_Data.AddLI_DataRow(itemRow)

                        Next attributeRow
                    Next sampleRow
                Next Strata

            End If

            ' Note that the MethodPK value is embedded here for convenience, for a "production" version a function should be 
            ' used to lookup the value by name in the datasbase.
            method = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.Method.FindByMethod_GUID(New Guid("45A68A5A-9D67-402B-9B8C-DCEA485A639E"))
            ' Second method: the same mapping as above, differing only in the Height conversion.
            If Not (method Is Nothing) Then
                dataTableTA = My.Application.CurrentPELTALINDataInstance.DataTableFactory.GetDataTableTableAdapter(My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance, method, seList, My.Application.CurrentPELTALINDataInstance)

                'close old stuff if one on each tab
                For Each Strata As PELTALINDataAccess.PELTALINSummaryDataSet.DataDefinitionRow In WorkingDataset.DataDefinition.Rows
                    For Each sampleRow As Data.DataRow In dataTableTA.GetSampleDataGivenSampleEvent(My.Application.CurrentPELTALINDataInstance.DataSet.SampleEvent.FindBySampleEvent_GUID(Strata.SampleEvent_GUID))
                        Dim attributeRows() As Data.DataRow = dataTableTA.GetAttributeDataGivenSampleData(sampleRow)

                        For Each attributeRow As Data.DataRow In attributeRows
                            'safety first
                            itemRow = WorkingDataset.LI_Data.NewLI_DataRow

                            With itemRow
                                'Diffrent from sql query but OK we need it since MySQL doesn't handle it well. 
                                If Not (Strata.IsStrataNull) Then itemRow.Strata = Strata.Strata
                                If Not (Strata.IsPlotCountNull) Then itemRow.PlotCount = Strata.PlotCount

                                If Not (Strata.IsRegUnitNull) Then itemRow.RegUnit = Strata.RegUnit
                                If Not (Strata.IsProjUnitNull) Then itemRow.ProjUnit = Strata.ProjUnit
                                If Not (Strata.IsMacroplot_GUIDNull) Then itemRow.Macroplot_GUID = Strata.Macroplot_GUID
                                If Not (Strata.IsMacroplotNull) Then itemRow.Macroplot = Strata.Macroplot
                                If Not (Strata.IsMonStatusNull) Then itemRow.MonStatus = Strata.MonStatus
                                If Not (Strata.IsMonStatusOrdNull) Then itemRow.MonStatusOrd = Strata.MonStatusOrd

                                If Not (IsDBNull(sampleRow("NumTran"))) Then itemRow.NumTran = CInt(sampleRow("NumTran"))
                                If Not (IsDBNull(sampleRow("TranLen"))) Then itemRow.TransectLen = CInt(sampleRow("TranLen"))

                                '****↓ Different Section↓ ****
                                If Not (IsDBNull(attributeRow("SubFrac"))) Then itemRow.SubFrac = CDbl(attributeRow("SubFrac"))
                                If Not (IsDBNull(attributeRow("Transect"))) Then itemRow.Transect = CInt(attributeRow("Transect"))
                                If (IsDBNull(attributeRow("Spp_GUID"))) Then
                                    itemRow.Item = "None"
                                Else
                                    itemRow.Spp_GUID = CType(attributeRow("Spp_GUID"), Guid)
                                    localSpecies = My.Application.CurrentPELTALINDataInstance.DataSet.LocalSpecies.FindByLocalSpecies_GUID(CType(attributeRow("Spp_GUID"), Guid))
                                    If localSpecies Is Nothing Then
                                        itemRow.Item = "None"
                                    Else : itemRow.Item = localSpecies.LocalSpecies_Symbol
                                    End If
                                End If
                                If Not (IsDBNull(attributeRow("Status"))) Then itemRow.Status = CStr(attributeRow("Status"))
                                If Not (IsDBNull(attributeRow("SizeCl"))) Then itemRow.SizeCl = CStr(attributeRow("SizeCl"))
                                If Not (IsDBNull(attributeRow("AgeCl"))) Then itemRow.AgeCl = CStr(attributeRow("AgeCl"))
                                If Not (IsDBNull(attributeRow("TypeCov"))) Then itemRow.TypeCov = CStr(attributeRow("TypeCov"))
                                If Not (IsDBNull(attributeRow("Int"))) Then itemRow.Int = CDbl(attributeRow("Int"))
                                ' Multiplies by 3.2808 to turn the stored meters into feet, e.g.
                                ' 1.5 becomes 4.9212.
                                If Not (IsDBNull(attributeRow("Height"))) Then itemRow.Height = CDbl(attributeRow("Height")) * 3.2808 'stored in meters
                                '****↑ End Different Section↑ ****

                            End With

                            WorkingDataset.LI_Data.AddLI_DataRow(itemRow)

                        Next attributeRow
                    Next sampleRow
                Next Strata

            End If
        Catch ex As Exception
            ' Logged and swallowed; rows added before the failure remain in LI_Data.
            ErrorModule.ExceptionHandling.LogExceptionInFunction(ex, False)
        End Try
    End Sub

    ''' <summary>
    ''' Single-pass group-by over LI_Data that produces one LI_TranSum row per distinct groupColumns
    ''' key. Rows are sorted on every group column so equal keys are adjacent. A key change closes
    ''' the open group and starts the next.
    ''' </summary>
    Private Sub FillLI_TranSumDataTable(ByRef WorkingDataset As PELTALINDataAccess.PELTALINSummaryDataSet, ByVal groupColumns As List(Of String))
        'Purpose:  Filling the LI_TranSum table.
        Dim sortString As New System.Text.StringBuilder()
        ' Nothing means no group is open yet, so the first row always opens one.
        Dim CoverageSum As PELTALINDataAccess.PELTALINSummaryDataSet.LI_TranSumRow = Nothing
        ' True means the current row matches the open group's key on every group column.
        Dim trimBlanks As Boolean = False
        Dim LIView As DataView
        Dim LITable As DataTable

        ' Running totals for the open group, reset whenever a new group starts.
        Dim totIntDev As Double
        Dim totalTransLen As Double
        Dim totalHeightDev As Double
        Dim totalHeightCount As Integer

        Try

            ' Produces one "column ASC" term per group column, comma-separated, in groupColumns
            ' order.
            For Each item As String In groupColumns
                If sortString.Length > 0 Then sortString.Append(", ")
                sortString.Append(item)
                sortString.Append(" ASC")
            Next

            ' The sort is set on the table's shared DefaultView and stays set after this method.
            ' ToTable then copies the rows in sorted order, so the loop reads a snapshot.
            WorkingDataset.LI_Data.DefaultView.Sort = sortString.ToString
            LIView = WorkingDataset.LI_Data.DefaultView
            LITable = LIView.ToTable

            For Each dr As DataRow In LITable.Rows
                trimBlanks = False
                If Not CoverageSum Is Nothing Then
                    'Compare to see if we are still in same group or need to start a new group.
                    trimBlanks = True
                    ' Compares each key column of the current row with the value already copied
                    ' into the open summary row; the first mismatch ends the check.
                    For Each sCol As String In groupColumns
                        trimBlanks = CompareColumnValues(dr(sCol), CoverageSum(sCol))
                        ' If we find a mismatch then short circuit the loop.
                        If (trimBlanks = False) Then Exit For
                    Next sCol

                    ' Closes the open group. Cover is the summed intercept per unit of transect
                    ' length, as a percentage. Example: intercepts 12 and 8 with SubFrac 1 on a
                    ' 50-long transect give (12+8)/50*100 = 40. A zero or null length gives Cover
                    ' 0.
                    If (trimBlanks = False) Then
                        'Need to start a new group
                        If (totalTransLen = 0) Then
                            CoverageSum.Cover = 0
                        Else : CoverageSum.Cover = (totIntDev / totalTransLen) * 100.0
                        End If

                        ' Height is the plain mean of the group's non-null heights; with none,
                        ' Height stays null.
                        If (totalHeightCount = 0) Then
                        Else : CoverageSum.Height = totalHeightDev / totalHeightCount
                        End If

                        WorkingDataset.LI_TranSum.AddLI_TranSumRow(CoverageSum)
                    End If
                End If

                If (trimBlanks = False) Then
                    ' The new summary row stays detached until its group closes, so it can collect
                    ' totals across many source rows.
                    CoverageSum = WorkingDataset.LI_TranSum.NewLI_TranSumRow()
                    For Each sCol As String In groupColumns
                        'Skip null values
                        If Not IsDBNull(dr.Item(sCol)) Then
                            CoverageSum(sCol) = dr.Item(sCol)
                        End If
                    Next sCol

                    totIntDev = 0
                    totalHeightDev = 0
                    totalHeightCount = 0
                    ' TransectLen is taken from the group's first row. It is also a group column,
                    ' so every row in the group shares it.
                    If (dr.IsNull("TransectLen")) Then
                        totalTransLen = 0
                    Else : totalTransLen = CDbl(dr.Item("TransectLen"))
                    End If
                End If

                ' Each intercept is divided by its SubFrac before summing, e.g. Int 6 with SubFrac
                ' 0.5 counts as 12. A row missing either value adds nothing to cover but can still
                ' add to height.
                If (dr.IsNull("Int") = False) And (dr.IsNull("SubFrac") = False) Then
                    totIntDev += CDbl(dr.Item("Int")) / CDbl(dr.Item("SubFrac"))
                End If

                If (dr.IsNull("Height") = False) Then
                    totalHeightDev += CDbl(dr.Item("Height"))
                    totalHeightCount += 1
                End If

            Next dr

            ' Flushes the last group, which no key change closed. When LI_Data is empty, nothing
            ' is added.
            If Not CoverageSum Is Nothing Then
                If (totalTransLen = 0) Then
                    CoverageSum.Cover = 0
                Else : CoverageSum.Cover = (totIntDev / totalTransLen) * 100.0
                End If

                If (totalHeightCount = 0) Then
                Else : CoverageSum.Height = totalHeightDev / totalHeightCount
                End If

                WorkingDataset.LI_TranSum.AddLI_TranSumRow(CoverageSum)
            End If


        Catch ex As Exception
            ' Logged and swallowed; groups already added stay in LI_TranSum.
            ErrorModule.ExceptionHandling.LogExceptionInFunction(ex, False)
        End Try
    End Sub

    ''' <summary>
    ''' Rolls LI_TranSum up across transects into DataSumLI, one row per key once the transect
    ''' fields are dropped. It uses the same sorted single-pass grouping as FillLI_TranSumDataTable.
    ''' </summary>
    Private Sub FillLI_DataSum(ByRef WorkingDataset As PELTALINDataAccess.PELTALINSummaryDataSet, ByVal groupColumns As List(Of String))
        'Purpose:  Filling the LI_DataSum table.
        Dim sortString As New System.Text.StringBuilder()
        Dim CoverageSum As PELTALINDataAccess.PELTALINSummaryDataSet.DataSumLIRow = Nothing
        Dim trimBlanks As Boolean = False
        Dim LIView As DataView
        Dim LITable As DataTable
        Dim numTran As Integer
        Dim totalCover As Double
        Dim totalHeightDev As Double
        Dim totalHeightCount As Integer

        Try

            'Remove the columns that do not need to be used in the Group By.
            If (groupColumns.Contains(WorkingDataset.LI_TranSum.NumTranColumn.ColumnName)) Then
                ' Dropping NumTran, TransectLen and Transect lets rows from different transects
                ' with the same remaining key merge. The List object is the caller's own, so these
                ' removals also shorten the list in FillLISummaryData.
                groupColumns.Remove(WorkingDataset.LI_TranSum.NumTranColumn.ColumnName)
            End If
            If (groupColumns.Contains(WorkingDataset.LI_TranSum.TransectLenColumn.ColumnName)) Then
                groupColumns.Remove(WorkingDataset.LI_TranSum.TransectLenColumn.ColumnName)
            End If
            If (groupColumns.Contains(WorkingDataset.LI_TranSum.TransectColumn.ColumnName)) Then
                groupColumns.Remove(WorkingDataset.LI_TranSum.TransectColumn.ColumnName)
            End If

            For Each item As String In groupColumns
                If sortString.Length > 0 Then sortString.Append(", ")
                sortString.Append(item)
                sortString.Append(" ASC")
            Next

            ' Sorting LI_TranSum's DefaultView on the reduced key makes rows from all transects of
            ' one key adjacent.
            WorkingDataset.LI_TranSum.DefaultView.Sort = sortString.ToString
            LIView = WorkingDataset.LI_TranSum.DefaultView
            LITable = LIView.ToTable

            For Each dr As DataRow In LITable.Rows
                trimBlanks = False
                If Not CoverageSum Is Nothing Then
                    'Compare to see if we are still in same group or need to start a new group.
                    trimBlanks = True
                    ' Same key check as in FillLI_TranSumDataTable, over the reduced column list.
                    For Each sCol As String In groupColumns
                        trimBlanks = CompareColumnValues(dr(sCol), CoverageSum(sCol))
                        ' If we find a mismatch then short circuit the loop.
                        If (trimBlanks = False) Then Exit For
                    Next sCol

                    ' Cover is the sum of per-transect covers divided by NumTran, not by the
                    ' number of rows, so transects with no row for this key count as zero.
                    ' Example: NumTran 4 with covers 40 and 20 gives (40+20)/4 = 15. With NumTran
                    ' 0 or null, Cover stays null.
                    If (trimBlanks = False) Then
                        'Need to start a new group
                        If (numTran = 0) Then
                        Else : CoverageSum.Cover = totalCover / numTran
                        End If

                        ' Height is the mean of per-transect mean heights, so each transect weighs
                        ' the same however many readings it had.
                        If (totalHeightCount = 0) Then
                        Else : CoverageSum.Height = totalHeightDev / totalHeightCount
                        End If

                        WorkingDataset.DataSumLI.AddDataSumLIRow(CoverageSum)
                    End If
                End If

                If (trimBlanks = False) Then
                    ' A detached DataSumLI row receives only the reduced key columns; Cover and
                    ' Height are set when the group closes.
                    CoverageSum = WorkingDataset.DataSumLI.NewDataSumLIRow()
                    For Each sCol As String In groupColumns
                        'Skip null values
                        If Not IsDBNull(dr.Item(sCol)) Then
                            CoverageSum(sCol) = dr.Item(sCol)
                        End If
                    Next sCol
                    totalCover = 0
                    totalHeightDev = 0
                    totalHeightCount = 0
                    ' NumTran is read from the group's first row only; later rows in the same
                    ' group are not checked against it.
                    If (dr.IsNull("NumTran")) Then
                        numTran = 0
                    Else : numTran = CInt(dr.Item("NumTran"))
                    End If
                End If

                ' A transect row with null Cover adds nothing but is still covered by the NumTran
                ' divisor.
                If (dr.IsNull("Cover") = False) Then
                    totalCover += CDbl(dr.Item("Cover"))
                End If

                If (dr.IsNull("Height") = False) Then
                    totalHeightDev += CDbl(dr.Item("Height"))
                    totalHeightCount += 1
                End If

            Next dr

            ' Flushes the last open group; with an empty LI_TranSum nothing is added.
            If Not CoverageSum Is Nothing Then
                If (numTran = 0) Then
                Else : CoverageSum.Cover = totalCover / numTran
                End If

                If (totalHeightCount = 0) Then
                Else : CoverageSum.Height = totalHeightDev / totalHeightCount
                End If

                WorkingDataset.DataSumLI.AddDataSumLIRow(CoverageSum)
            End If

        Catch ex As Exception
            ' Logged and swallowed; rows already added stay in DataSumLI.
            ErrorModule.ExceptionHandling.LogExceptionInFunction(ex, False)
        End Try
    End Sub

#End Region

End Class
End Namespace
