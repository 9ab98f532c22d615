' Builds the SC and CF summary tables of a PELTALINSummaryDataSet, either as one row per recorded
' attribute or as one row per group of identical grouping-column values (a strata report). Each
' public-facing Fill routine fills the DataDefinition table first, since its rows supply both the
' sample events to read and the location fields copied onto every summary row. For SC,
' FillSC_DataSum reads attribute rows from two protocol methods found by fixed GUIDs and brings
' both to feet, then FillSC_DataSumStrata collapses the sorted rows into groups, averaging cover
' over PlotCount and height over positive values. When radMetric is checked, heights are converted
' to metres last, after any averaging. Exceptions are logged and swallowed, so a failure leaves
' the tables partly filled.
Imports System.Text.RegularExpressions
Imports System.Data.SqlTypes
Imports PELTALIN.DataAccessModule
Imports PELTALIN.ErrorModule
Imports PELTALIN.ClassLibrary.DataYearComponents
Imports PELTALIN.ClassLibrary.DataTypeComponents
Imports PELTALIN.ClassLibrary.SessionComponents
Imports PELTALIN.DataCapture.ReportUtilityComponents
Imports PELTALIN.DataCapture.WinControls.Analysis.StatisticalAnalysis
Imports Microsoft.Reporting.WinForms.ReportDataSource
Imports PELTALIN.DataAccessModule.PELTALINDataAccess
Imports PELTALIN.ClassLibrary.WinControls

Namespace WinControls.Analysis

	Partial Public Class Analysis_Builder
		Inherits PELTALIN.ClassLibrary.WinControls.AbstractBuilderControl

