' Builds the densiometer summary tables of a PELTALINSummaryDataSet from captured sample data.
' FillDensiometerSummaryData first fills DataDefinition, then copies every densiometer reading
' into Densiometer_Data, then aggregates those rows into either DataSum_Densiometer (per
' macroplot) or DataSum_Densiometer_Strata (per strata). Both aggregations sort Densiometer_Data
' by a shared list of group columns and make a single pass, closing a summary row whenever a group
' column changes and once more after the loop. Readings taken under an "Open" canopy are flipped
' by subtracting them from the dots count before averaging. Each method logs and swallows its
' exceptions, so a failure can leave tables partly filled.
Imports PELTALIN.DataCapture.DataDictionary
Imports PELTALIN.DataAccessModule
Imports PELTALIN.DataAccessModule.PELTALINDataAccess
Imports PELTALIN.ClassLibrary.WinControls
Imports PELTALIN.ErrorModule

Imports System.Math


Namespace WinControls.Analysis
    Partial Public Class Analysis_Builder
        Inherits AbstractBuilderControl


        ''' <summary>
        ''' The order of groupColumns is the sort order and the grouping key for both summary
        ''' methods. The PlotCount name comes from Piles_Data but is used to address the PlotCount
        ''' column of Densiometer_Data and of the summary rows.
        ''' </summary>
        Private Sub FillDensiometerSummaryData(ByRef WorkingDataset As PELTALINSummaryDataSet, StrataReport As Boolean)
            Dim groupColumns As List(Of String) = New List(Of String)
            Try
                groupColumns.Add(WorkingDataset.Densiometer_Data.StrataColumn.ColumnName)
                groupColumns.Add(WorkingDataset.Piles_Data.PlotCountColumn.ColumnName)
                groupColumns.Add(WorkingDataset.Densiometer_Data.RegUnitColumn.ColumnName)
                groupColumns.Add(WorkingDataset.Densiometer_Data.ProjUnitColumn.ColumnName)
                groupColumns.Add(WorkingDataset.Densiometer_Data.MacroplotColumn.ColumnName)
                groupColumns.Add(WorkingDataset.Densiometer_Data.MonStatusOrdColumn.ColumnName)
                groupColumns.Add(WorkingDataset.Densiometer_Data.MonStatusColumn.ColumnName)
                groupColumns.Add(WorkingDataset.Densiometer_Data.NumTranColumn.ColumnName)
                groupColumns.Add(WorkingDataset.Densiometer_Data.NumPtsTranColumn.ColumnName)

                ' This must run before FillDensiometer_DataTable, which builds its rows by
                ' iterating WorkingDataset.DataDefinition.
                FillDataDefinition(WorkingDataset)

                FillDensiometer_DataTable(WorkingDataset)

                ' Only one of the two summary tables is filled per call. The chosen method removes
                ' entries from groupColumns, and since List is a reference type the removals
                ' happen in this same list.
                If StrataReport = False Then
                    FillDensiometer_DataSum(WorkingDataset, groupColumns)
                Else
                    FillDensiometer_DataSumStrata(WorkingDataset, groupColumns)
                End If

            Catch ex As Exception
                ' The exception is logged and not rethrown, so the caller goes on with whatever
                ' was filled before the failure.
                ExceptionHandling.LogExceptionInFunction(ex, False)
            End Try
        End Sub


        Private Sub FillDensiometer_DataTable(ByRef WorkingDataset As PELTALINSummaryDataSet)
            Try
                ' One sample event is gathered per DataDefinition row, so the table adapter below
                ' is built over exactly the events being summarised.
                Dim sampleEventList As List(Of PELTALINDataSet.SampleEventRow) = New List(Of PELTALINDataSet.SampleEventRow)
                For Each desDataRow As PELTALINSummaryDataSet.DataDefinitionRow In WorkingDataset.DataDefinition.Rows
                    sampleEventList.Add(My.Application.CurrentPELTALINDataInstance.DataSet.SampleEvent.FindBySampleEvent_GUID(desDataRow.SampleEvent_GUID))
                Next

                ' The densiometer method is looked up by a fixed GUID. If the protocol has no such
                ' method, Densiometer_Data stays empty, and the summary step then adds no rows.
                Dim methodRow As ProtocolManagerDataAccess.PMDataSet.MethodRow = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.Method.FindByMethod_GUID(New Guid("9cf22c86-283c-42a0-9f9b-1003b9ecac75"))
                If methodRow Is Nothing Then
                    'no densiometer values, just return
                Else
                    Dim dataTable As PELTALINDataAccess.DataTableTableAdapter = My.Application.CurrentPELTALINDataInstance.DataTableFactory.GetDataTableTableAdapter(My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance, methodRow, sampleEventList, My.Application.CurrentPELTALINDataInstance)

                    ' Three nested loops run over definition rows, the sample data rows of each
                    ' definition's sample event, and each sample row's attribute records. One
                    ' Densiometer_Data row is added per attribute record, that is, per measured
                    ' point.
                    For Each defDataRow As PELTALINSummaryDataSet.DataDefinitionRow In WorkingDataset.DataDefinition.Rows
                        For Each dataRow As DataRow In dataTable.GetSampleDataGivenSampleEvent(
                                                                 My.Application.CurrentPELTALINDataInstance.
                                                                     DataSet.SampleEvent.
                                                                     FindBySampleEvent_GUID(defDataRow.SampleEvent_GUID))
                            For Each attributeRecord As DataRow In dataTable.GetAttributeDataGivenSampleData(dataRow)
                                Dim newRow As PELTALINSummaryDataSet.Densiometer_DataRow = WorkingDataset.Densiometer_Data.NewDensiometer_DataRow()
                                ' Fill data from data definition
                                With newRow
                                    ' Each field is copied only when the source is non-null, so a
                                    ' missing source value leaves the new column null instead of
                                    ' throwing.
                                    If Not defDataRow.IsStrataNull Then newRow.Strata = defDataRow.Strata
                                    If Not defDataRow.IsPlotCountNull Then newRow.PlotCount = defDataRow.PlotCount
                                    If Not defDataRow.IsRegUnitNull Then newRow.RegUnit = defDataRow.RegUnit
                                    If Not defDataRow.IsProjUnitNull Then newRow.ProjUnit = defDataRow.ProjUnit
                                    If Not defDataRow.IsMacroplot_GUIDNull Then newRow.Macroplot_GUID = defDataRow.Macroplot_GUID
                                    If Not defDataRow.IsMacroplotNull Then newRow.Macroplot = defDataRow.Macroplot
                                    If Not defDataRow.IsMonStatusNull Then newRow.MonStatus = defDataRow.MonStatus
                                    If Not defDataRow.IsMonStatusOrdNull Then newRow.MonStatusOrd = defDataRow.MonStatusOrd
                                    ' NumTran and NumPtsTran come from the sample-level row, so
                                    ' every point row of one sample event carries the same values.
                                    ' The strata summary depends on this.
                                    If Not IsDBNull(dataRow("NumTran")) Then newRow.NumTran = dataRow("NumTran")
                                    If Not IsDBNull(dataRow("NumPtsTran")) Then newRow.NumPtsTran = dataRow("NumPtsTran")
                                    ' Transect, Point, Canopy, DotsCount and the four directional
                                    ' readings come from the per-point attribute record.
                                    If Not IsDBNull(attributeRecord("Transect")) Then newRow.Transect = attributeRecord("Transect")
                                    If Not IsDBNull(attributeRecord("Point")) Then newRow.Point = attributeRecord("Point")
                                    If Not IsDBNull(attributeRecord("Canopy")) Then newRow.Canopy = attributeRecord("Canopy")
                                    If Not IsDBNull(attributeRecord("DotsCount")) Then newRow.DotsCount = attributeRecord("DotsCount")
                                    If Not IsDBNull(attributeRecord("DenN")) Then newRow.DenN = attributeRecord("DenN")
                                    If Not IsDBNull(attributeRecord("DenE")) Then newRow.DenE = attributeRecord("DenE")
                                    If Not IsDBNull(attributeRecord("DenS")) Then newRow.DenS = attributeRecord("DenS")
                                    If Not IsDBNull(attributeRecord("DenW")) Then newRow.DenW = attributeRecord("DenW")

                                End With
                                WorkingDataset.Densiometer_Data.AddDensiometer_DataRow(newRow)
                            Next
                        Next
                    Next
                End If
            Catch ex As Exception
                ExceptionHandling.LogExceptionInFunction(ex, False)
            End Try
        End Sub


        ''' <summary>
        ''' Summarises per macroplot: DenAvg is the mean densiometer score over valid points, and
        ''' Cover is the mean percent cover. NumTran and NumPtsTran are dropped from the key first.
        ''' The groups are then Strata, PlotCount, RegUnit, ProjUnit, Macroplot, MonStatusOrd and
        ''' MonStatus.
        ''' </summary>
        Private Sub FillDensiometer_DataSum(ByRef WorkingDataset As PELTALINSummaryDataSet, groupColumns As List(Of String))
            Try
                Dim orderString As New Text.StringBuilder
                Dim currentRow As PELTALINSummaryDataSet.DataSum_DensiometerRow = Nothing
                Dim blnIsGroup As Boolean = False

                If groupColumns.Contains(WorkingDataset.Densiometer_Data.NumTranColumn.ColumnName) Then
                    groupColumns.Remove(WorkingDataset.Densiometer_Data.NumTranColumn.ColumnName)
                End If

                If groupColumns.Contains(WorkingDataset.Densiometer_Data.NumPtsTranColumn.ColumnName) Then
                    groupColumns.Remove(WorkingDataset.Densiometer_Data.NumPtsTranColumn.ColumnName)
                End If

                ' This produces a sort such as "Strata ASC, PlotCount ASC, ...". Sorting on every
                ' group column keeps each group's rows contiguous, which the single-pass boundary
                ' detection below needs.
                For Each col As String In groupColumns
                    If orderString.Length > 0 Then
                        orderString.Append(", ")
                    End If
                    orderString.Append(col)
                    orderString.Append(" ASC")
                Next

                WorkingDataset.Densiometer_Data.DefaultView.Sort = orderString.ToString
                Dim orderedLineView As DataView = WorkingDataset.Densiometer_Data.DefaultView
                ' ToTable copies the rows in the view's sorted order. The loop therefore walks a
                ' sorted snapshot, not Densiometer_Data itself.
                Dim orderedLineTable As DataTable = orderedLineView.ToTable

                ' dataRowCounter and NumQdrts are always incremented together, so both hold the
                ' number of valid readings in the current group.
                Dim dataRowCounter As Integer
                Dim quadScoreSum As Double
                Dim NumQdrts As Integer
                Dim CovSum As Double
                For Each dataRow As DataRow In orderedLineTable.Rows
                    blnIsGroup = False

                    ' Determine if we have hit a new group
                    If currentRow IsNot Nothing Then
                        blnIsGroup = True
                        For Each col As String In groupColumns
                            blnIsGroup = CompareColumnValues(dataRow(col), currentRow(col))
                            If blnIsGroup = False Then
                                Exit For
                            End If
                        Next
                        If blnIsGroup = False Then
                            ' If we hit the start of a new group, then finish out our last row and
                            '   add it to the dataset
                            If (dataRowCounter = 0) Then
                            Else

                                ' DenAvg is the mean of each point's four-direction average. A
                                ' zero counter leaves DenAvg null.
                                currentRow.DenAvg = quadScoreSum / dataRowCounter
                            End If

                            ' No valid readings in the group leaves Cover null. The row is still
                            ' added with only its group columns set.
                            If NumQdrts = 0 Then
                            Else
                                currentRow.Cover = CovSum / NumQdrts
                            End If
                            WorkingDataset.DataSum_Densiometer.AddDataSum_DensiometerRow(currentRow)
                        End If
                    End If

                    ' A new summary row takes its key values from the group's first row. Null keys
                    ' are left unset, and all accumulators restart at zero.
                    If Not blnIsGroup Then '  started a new group
                        currentRow = WorkingDataset.DataSum_Densiometer.NewDataSum_DensiometerRow

                        For Each col As String In groupColumns
                            If Not IsDBNull(dataRow(col)) Then
                                currentRow(col) = dataRow(col)
                            End If
                        Next

                        quadScoreSum = 0.0
                        CovSum = 0.0
                        dataRowCounter = 0
                        NumQdrts = 0
                    End If

                    ' A row missing any of the six values is skipped without touching the
                    ' counters. A Canopy value other than "Closed" or "Open" is skipped the same
                    ' way.
                    If dataRow.IsNull("Canopy") = False And dataRow.IsNull("DotsCount") = False And dataRow.IsNull("DenN") = False And dataRow.IsNull("DenE") = False _
                        And dataRow.IsNull("DenS") = False And dataRow.IsNull("DenW") = False Then
                        ' DotsCount divides the reading to give a fraction of the grid. A zero
                        ' value gives an infinite or NaN Cover under Double division rather than
                        ' an exception.
                        Dim DotsCount As Double = CInt(dataRow("DotsCount"))
                        If CType(dataRow("Canopy"), String) = "Closed" Then 'Closed
                            ' Closed example: DenN=10, DenE=12, DenS=8, DenW=10 averages to 10.
                            ' With DotsCount 24 the cover is 10/24*100 ≈ 41.67.
                            quadScoreSum += (CDbl(dataRow("DenN")) + CDbl(dataRow("DenE")) + CDbl(dataRow("DenS")) + CDbl(dataRow("DenW"))) / 4
                            CovSum += (CDbl(dataRow("DenN")) + CDbl(dataRow("DenE")) + CDbl(dataRow("DenS")) + CDbl(dataRow("DenW"))) / 4 / DotsCount * 100
                            dataRowCounter += 1
                            NumQdrts += 1
                        ElseIf CType(dataRow("Canopy"), String) = "Open" Then 'Open so flip
                            ' Open readings count uncovered dots, so each is subtracted from
                            ' DotsCount. With DotsCount 24 and readings 4, 6, 2, 4, the flipped
                            ' values 20, 18, 22, 20 average to 20, giving a cover of ≈ 83.33.
                            quadScoreSum += ((DotsCount - CDbl(dataRow("DenN"))) + (DotsCount - CDbl(dataRow("DenE"))) + (DotsCount - CDbl(dataRow("DenS"))) + (DotsCount - CDbl(dataRow("DenW")))) / 4
                            CovSum += ((DotsCount - CDbl(dataRow("DenN"))) + (DotsCount - CDbl(dataRow("DenE"))) + (DotsCount - CDbl(dataRow("DenS"))) + (DotsCount - CDbl(dataRow("DenW")))) / 4 / DotsCount * 100
                            dataRowCounter += 1
                            NumQdrts += 1
                        End If

                    End If

                Next

                ' The last group has no following row to trigger its close, so it is finished
                ' here. An empty table leaves currentRow as Nothing and adds nothing.
                If currentRow IsNot Nothing Then

                    If dataRowCounter = 0 Then
                    Else

                        currentRow.DenAvg = quadScoreSum / dataRowCounter
                    End If


                    If NumQdrts = 0 Then
                    Else
                        currentRow.Cover = CovSum / NumQdrts
                    End If
                    WorkingDataset.DataSum_Densiometer.AddDataSum_DensiometerRow(currentRow)
                End If

            Catch ex As Exception
                ExceptionHandling.LogExceptionInFunction(ex, False)
            End Try
        End Sub

        ''' <summary>
        ''' Summarises across macroplots: Macroplot is also dropped from the key, so one row covers
        ''' all macroplots sharing the remaining keys. Each reading is divided by its macroplot's
        ''' NumTran*NumPtsTran, so a macroplot's contributions add up to its mean. The group sum is
        ''' then divided by PlotCount.
        ''' </summary>
        Private Sub FillDensiometer_DataSumStrata(ByRef WorkingDataset As PELTALINSummaryDataSet, groupColumns As List(Of String))
            Try
                Dim orderString As New Text.StringBuilder
                Dim currentRow As PELTALINSummaryDataSet.DataSum_Densiometer_StrataRow = Nothing
                Dim blnIsGroup As Boolean = False

                If groupColumns.Contains(WorkingDataset.Densiometer_Data.MacroplotColumn.ColumnName) Then
                    groupColumns.Remove(WorkingDataset.Densiometer_Data.MacroplotColumn.ColumnName)
                End If

                If groupColumns.Contains(WorkingDataset.Densiometer_Data.NumTranColumn.ColumnName) Then
                    groupColumns.Remove(WorkingDataset.Densiometer_Data.NumTranColumn.ColumnName)
                End If

                If groupColumns.Contains(WorkingDataset.Densiometer_Data.NumPtsTranColumn.ColumnName) Then
                    groupColumns.Remove(WorkingDataset.Densiometer_Data.NumPtsTranColumn.ColumnName)
                End If

                For Each col As String In groupColumns
                    If orderString.Length > 0 Then
                        orderString.Append(", ")
                    End If
                    orderString.Append(col)
                    orderString.Append(" ASC")
                Next

                WorkingDataset.Densiometer_Data.DefaultView.Sort = orderString.ToString
                Dim orderedLineView As DataView = WorkingDataset.Densiometer_Data.DefaultView
                Dim orderedLineTable As DataTable = orderedLineView.ToTable

                Dim quadScoreSum As Double
                ' These are Doubles, so NumTran*NumPtsTran and the divisions below are done in
                ' floating point.
                Dim totalTransects, totalPoints, NumQdrts, NumPlots As Double
                Dim dataRowCounter As Integer
                Dim CovSum As Double

                For Each dataRow As DataRow In orderedLineTable.Rows

                    blnIsGroup = False

                    ' Determine if we have hit a new group
                    If currentRow IsNot Nothing Then
                        blnIsGroup = True
                        For Each col As String In groupColumns
                            blnIsGroup = CompareColumnValues(dataRow(col), currentRow(col))
                            If blnIsGroup = False Then
                                Exit For
                            End If
                        Next

                        If blnIsGroup = False Then
                            ' If we hit the start of a new group, then finish out our last row and
                            '   add it to the dataset
                            If dataRowCounter = 0 Or NumPlots = 0.0 Then
                            Else
                                ' A null or zero PlotCount leaves DenAvg and Cover null.
                                currentRow.DenAvg = quadScoreSum / NumPlots

                            End If
                            If dataRowCounter = 0 Or NumPlots = 0.0 Then
                            Else
                                ' Cover follows the same rule. Per-macroplot mean covers of 40 and
                                ' 60 with PlotCount 2 give 50.
                                currentRow.Cover = CovSum / NumPlots
                            End If
                            WorkingDataset.DataSum_Densiometer_Strata.AddDataSum_Densiometer_StrataRow(currentRow)
                        End If
                    End If

                    If Not blnIsGroup Then '  started a new group
                        currentRow = WorkingDataset.DataSum_Densiometer_Strata.NewDataSum_Densiometer_StrataRow

                        For Each col As String In groupColumns
                            If Not IsDBNull(dataRow(col)) Then
                                currentRow(col) = dataRow(col)
                            End If
                        Next

                        quadScoreSum = 0.0
                        CovSum = 0.0
                        dataRowCounter = 0
                        ' PlotCount is a group column, so the first row's value stands for the
                        ' whole group. A null value leaves NumPlots at zero, which blocks DenAvg
                        ' and Cover.
                        If Not dataRow.IsNull("PlotCount") Then
                            NumPlots = CInt(dataRow("PlotCount"))
                        Else
                            NumPlots = 0.0
                        End If
                    End If

                    ' This check also requires NumTran and NumPtsTran, since they set the
                    ' per-reading weight.
                    If dataRow.IsNull("Canopy") = False And dataRow.IsNull("DotsCount") = False And dataRow.IsNull("DenN") = False And dataRow.IsNull("DenE") = False _
                        And dataRow.IsNull("DenS") = False And dataRow.IsNull("DenW") = False And dataRow.IsNull("NumTran") = False And dataRow.IsNull("NumPtsTran") = False Then
                        totalTransects = CInt(dataRow("NumTran"))
                        totalPoints = CInt(dataRow("NumPtsTran"))
                        ' Example: 2 transects of 5 points give NumQdrts = 10, so each point
                        ' contributes one tenth of its score to its macroplot's mean.
                        NumQdrts = totalTransects * totalPoints
                        Dim DotsCount As Double = CInt(dataRow("DotsCount"))
                        ' A non-positive quadrat count skips the reading, which avoids dividing by
                        ' zero. dataRowCounter is not incremented.
                        If NumQdrts > 0.0 Then
                            If CType(dataRow("Canopy"), String) = "Closed" Then 'Closed
                                ' The Closed score is the four-direction average weighted by
                                ' 1/NumQdrts, and CovSum applies the same weight to the percent
                                ' cover.
                                quadScoreSum += (CDbl(dataRow("DenN")) + CDbl(dataRow("DenE")) + CDbl(dataRow("DenS")) + CDbl(dataRow("DenW"))) / 4 / NumQdrts
                                CovSum += (CDbl(dataRow("DenN")) + CDbl(dataRow("DenE")) + CDbl(dataRow("DenS")) + CDbl(dataRow("DenW"))) / 4 / DotsCount * 100 / NumQdrts
                                dataRowCounter += 1
                            ElseIf CType(dataRow("Canopy"), String) = "Open" Then 'Open so flip
                                ' For Open canopy the readings are flipped against DotsCount as in
                                ' the per-macroplot summary, then weighted by 1/NumQdrts.
                                quadScoreSum += ((DotsCount - CDbl(dataRow("DenN"))) + (DotsCount - CDbl(dataRow("DenE"))) + (DotsCount - CDbl(dataRow("DenS"))) + (DotsCount - CDbl(dataRow("DenW")))) / 4 / NumQdrts
                                CovSum += ((DotsCount - CDbl(dataRow("DenN"))) + (DotsCount - CDbl(dataRow("DenE"))) + (DotsCount - CDbl(dataRow("DenS"))) + (DotsCount - CDbl(dataRow("DenW")))) / 4 / DotsCount * 100 / NumQdrts
                                dataRowCounter += 1
                            End If
                        End If

                    End If

                Next

                ' This closes the final group, using the same divisors and null rules as the
                ' in-loop close.
                If currentRow IsNot Nothing Then


                    If dataRowCounter = 0 Or NumPlots = 0.0 Then
                    Else
                        currentRow.DenAvg = quadScoreSum / NumPlots
                    End If

                    If dataRowCounter = 0 Or NumPlots = 0.0 Then
                    Else
                        currentRow.Cover = CovSum / NumPlots
                    End If
                    WorkingDataset.DataSum_Densiometer_Strata.AddDataSum_Densiometer_StrataRow(currentRow)
                End If

            Catch ex As Exception
                ' The exception is logged and not rethrown, so rows already added to
                ' DataSum_Densiometer_Strata remain.
                ExceptionHandling.LogExceptionInFunction(ex, False)
            End Try
        End Sub


    End Class


End Namespace
