Imports System.Text

Imports PELTALIN.ClassLibrary
Imports PELTALIN.ClassLibrary.PELTALINExtensions
Imports PELTALIN.ErrorModule.ExceptionHandling
Imports PELTALIN.DataAccessModule.PELTALINDataAccess

Namespace WinControls.Analysis
	Partial Public Class Analysis_Builder
		Inherits PELTALIN.ClassLibrary.WinControls.AbstractBuilderControl

#Region "Constants"

		' e_DBH is declared in Analysis_Builder.vb only (it was repeated here).

#End Region


#Region "Methods"

		''' <summary>
		''' Builds one DataSumTD_Temp row per distinct combination of groupColumns values in
		''' TDTree_Data. It works in one pass over the sorted rows, so each group must be a
		''' contiguous run. If TDTree_Data is empty, no row is added.
		''' </summary>
		Private Sub FillTDTree_DataSum(ByRef WorkingDataset As PELTALIN.DataAccessModule.PELTALINDataAccess.PELTALINSummaryDataSet, groupColumns As List(Of String))
			Try
				' Create a StringBuilder for constructing the sort expression 
				Dim sortExpression As StringBuilder = New StringBuilder()

				' Stays Nothing until the first data row, which is how the loop knows no group is
				' open yet.
				Dim summaryRow As PELTALINSummaryDataSet.DataSumTD_TempRow = Nothing
				Dim compareResult As Boolean = False

				'running sums for the current group
				Dim matureEquivs As Double
				Dim snagAllDeadOfCount As Double
				Dim treeBA As Double
				Dim quadMeanDiameter As Double
				Dim tfQMDpresent As Double
				Dim htSubfrac As Double
				Dim htTimesSFpresent As Double
				Dim liveCBHt_Sum_Subfrac As Double
				Dim liveCbht_Sum_SubFrac_Times_Cnt As Double
				Dim crFuBHtSubfracSum As Double
				Dim crFuBHt_Sum_Subfrac_Times_Cnt As Double
				Dim crwnScorchPctSubfracSum As Double
				Dim crwnScorchPctSum_Subfrac_Times_Cnt As Double
				Dim crwnScorchHtSubfracSum As Double
				Dim crwnScorchHtSum_Subfrac_Times_Cnt As Double
				Dim crwnCharHtSubfracSum As Double
				Dim crwnCharHtSum_SubFrac_Times_Cnt As Double
				Dim plotSize As Double
				Dim snagPlotSize As Double

				For Each field As String In groupColumns
					If sortExpression.Length > 0 Then sortExpression.Append(", ")

					sortExpression.Append(field)
					sortExpression.Append(" ASC")
				Next

				'sort the DataView based on the grouping fields
				WorkingDataset.TDTree_Data.DefaultView.Sort = sortExpression.ToString()
				' Setting Sort changes the DefaultView of the caller's table, and that sort stays
				' in place after this method returns.
				Dim dvPlotColl As DataView = WorkingDataset.TDTree_Data.DefaultView
				' ToTable copies the rows in view order. Iterating the table itself would ignore
				' the sort and split groups.
				Dim sortedTreeData As DataTable = dvPlotColl.ToTable()

				'loop through each row
				For Each currentRow As DataRow In sortedTreeData.Rows

					' Reset per row so that the first row, with no open group, also falls through
					' to start a new group.
					compareResult = False

					'compare each row with the previous row
					If Not (summaryRow Is Nothing) Then
						compareResult = True
						'compare each field in the grouping fields list with 'summaryRow' 
						'if any are different don't add to current summaryRow
						For Each attributeToCompare As String In groupColumns
							compareResult = CompareColumnValues(currentRow(attributeToCompare), summaryRow(attributeToCompare))
							'if a difference has been found break out of the loop
							If Not (compareResult) Then Exit For
						Next
						'compareResult can only be true if the two rows are the same
						If Not (compareResult) Then

							'if on a difference in grouping fields then add the summaryRow to the dataset
							'before continuing
							summaryRow.TreePlotSize = plotSize
							' Without a macro plot size the group gets PlotCountTree 0, and Mature
							' and BA stay unset instead of dividing by zero.
							If plotSize = 0 Then
								summaryRow.PlotCountTree = 0
							Else
								summaryRow.Mature = matureEquivs / plotSize
								If tfQMDpresent > 0 Then summaryRow.BA = treeBA / plotSize
								' BA is forced to 0 when no live tree was counted, even if DBH
								' values were summed.
								If matureEquivs = 0 Then summaryRow.BA = 0
								summaryRow.PlotCountTree = 1
							End If
							If (snagPlotSize = 0) Then
							Else
								summaryRow.Snag = snagAllDeadOfCount / snagPlotSize
							End If
							' QMD is skipped only for a sized plot with no live count. With
							' plotSize 0 it is still computed.
							If ((plotSize > 0) And (matureEquivs = 0)) Then
							Else
								' QMD is the square root of the weighted mean DBH squared.
								' Example: DBH 10 and 20, each with SubFrac 1, gives (100+400)/2 =
								' 250, so QMD is about 15.81.
								If (tfQMDpresent > 0) Then summaryRow.QMD = (Math.Pow((quadMeanDiameter / tfQMDpresent), (1 / 2)))
								summaryRow.DBh2Sum = quadMeanDiameter
								summaryRow.DBh2SumCount = tfQMDpresent
							End If
							If htTimesSFpresent = 0 Then
							Else
								' Weighted mean height. Example: Ht 50 with SubFrac 1 and Ht 80
								' with SubFrac 0.5 gives (50+160)/(1+2) = 70.
								summaryRow.Height = htSubfrac / htTimesSFpresent
							End If
							If (liveCBHt_Sum_Subfrac = 0) Then
							Else
								summaryRow.LiCrBHt = liveCbht_Sum_SubFrac_Times_Cnt / liveCBHt_Sum_Subfrac
							End If
							If crFuBHtSubfracSum = 0 Then
							Else
								summaryRow.CrFuBHt = crFuBHt_Sum_Subfrac_Times_Cnt / crFuBHtSubfracSum
							End If
							If crwnScorchPctSubfracSum = 0 Then
							Else
								summaryRow.CrScPct = crwnScorchPctSum_Subfrac_Times_Cnt / crwnScorchPctSubfracSum
							End If
							If crwnScorchHtSubfracSum = 0 Then
							Else
								summaryRow.ScorchHt = crwnScorchHtSum_Subfrac_Times_Cnt / crwnScorchHtSubfracSum
							End If
							If crwnCharHtSubfracSum = 0 Then
							Else
								summaryRow.CharHt = crwnCharHtSum_SubFrac_Times_Cnt / crwnCharHtSubfracSum
							End If
							' The same close-out steps are repeated after the loop for the last
							' group, so any change here must be made there too.
							WorkingDataset.DataSumTD_Temp.AddDataSumTD_TempRow(summaryRow)
						End If
					End If

					If Not (compareResult) Then
						'if a difference has been found, or this is the first row, then create a new summaryRow
						'the first time through this function this code will be executed because summaryRow is set to nothing.
						'if a difference is found of the grouping attributes in the loop above then we create a 
						'new summaryRow and set the values in that instance just like we are doing when we are looping through
						'the first time
						summaryRow = WorkingDataset.DataSumTD_Temp.NewDataSumTD_TempRow

						'set the attributes from the GP from the currentRow
						For Each attributeName As String In groupColumns
							' A DBNull group value is left unset on the summary row.
							If Not IsDBNull(currentRow(attributeName)) Then
								'currentRow must be a DataRow (vs DataRowView)
								summaryRow(attributeName) = currentRow(attributeName)
							End If
						Next
						'initialize the temporary variables
						matureEquivs = 0
						snagAllDeadOfCount = 0
						treeBA = 0
						quadMeanDiameter = 0
						tfQMDpresent = 0
						htSubfrac = 0
						htTimesSFpresent = 0
						liveCBHt_Sum_Subfrac = 0
						liveCbht_Sum_SubFrac_Times_Cnt = 0
						crFuBHt_Sum_Subfrac_Times_Cnt = 0
						crFuBHtSubfracSum = 0
						crwnScorchPctSum_Subfrac_Times_Cnt = 0
						crwnScorchPctSubfracSum = 0
						crwnScorchHtSum_Subfrac_Times_Cnt = 0
						crwnScorchHtSubfracSum = 0
						crwnCharHtSum_SubFrac_Times_Cnt = 0
						crwnCharHtSubfracSum = 0


						' Plot sizes are read from the first row of each group only. Later rows in
						' the group do not change them.
						If currentRow.IsNull("MacroPlotSize") Then
							plotSize = 0
						Else
							plotSize = CDbl(currentRow("MacroPlotSize"))
						End If
						If currentRow.IsNull("SnagPlotSize") Then
							snagPlotSize = 0
						Else
							snagPlotSize = CDbl(currentRow("SnagPlotSize"))
						End If

					End If

					'IF NOT IsNull('Species&status&SubFrac&CrwnCl' OR NOT IsNull('Species&status&SubFrac') 
					'AND NOT IsNullStatus=Live
					If Not currentRow.IsNull("Species") And Not currentRow.IsNull("Status") And Not currentRow.IsNull("SubFrac") And Not currentRow.IsNull("CrwnCl") Then
						' A live tree is any status other than D, unless the crown class is BBD or
						' CUS. Live BBD or CUS rows are counted in neither sum.
						If Not CStr(currentRow("Status")) = "D" And Not CStr(currentRow("CrwnCl")) = "BBD" And Not CStr(currentRow("CrwnCl")) = "CUS" Then
							' Each tree is weighted by 1/SubFrac. For example, SubFrac 0.25 counts
							' as 4 trees.
							matureEquivs += (1 / CDbl(currentRow("SubFrac")))
						ElseIf (CStr(currentRow("Status")) = "D") And currentRow.IsNull("CrwnCl") Then
							snagAllDeadOfCount += (1 / CDbl(currentRow("SubFrac")))

						ElseIf Not CStr(currentRow("CrwnCl")) = "DD" And Not CStr(currentRow("CrwnCl")) = "BBD" And Not CStr(currentRow("CrwnCl")) = "CUS" And CStr(currentRow("Status")) = "D" Then
							snagAllDeadOfCount += (1 / CDbl(currentRow("SubFrac")))
						End If
					End If
					' Rows with no crown class are split by status alone.
					If Not currentRow.IsNull("Species") And Not currentRow.IsNull("Status") And Not currentRow.IsNull("SubFrac") And currentRow.IsNull("CrwnCl") Then
						If Not CStr(currentRow("Status")) = "D" Then
							matureEquivs += (1 / CDbl(currentRow("SubFrac")))
						ElseIf CStr(currentRow("Status")) = "D" Then
							snagAllDeadOfCount += (1 / CDbl(currentRow("SubFrac")))
						End If
					End If

					' add to sums of numerator and denominator
					' if the denominator is greater than 0 then, the tfDBH2 can calculate the mean dbh.
					If Not currentRow.IsNull(e_DBH) And Not currentRow.IsNull("Status") And Not currentRow.IsNull("SubFrac") Then
						If Not CStr(currentRow("Status")) = "D" Then
							' 0.00545415 converts DBH squared in inches to square feet of basal
							' area. Example: DBH 10 with SubFrac 0.5 gives 100 × 0.00545415 / 0.5
							' = 1.09083.
							treeBA += (CDbl(currentRow(e_DBH)) ^ 2 * 0.00545415 / CDbl(currentRow("SubFrac")))
							quadMeanDiameter += CDbl(currentRow(e_DBH)) ^ 2 / CDbl(currentRow("SubFrac"))
							tfQMDpresent += (1 / CDbl(currentRow("SubFrac")))
						End If
					End If

					If Not currentRow.IsNull("Ht") And Not currentRow.IsNull("Status") And Not currentRow.IsNull("SubFrac") Then
						If Not CStr(currentRow("Status")) = "D" Then
							htSubfrac += (CDbl(currentRow("Ht")) * (1 / CDbl(currentRow("SubFrac"))))
							htTimesSFpresent += (1 / CDbl(currentRow("SubFrac")))
						End If
					End If
					If Not currentRow.IsNull("LiCrBHt") And Not currentRow.IsNull("Status") And Not currentRow.IsNull("SubFrac") Then
						If Not CStr(currentRow("Status")) = "D" Then
							liveCbht_Sum_SubFrac_Times_Cnt += (CDbl(currentRow("LiCrBHt")) * (1 / CDbl(currentRow("SubFrac"))))
							liveCBHt_Sum_Subfrac += (1 / CDbl(currentRow("SubFrac")))
						End If
					End If
					If Not currentRow.IsNull("CrFuBHt") And Not currentRow.IsNull("Status") And Not currentRow.IsNull("SubFrac") Then
						' Unlike height and live crown base, this sum and the scorch and char sums
						' below include dead trees. Status only has to be present.
						crFuBHt_Sum_Subfrac_Times_Cnt += (CDbl(currentRow("CrFuBHt")) * (1 / CDbl(currentRow("SubFrac"))))
						crFuBHtSubfracSum += (1 / CDbl(currentRow("SubFrac")))
					End If
					If Not currentRow.IsNull("CrScPct") And Not currentRow.IsNull("Status") And Not currentRow.IsNull("SubFrac") Then
						crwnScorchPctSum_Subfrac_Times_Cnt += (CDbl(currentRow("CrScPct")) * (1 / CDbl(currentRow("SubFrac"))))
						crwnScorchPctSubfracSum += (1 / CDbl(currentRow("SubFrac")))
					End If
					If Not currentRow.IsNull("ScorchHt") And Not currentRow.IsNull("Status") And Not currentRow.IsNull("SubFrac") Then
						crwnScorchHtSum_Subfrac_Times_Cnt += (CDbl(currentRow("ScorchHt")) * (1 / CDbl(currentRow("SubFrac"))))
						crwnScorchHtSubfracSum += (1 / CDbl(currentRow("SubFrac")))
					End If
					If Not currentRow.IsNull("CharHt") And Not currentRow.IsNull("Status") And Not currentRow.IsNull("SubFrac") Then
						crwnCharHtSum_SubFrac_Times_Cnt += (CDbl(currentRow("CharHt")) * (1 / CDbl(currentRow("SubFrac"))))
						crwnCharHtSubfracSum += (1 / CDbl(currentRow("SubFrac")))
					End If
				Next       'end loop through each row

				' In case its the last record.
				If Not (summaryRow Is Nothing) Then

					summaryRow.TreePlotSize = plotSize
					If plotSize = 0 Then
						summaryRow.PlotCountTree = 0
					Else
						summaryRow.Mature = matureEquivs / plotSize
						If tfQMDpresent > 0 Then summaryRow.BA = treeBA / plotSize
						If matureEquivs = 0 Then summaryRow.BA = 0
						summaryRow.PlotCountTree = 1
					End If
					If (snagPlotSize = 0) Then
					Else
						summaryRow.Snag = snagAllDeadOfCount / snagPlotSize
					End If
					If ((plotSize > 0) And (matureEquivs = 0)) Then
					Else
						If (tfQMDpresent > 0) Then summaryRow.QMD = (Math.Pow((quadMeanDiameter / tfQMDpresent), (1 / 2)))
						summaryRow.DBh2Sum = quadMeanDiameter
						summaryRow.DBh2SumCount = tfQMDpresent
					End If
					If htTimesSFpresent = 0 Then
					Else
						summaryRow.Height = htSubfrac / htTimesSFpresent
					End If
					If (liveCBHt_Sum_Subfrac = 0) Then
					Else
						summaryRow.LiCrBHt = liveCbht_Sum_SubFrac_Times_Cnt / liveCBHt_Sum_Subfrac
					End If
					If crFuBHtSubfracSum = 0 Then
					Else
						summaryRow.CrFuBHt = crFuBHt_Sum_Subfrac_Times_Cnt / crFuBHtSubfracSum
					End If
					If crwnScorchPctSubfracSum = 0 Then
					Else
						summaryRow.CrScPct = crwnScorchPctSum_Subfrac_Times_Cnt / crwnScorchPctSubfracSum
					End If
					If crwnScorchHtSubfracSum = 0 Then
					Else
						summaryRow.ScorchHt = crwnScorchHtSum_Subfrac_Times_Cnt / crwnScorchHtSubfracSum
					End If
					If crwnCharHtSubfracSum = 0 Then
					Else
						summaryRow.CharHt = crwnCharHtSum_SubFrac_Times_Cnt / crwnCharHtSubfracSum
					End If
					WorkingDataset.DataSumTD_Temp.AddDataSumTD_TempRow(summaryRow)
				End If
			Catch ex As Exception
				' Any failure ends the pass, and rows already added to DataSumTD_Temp remain.
				LogExceptionInFunction(ex, False)
			End Try
		End Sub

#End Region

	End Class

End Namespace