#Region "SC Summary Functions"

		''' <summary>
		''' Fills DataSumSC, and DataSumSC_Strata as well when StrataReport is True, then applies
		''' the metric height conversion to whichever table the report uses.
		''' </summary>
		Private Sub FillSCSummaryData(ByRef WorkingDataset As PELTALINSummaryDataSet, _
		                              ByVal StrataReport As Boolean)
			' The order of these names is the sort order, and also the set of columns that must
			' all match for rows to fall into the same stratum row.
			Dim groupColumns As New List(Of String)
			Try


				'   Set the grouping columns
				groupColumns.Add(WorkingDataset.DataSumSC.StrataColumn.ColumnName)
				groupColumns.Add(WorkingDataset.DataSumSC.PlotCountColumn.ColumnName)
				groupColumns.Add(WorkingDataset.DataSumSC.RegUnitColumn.ColumnName)
				groupColumns.Add(WorkingDataset.DataSumSC.ProjUnitColumn.ColumnName)
				groupColumns.Add(WorkingDataset.DataSumSC.MacroplotColumn.ColumnName)
				groupColumns.Add(WorkingDataset.DataSumSC.MonStatusOrdColumn.ColumnName)
				groupColumns.Add(WorkingDataset.DataSumSC.MonStatusColumn.ColumnName)
				groupColumns.Add(WorkingDataset.DataSumSC.ItemColumn.ColumnName)
				groupColumns.Add(WorkingDataset.DataSumSC.StatusColumn.ColumnName)
				groupColumns.Add(WorkingDataset.DataSumSC.SizeClColumn.ColumnName)
				groupColumns.Add(WorkingDataset.DataSumSC.AgeClColumn.ColumnName)


				'   Fill Data Definition Table
				FillDataDefinition(WorkingDataset)

				' Both branches fill the detail table, because the strata routine aggregates
				' DataSumSC and has nothing to read otherwise.
				If Not StrataReport Then
					FillSC_DataSum(WorkingDataset)
				Else
					FillSC_DataSum(WorkingDataset)
					' The list is passed as a reference, so the callee's removal of the Macroplot
					' entry also changes groupColumns here.
					FillSC_DataSumStrata(WorkingDataset, groupColumns)
				End If

				' Heights are held in feet at this point. Multiplying by 0.3048 gives metres, so
				' 10 ft becomes 3.048 m. In a strata report only the strata rows are converted,
				' and the DataSumSC detail rows keep feet.
				If StrataReport = False Then
					If radMetric.Checked Then
						For Each sumRow As PELTALINSummaryDataSet.DataSumSCRow In WorkingDataset.DataSumSC.Rows
							If Not sumRow.IsHeightNull Then sumRow.Height = sumRow.Height * 0.3048
						Next
					End If
				Else
					If radMetric.Checked Then
						For Each sumRow As PELTALINSummaryDataSet.DataSumSC_StrataRow In WorkingDataset.DataSumSC_Strata.Rows
							If Not sumRow.IsHeightNull Then sumRow.Height = sumRow.Height * 0.3048
						Next
					End If
				End If
			Catch ex As Exception
				' The exception is logged and not rethrown, so the report still runs on whatever
				' rows were added before the failure.
				ExceptionHandling.LogExceptionInFunction(ex, False)
			End Try

		End Sub

		''' <summary>
		''' Adds one DataSumSC row for every attribute row under every sample row of every
		''' definition row, for each of two protocol methods in turn.
		''' </summary>
		Private Sub FillSC_DataSum(ByRef WorkingDataset As PELTALINSummaryDataSet)
			Dim COMSharedProtocol As ProtocolManagerDataAccess.PMDataSet.MethodRow
			Dim COMSharedTableFF As DataTableTableAdapter

			' Built before any method is looked up, because the table adapter factory needs the
			' full set of sample events up front.
			Dim sampleEvents As New List(Of PELTALINDataSet.SampleEventRow)
			Dim peltalinSumRow As PELTALINSummaryDataSet.DataSumSCRow
			Dim localSppRow As PELTALINDataSet.LocalSpeciesRow
			Try

				'   Cycle through currently displayed Data Definition rows, adding sample events to list
				FillDataDefinition(WorkingDataset)
				For Each defRow As PELTALIN.DataAccessModule.PELTALINDataAccess.PELTALINSummaryDataSet.DataDefinitionRow In WorkingDataset.DataDefinition.Rows
					sampleEvents.Add(My.Application.CurrentPELTALINDataInstance.DataSet.SampleEvent.FindBySampleEvent_GUID(defRow.SampleEvent_GUID))
				Next

				'   Cycle through sample events filling out table
				COMSharedProtocol = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.Method.FindByMethod_GUID(New Guid("61FD1A2F-DB31-4301-B040-E3316FFBB735"))
				' If the method is not in the loaded protocol data, this whole block is skipped
				' and that method adds no rows.
				If COMSharedProtocol IsNot Nothing Then

					COMSharedTableFF = My.Application.CurrentPELTALINDataInstance.DataTableFactory.GetDataTableTableAdapter(My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance, COMSharedProtocol, sampleEvents, My.Application.CurrentPELTALINDataInstance)
					For Each defRow As PELTALINSummaryDataSet.DataDefinitionRow In WorkingDataset.DataDefinition.Rows
						For Each sampRow As DataRow In COMSharedTableFF.GetSampleDataGivenSampleEvent _
						  (My.Application.CurrentPELTALINDataInstance.DataSet.SampleEvent.FindBySampleEvent_GUID(defRow.SampleEvent_GUID))
							For Each attRow As DataRow In COMSharedTableFF.GetAttributeDataGivenSampleData(sampRow)
								' Each attribute row becomes its own summary row. Cover and height
								' are not combined here; any aggregation happens later in the
								' strata routine.
								peltalinSumRow = WorkingDataset.DataSumSC.NewDataSumSCRow
								With peltalinSumRow
									' Only non-null definition values are copied, so a null in
									' DataDefinition stays null in the summary row instead of
									' raising on assignment.
									If Not defRow.IsStrataNull Then peltalinSumRow.Strata = defRow.Strata
									If Not defRow.IsPlotCountNull Then peltalinSumRow.PlotCount = defRow.PlotCount
									If Not defRow.IsRegUnitNull Then peltalinSumRow.RegUnit = defRow.RegUnit
									If Not defRow.IsProjUnitNull Then peltalinSumRow.ProjUnit = defRow.ProjUnit
									If Not defRow.IsMacroplotNull Then peltalinSumRow.Macroplot = defRow.Macroplot
									If Not defRow.IsMonStatusNull Then peltalinSumRow.MonStatus = defRow.MonStatus
									If Not defRow.IsMonStatusOrdNull Then peltalinSumRow.MonStatusOrd = defRow.MonStatusOrd
									' Item holds the local species symbol. It falls back to "None"
									' both when the attribute has no species and when its GUID is
									' not in LocalSpecies.
									If IsDBNull(attRow.Item("Spp_GUID")) Then
										peltalinSumRow.Item = "None"
									Else
										localSppRow = My.Application.CurrentPELTALINDataInstance.DataSet.LocalSpecies.FindByLocalSpecies_GUID(attRow.Item("Spp_GUID"))
										If localSppRow Is Nothing Then
											peltalinSumRow.Item = "None"
										Else
											peltalinSumRow.Item = localSppRow.LocalSpecies_Symbol
										End If
									End If
									If Not IsDBNull(attRow.Item("Status")) Then peltalinSumRow.Status = attRow.Item("Status")
									If Not IsDBNull(attRow.Item("SizeCl")) Then peltalinSumRow.SizeCl = attRow.Item("SizeCl")
									If Not IsDBNull(attRow.Item("AgeCl")) Then peltalinSumRow.AgeCl = attRow.Item("AgeCl")
									If Not IsDBNull(attRow.Item("Cover")) Then peltalinSumRow.Cover = attRow.Item("Cover")
									' Heights from this method are copied unchanged and serve as
									' the feet baseline that the second method is scaled to match.
									If Not IsDBNull(attRow.Item("Height")) Then peltalinSumRow.Height = attRow.Item("Height")
								End With

								WorkingDataset.DataSumSC.AddDataSumSCRow(peltalinSumRow)
							Next
						Next
					Next
				Else
					' Don't think there is an alternative.
				End If

				' The second method is read with the same loop as the first; only the height
				' handling differs.
				COMSharedProtocol = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.Method.FindByMethod_GUID(New Guid("4FF4F43F-B097-4EFC-9316-1E457734D385"))
				If COMSharedProtocol IsNot Nothing Then

					COMSharedTableFF = My.Application.CurrentPELTALINDataInstance.DataTableFactory.GetDataTableTableAdapter(My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance, COMSharedProtocol, sampleEvents, My.Application.CurrentPELTALINDataInstance)
					For Each defRow As PELTALINSummaryDataSet.DataDefinitionRow In WorkingDataset.DataDefinition.Rows
						For Each sampRow As DataRow In COMSharedTableFF.GetSampleDataGivenSampleEvent _
						  (My.Application.CurrentPELTALINDataInstance.DataSet.SampleEvent.FindBySampleEvent_GUID(defRow.SampleEvent_GUID))
							For Each attRow As DataRow In COMSharedTableFF.GetAttributeDataGivenSampleData(sampRow)
								peltalinSumRow = WorkingDataset.DataSumSC.NewDataSumSCRow
								With peltalinSumRow
									If Not defRow.IsStrataNull Then peltalinSumRow.Strata = defRow.Strata
									If Not defRow.IsPlotCountNull Then peltalinSumRow.PlotCount = defRow.PlotCount
									If Not defRow.IsRegUnitNull Then peltalinSumRow.RegUnit = defRow.RegUnit
									If Not defRow.IsProjUnitNull Then peltalinSumRow.ProjUnit = defRow.ProjUnit
									If Not defRow.IsMacroplotNull Then peltalinSumRow.Macroplot = defRow.Macroplot
									If Not defRow.IsMonStatusNull Then peltalinSumRow.MonStatus = defRow.MonStatus
									If Not defRow.IsMonStatusOrdNull Then peltalinSumRow.MonStatusOrd = defRow.MonStatusOrd
									If IsDBNull(attRow.Item("Spp_GUID")) Then
										peltalinSumRow.Item = "None"
									Else
										localSppRow = My.Application.CurrentPELTALINDataInstance.DataSet.LocalSpecies.FindByLocalSpecies_GUID(attRow.Item("Spp_GUID"))
										If localSppRow Is Nothing Then
											peltalinSumRow.Item = "None"
										Else
											peltalinSumRow.Item = localSppRow.LocalSpecies_Symbol
										End If
									End If
									If Not IsDBNull(attRow.Item("Status")) Then peltalinSumRow.Status = attRow.Item("Status")
									If Not IsDBNull(attRow.Item("SizeCl")) Then peltalinSumRow.SizeCl = attRow.Item("SizeCl")
									If Not IsDBNull(attRow.Item("AgeCl")) Then peltalinSumRow.AgeCl = attRow.Item("AgeCl")
									If Not IsDBNull(attRow.Item("Cover")) Then peltalinSumRow.Cover = attRow.Item("Cover")
									' Heights from this method are multiplied by 3.2808 (metres to
									' feet) so both methods share units before the caller's
									' optional 0.3048 conversion. For example, 2 m becomes 6.5616
									' ft, and the metric pass turns that back into about 2.0 m.
									If Not IsDBNull(attRow.Item("Height")) Then peltalinSumRow.Height = CDbl(attRow.Item("Height")) * 3.2808
								End With

								WorkingDataset.DataSumSC.AddDataSumSCRow(peltalinSumRow)
							Next
						Next
					Next
				Else
					' Don't think there is an alternative.
				End If
			Catch ex As Exception
				ExceptionHandling.LogExceptionInFunction(ex, False)
			End Try
		End Sub

		''' <summary>
		''' A control-break pass: rows are sorted by the grouping columns, and a new strata row is
		''' started each time any grouping value changes from the current row's value.
		''' </summary>
		Private Sub FillSC_DataSumStrata(ByRef WorkingDataset As PELTALINSummaryDataSet, ByVal groupColumns As List(Of String))
			Dim fullSortString As New Text.StringBuilder
			Dim currentStrataRow As PELTALINSummaryDataSet.DataSumSC_StrataRow = Nothing
			Dim match As Boolean = False
			Dim viewToUse As DataView
			Dim tableToUse As DataTable
			' Running sum of Cover within the current group, later divided by the group's
			' PlotCount.
			Dim subPlotTotal As Double
			' Taken from the first row of each group. PlotCount is a grouping column, so every row
			' in the group has the same value.
			Dim totalMacrosForStratum As Integer
			' The sum and count cover only heights greater than zero, so the average ignores zero
			' and negative entries.
			Dim totalHeightSum As Double
			Dim totalHeightCount As Integer

			Try
				'   Remove macroplot column if used
				If groupColumns.Contains(WorkingDataset.CF_Data.MacroplotColumn.ColumnName) Then groupColumns.Remove(WorkingDataset.CF_Data.MacroplotColumn.ColumnName)

				'   Build full sort string by joining group columns
				For Each column As String In groupColumns
					' Produces a sort expression such as "Strata ASC, PlotCount ASC, RegUnit ASC",
					' which makes equal groups sit next to each other.
					If fullSortString.Length > 0 Then fullSortString.Append(", ")
					fullSortString.Append(column)
					fullSortString.Append(" ASC")
				Next

				'   Sort the table by the full sort string
				WorkingDataset.DataSumSC.DefaultView.Sort = fullSortString.ToString

				'   Create a view on the table with the sort criteria
				viewToUse = WorkingDataset.DataSumSC.DefaultView

				'   Generate a datatable from the view, so that it will have only the records that appear in the view
				tableToUse = viewToUse.ToTable

				'   Cycle through the table
				For Each srcRow As DataRow In tableToUse.Rows

					'   Compare each column in collection
					match = False

					'   If "currentStrataRow" IS nothing then we haven't
					'   yet created the first record, so there is no value against
					'   which to compare each field on the table.  The new row should
					'   be added regardless of whether "match" is true or not
					If currentStrataRow IsNot Nothing Then
						match = True
						For Each compColumn As String In groupColumns
							' Every grouping column must compare equal for the row to stay in the
							' current group. The first mismatch ends the check.
							match = CompareColumnValues(srcRow.Item(compColumn), currentStrataRow.Item(compColumn))

							'   if any column returns false (values don't match exactly) then
							'   stop looking--we do NOT have a match and we want to create a new
							'   record in the strata list...sort string could have many conditions
							'   for the literal sort order that comes before or after, but we are
							'   only interested in whether this value is equal (true) or not.
							If match = False Then Exit For
						Next

						'   if this record is a new stratum then finish out the current stratum record
						'   and add it to the strata result set
						If match = False Then

							'   CALCULATE COVER HERE
							If totalMacrosForStratum = 0 Then
							Else
								' Cover is the total cover divided by the plot count. For example,
								' covers 10, 20 and 0 with PlotCount 4 give 30 / 4 = 7.5. With a
								' zero or null PlotCount, Cover stays unset.
								currentStrataRow.Cover = subPlotTotal / totalMacrosForStratum
							End If
							If totalHeightCount = 0 Then
							Else
								' Height is the mean of the positive heights only. For example, 2,
								' 0 and 4 give 6 / 2 = 3.
								currentStrataRow.Height = totalHeightSum / totalHeightCount
							End If

							' A strata row is added only once its group has ended, which is why
							' the last group needs the separate step after the loop.
							WorkingDataset.DataSumSC_Strata.AddDataSumSC_StrataRow(currentStrataRow)

						End If
					End If

					'   If we didn't find a match to the current stratum, start a new record and
					'   copy values from the source row into grouping fields.
					If match = False Then
						' A new group copies its grouping values from the first source row. Null
						' grouping values are left null on the strata row.
						currentStrataRow = WorkingDataset.DataSumSC_Strata.NewDataSumSC_StrataRow
						For Each grpColumn As String In groupColumns
							If Not IsDBNull(srcRow.Item(grpColumn)) Then currentStrataRow.Item(grpColumn) = srcRow.Item(grpColumn)
						Next

						If srcRow.IsNull("PlotCount") Then
							totalMacrosForStratum = 0
						Else
							totalMacrosForStratum = srcRow.Item("PlotCount")
						End If

						' The accumulators are reset only when a new group starts, so they gather
						' every row of that group.
						subPlotTotal = 0
						totalHeightSum = 0
						totalHeightCount = 0
					End If

					'   CALCULATE COVER HERE
					If srcRow.IsNull("Cover") Then
					Else
						' Null cover adds nothing, although the row still belongs to the group.
						subPlotTotal += CDbl(srcRow.Item("Cover"))
					End If

					If srcRow.IsNull("Height") Then
					Else
						' A zero height is skipped, so it neither lowers the average nor counts
						' toward the divisor.
						If CDbl(srcRow.Item("Height")) > 0 Then
							totalHeightSum += CDbl(srcRow.Item("Height"))
							totalHeightCount += 1
						End If
					End If

				Next

				'   Add last record if applicable
				If currentStrataRow Is Nothing Then
				Else
					' Finishes the group still open when the loop ends. On an empty table
					' currentStrataRow is Nothing, so no row is added.
					If totalMacrosForStratum = 0 Then
					Else
						currentStrataRow.Cover = subPlotTotal / totalMacrosForStratum
					End If
					If totalHeightCount = 0 Then
					Else
						currentStrataRow.Height = totalHeightSum / totalHeightCount
					End If

					WorkingDataset.DataSumSC_Strata.AddDataSumSC_StrataRow(currentStrataRow)
				End If

			Catch ex As Exception
				ExceptionHandling.LogExceptionInFunction(ex, False)
			End Try
		End Sub

#End Region

#Region "CF Summary Functions"

		''' <summary>
		''' Fills the CF summary in the same shape as the SC one: definition table, then CF_Data,
		''' then either the detail summary or the strata summary, then the metric height pass.
		''' </summary>
		Private Sub FillCFSummaryData(ByRef WorkingDataset As PELTALINSummaryDataSet, _
		                              ByVal StrataReport As Boolean)
			' The names come from CF_Data's columns, so the grouping is defined over the rows
			' FillCF_DataTable places there.
			Dim groupColumns As New List(Of String)
			Try


				'   Set the grouping columns
				groupColumns.Add(WorkingDataset.CF_Data.StrataColumn.ColumnName)
				groupColumns.Add(WorkingDataset.CF_Data.PlotCountColumn.ColumnName)
				groupColumns.Add(WorkingDataset.CF_Data.RegUnitColumn.ColumnName)
				groupColumns.Add(WorkingDataset.CF_Data.ProjUnitColumn.ColumnName)
				groupColumns.Add(WorkingDataset.CF_Data.MacroplotColumn.ColumnName)

				groupColumns.Add(WorkingDataset.CF_Data.MonStatusOrdColumn.ColumnName)
				groupColumns.Add(WorkingDataset.CF_Data.MonStatusColumn.ColumnName)

				groupColumns.Add(WorkingDataset.CF_Data.NumTranColumn.ColumnName)
				groupColumns.Add(WorkingDataset.CF_Data.NumQuadTranColumn.ColumnName)

				groupColumns.Add(WorkingDataset.CF_Data.TransectColumn.ColumnName)
				groupColumns.Add(WorkingDataset.CF_Data.QuadratColumn.ColumnName)
				groupColumns.Add(WorkingDataset.CF_Data.Spp_GUIDColumn.ColumnName)

				groupColumns.Add(WorkingDataset.CF_Data.ItemColumn.ColumnName)
				groupColumns.Add(WorkingDataset.CF_Data.StatusColumn.ColumnName)
				groupColumns.Add(WorkingDataset.CF_Data.TypeCovColumn.ColumnName)


				'   Fill Data Definition Table
				FillDataDefinition(WorkingDataset)

				'   Fill CF Data Table
				FillCF_DataTable(WorkingDataset)

				' Unlike the SC path, a strata report fills only DataSumCF_Strata and never fills
				' the DataSumCF detail table.
				If StrataReport = False Then
					FillCF_DataSum(WorkingDataset, groupColumns)
				Else
					FillCF_DataSumStrata(WorkingDataset, groupColumns)
				End If


				' The same feet-to-metres factor is applied here, after any aggregation, so
				' averaged heights are converted exactly once.
				If StrataReport = False Then
					If radMetric.Checked Then
						For Each sumRow As PELTALINSummaryDataSet.DataSumCFRow In WorkingDataset.DataSumCF.Rows
							If Not sumRow.IsHeightNull Then sumRow.Height = sumRow.Height * 0.3048
						Next
					End If
				Else
					If radMetric.Checked Then
						For Each sumRow As PELTALINSummaryDataSet.DataSumCF_StrataRow In WorkingDataset.DataSumCF_Strata.Rows
							If Not sumRow.IsHeightNull Then sumRow.Height = sumRow.Height * 0.3048
						Next
					End If
				End If
			Catch ex As Exception
				' As in the SC path, the error is logged without rethrowing, so the caller cannot
				' tell a partly filled summary from a complete one.
				ExceptionHandling.LogExceptionInFunction(ex, False)
			End Try

		End Sub

#End Region

	End Class
End Namespace
