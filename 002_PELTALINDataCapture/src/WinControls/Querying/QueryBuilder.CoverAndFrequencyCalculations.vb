' Adds derived Cover and Frequency columns to the query builder's result table, as percentages
' worked out from columns the user picks in the cover and frequency group boxes. CoverCalculations
' first checks that each chosen field is a column of the table. It then either groups
' transect-and-point rows through CalcCoverByPoints into hit counts and divides those, or divides
' the chosen field on each row directly. FrequencyCalculations divides a chosen count by a
' subsample value in the same way. Both build a result with the same schema, keeping all rows or
' only rows that got a value, depending on the group-by selections.
Imports System.Linq
Imports PELTALIN.DataCapture.DBAccess
Imports System.Text
Imports PELTALIN.DataCapture.Utilities
Imports PELTALIN.DataCapture.WinControls.IdentificationHelperModule.NameManagement
Imports PELTALIN.DataCapture.WinControls.Dialogs

Namespace WinControls.Querying
Partial Public Class QueryBuilder
    Inherits System.Windows.Forms.UserControl

#Region " Calculations of hits, Frequency and Cover "


#Region " Cover Calculations "

    ''' <summary>
    ''' Adds columns to tempTable itself before building the result. If a chosen field is missing,
    ''' it shows a message and returns tempTable unchanged. On an exception it logs the error, and
    ''' because the Catch has no Return, the function returns Nothing.
    ''' </summary>
    Private Function CoverCalculations(ByVal tempTable As DataTable) As DataTable
        Try
            Dim groupedTempTable As New DataTable()
            Dim coverTable As New DataTable()
            Dim correctField As Boolean
            Dim FieldOfInterest As String = Nothing
            Dim cover As Double
            Dim groupColumns As New List(Of String)()
            Dim transectFound as boolean=false
            Dim pointFound as boolean=false

            ' An empty selection sets correctField to False and is skipped. A non-empty selection
            ' that matches no column name leaves correctField True, which stops the calculation.
            ' Only the three named combo boxes are checked.
            For Each ctl As Control In Me.gbxCover.Controls
                correctField = True
                If ctl.Name = "cboCoverSubSamp" Or ctl.Name = "cboCoverMA1" Or ctl.Name = "cboCoverField" Then
                    For Each column As DataColumn In tempTable.Columns
                        If ctl.Text = "" Then
                            correctField = False
                        ElseIf (ctl.Text <> "") Then
                            If ctl.Text = column.ColumnName Then
                                correctField = False
                                Exit For
                            End If
                        End If
                    Next
                    If correctField = True Then
                        MsgBox("Field '" & ctl.Text & "' is not in the query builder table." & Space(5), MsgBoxStyle.Exclamation, "Query Builder Error")
                        Return tempTable
                    End If
                End If
            Next

            ' The point-based path runs only when both list boxes have a selection, the method
            ' value is one of two fixed identifiers, and the table has both a TRANSECT and a POINT
            ' column, matched without regard to case. Otherwise both flags stay False.
            If lstFilterMethod_Method.SelectedValue IsNot Nothing And lstMethodAttGroupByFields.SelectedValue IsNot Nothing Then
                If (lstFilterMethod_Method.SelectedValue.ToString = "fd8628b4-4527-43c2-9ed2-3add2e8b6e8e" Or lstFilterMethod_Method.SelectedValue.ToString = "7d7a6d92-6054-46d1-a7b3-a2a88b0de762") Then
                    For Each c As DataColumn In tempTable.Columns
                        If c.ColumnName.ToUpper = "TRANSECT" then transectFound = true
                        If c.ColumnName.ToUpper = "POINT" then pointFound = true
                    Next
                End If
            End If
            If transectFound and pointFound then
                ' Columns added without a type hold strings, so hit counts and rounded covers are
                ' stored as text. They are appended after every existing column.
                tempTable.Columns.Add("Total_Hits")
                tempTable.Columns.Add("Unique_Hits")
                tempTable.Columns.Add("Cover")

                ' Takes every column before the second column ahead of RowCount. For example, with
                ' RowCount at index 7, columns 0 to 4 become grouping keys. If there is no
                ' RowCount column, IndexOf gives -1 and the loop adds nothing.
                For i = 0 To tempTable.Columns.IndexOf("RowCount") - 3 'HERE WE ARE CLEARING OUT THE AUXILIARY COLUMNS OF COVERS
                    groupColumns.Add(tempTable.Columns(i).ColumnName)
                Next

                ' The grouped table holds one row per distinct key combination. Only the key
                ' columns and the two hit counts are filled, and every other column stays null.
                groupedTempTable = CalcCoverByPoints(tempTable, groupColumns)
                ' This looks for rows in the temp table (data from group by) where the ID of the subsample data is not null.
                For Each row As DataRow In groupedTempTable.Rows
                    ' cover is declared outside the loop. A row whose subsample value is null or
                    ' non-numeric divides by the last numeric value seen in an earlier row, and gets
                    ' no Cover before any such row. Row order therefore decides each divisor.
                    If cboCoverSubSamp.Text <> "" And cboCoverMA1.Text <> "" Then
                        FieldOfInterest = cboCoverMA1.Text
                        If (Not IsDBNull(row(cboCoverSubSamp.Text))) And IsNumeric(row(cboCoverSubSamp.Text)) Then
                            cover = row(cboCoverSubSamp.Text)
                        End If
                    ElseIf cboCoverSubSamp.Text <> "" Then
                        FieldOfInterest = "None"
                        If (Not IsDBNull(row(cboCoverSubSamp.Text))) And IsNumeric(row(cboCoverSubSamp.Text)) Then
                            cover = row(cboCoverSubSamp.Text)
                        End If
                    End If
                    ' Example: Unique_Hits 12, subsample value 50 and a multiplier column of 1
                    ' give Round(12 / 50 * 1 * 100, 2) = 24. Without a multiplier column the
                    ' result is 12 / 50 * 100 = 24.
                    If cboCoverField.Text <> "" And cboCoverMA1.Text <> "" And FieldOfInterest = cboCoverMA1.Text And cover <> 0 Then
                        If (Not IsDBNull(row("Unique_Hits"))) And IsNumeric(row("Unique_Hits")) And (Not IsDBNull(row(cboCoverMA1.Text))) And IsNumeric(row(cboCoverMA1.Text)) Then
                            row("Cover") = Math.Round((CDbl(row("Unique_Hits")) / cover) * (CDbl(row(cboCoverMA1.Text))) * 100, 2)
                        End If
                    ElseIf cboCoverField.Text <> "" And FieldOfInterest = "None" And cover <> 0 Then
                        If (Not IsDBNull(row("Unique_Hits"))) And IsNumeric(row("Unique_Hits")) Then
                            row("Cover") = Math.Round((CDbl(row("Unique_Hits")) / cover) * 100, 2)
                        End If
                    End If
                Next

                ' Clone copies only the schema. With no method or sample group-by fields and the
                ' species "nothing" option checked, every row is kept. Otherwise only rows that
                ' got a Cover and have no subsample value are kept.
                coverTable = groupedTempTable.Clone
                If Me.lstMethodAttGroupByFields.SelectedItems.Count = 0 And Me.lstSampleAttGroupByFields.SelectedItems.Count = 0 And Me.radSpeciesNothingGroupBy.Checked = True Then
                    For Each row As DataRow In groupedTempTable.Rows
                        coverTable.ImportRow(row)
                    Next
                Else
                    For Each row As DataRow In groupedTempTable.Rows
                        ' In the grouped table, the subsample column is non-null only when it is
                        ' one of the grouping keys, so that is the only case where this test drops
                        ' rows.
                        If (Not IsDBNull(row("Cover"))) And (cboCoverSubSamp.Text = "" OrElse IsDBNull(row(cboCoverSubSamp.Text))) Then
                            coverTable.ImportRow(row)
                        End If
                    Next
                End If

            Else
                tempTable.Columns.Add("Cover")


                ' This looks for rows in the temp table (data from group by) where the ID of the subsample data is not null.
                For Each row As DataRow In tempTable.Rows
                    ' Here cover and FieldOfInterest both change only on a row with a numeric
                    ' subsample value, so both carry over from the last such row.
                    If cboCoverSubSamp.Text <> "" And cboCoverMA1.Text <> "" Then
                        If (Not IsDBNull(row(cboCoverSubSamp.Text))) And IsNumeric(row(cboCoverSubSamp.Text)) Then
                            cover = row(cboCoverSubSamp.Text)
                            FieldOfInterest = cboCoverMA1.Text
                        End If
                    ElseIf cboCoverSubSamp.Text <> "" Then
                        If (Not IsDBNull(row(cboCoverSubSamp.Text))) And IsNumeric(row(cboCoverSubSamp.Text)) Then
                            cover = row(cboCoverSubSamp.Text)
                            FieldOfInterest = "None"
                        End If
                    End If
                    If cboCoverField.Text <> "" And cboCoverMA1.Text <> "" And FieldOfInterest = cboCoverMA1.Text And cover <> 0 Then
                        ' A field named sum_Cover is only divided, not multiplied by 100. For
                        ' example, sum_Cover 150 over a subsample value of 3 with a multiplier of
                        ' 1 gives 50, while another field of 6 over 20 gives 30.
                        If cboCoverField.Text = "sum_Cover" And (Not IsDBNull(row(cboCoverField.Text))) And IsNumeric(row(cboCoverField.Text)) And (Not IsDBNull(row(cboCoverMA1.Text))) And IsNumeric(row(cboCoverMA1.Text)) Then
                            row("Cover") = Math.Round((CDbl(row(cboCoverField.Text)) / cover) * (CDbl(row(cboCoverMA1.Text))), 2)
                        ElseIf (Not IsDBNull(row(cboCoverField.Text))) And IsNumeric(row(cboCoverField.Text)) And (Not IsDBNull(row(cboCoverMA1.Text))) And IsNumeric(row(cboCoverMA1.Text)) Then
                            row("Cover") = Math.Round((CDbl(row(cboCoverField.Text)) / cover) * (CDbl(row(cboCoverMA1.Text))) * 100, 2)
                        End If
                    ElseIf cboCoverField.Text <> "" And FieldOfInterest = "None" And cover <> 0 Then
                        If cboCoverField.Text = "sum_Cover" And (Not IsDBNull(row(cboCoverField.Text))) And IsNumeric(row(cboCoverField.Text)) Then
                            row("Cover") = Math.Round((CDbl(row(cboCoverField.Text)) / cover), 2)
                        ElseIf (Not IsDBNull(row(cboCoverField.Text))) And IsNumeric(row(cboCoverField.Text)) Then
                            row("Cover") = Math.Round((CDbl(row(cboCoverField.Text)) / cover) * 100, 2)
                        End If
                    End If
                Next
                coverTable = tempTable.Clone
                If Me.lstMethodAttGroupByFields.SelectedItems.Count = 0 And Me.lstSampleAttGroupByFields.SelectedItems.Count = 0 And Me.radSpeciesNothingGroupBy.Checked = True Then
                    For Each row As DataRow In tempTable.Rows
                        coverTable.ImportRow(row)
                    Next
                Else
                    For Each row As DataRow In tempTable.Rows
                        If (Not IsDBNull(row("Cover"))) And (cboCoverSubSamp.Text = "" OrElse IsDBNull(row(cboCoverSubSamp.Text))) Then
                            coverTable.ImportRow(row)
                        End If
                    Next
                End If
            End If
            Return coverTable

        Catch ex As Exception
            ErrorModule.ExceptionHandling.LogExceptionInFunction(ex, False)
        End Try
    End Function

#Region " CalcCoverByPoints"

    ''' <summary>
    ''' Sorts the rows by the grouping columns and then merges each run of rows with equal keys into
    ''' one output row. Unique_Hits counts the rows in the run that have a RowCount, and Total_Hits
    ''' sums those RowCounts. On an exception it logs the error and returns Nothing.
    ''' </summary>
    Private Function CalcCoverByPoints(tempTable As DataTable, groupColumns As List(Of String)) As DataTable

        Try
            ' Create and populate a DataView with the sorted values we want
            Dim sortExpression As New Text.StringBuilder()
            Dim sameNode As Boolean = False
            Dim row As DataRow
            Dim unique As Integer
            Dim value As Integer
            Dim sortedTable As DataTable
            Dim dv As DataView
            Dim tempGroupTable As New DataTable()

            ' Builds a DataView sort string such as "TRANSECT ASC, POINT ASC, sum_NumSubsamples
            ' DESC". Only sum_NumSubsamples sorts descending.
            For Each column As String In groupColumns
                If sortExpression.Length > 0 Then
                    sortExpression.Append(", ")
                End If
                sortExpression.Append(column)
                If column <> "sum_NumSubsamples" Then
                    sortExpression.Append(" ASC")
                Else : sortExpression.Append(" DESC")
                End If
            Next
            ' Sets the sort on the caller's table's DefaultView, where it stays afterwards.
            ' ToTable copies the rows in that order, so equal keys become adjacent.
            tempTable.DefaultView.Sort = sortExpression.ToString()
            dv = tempTable.DefaultView
            sortedTable = dv.ToTable()
            tempGroupTable = sortedTable.Clone()
            ' row is the output row being filled for the current run, and it is Nothing only
            ' before the first input row. A key change closes the current run by writing its
            ' counts and adding it, then starts a new run.
            For Each sortRow As DataRow In sortedTable.Rows
                sameNode = False
                If row IsNot Nothing Then
                    sameNode = True
                    For Each column As String In groupColumns
                        ' Every grouping column must match for the row to stay in the same run,
                        ' and the first difference ends the comparison.
                        sameNode = CompareColumnValues(sortRow(column), row(column))
                        If sameNode = False Then
                            Exit For
                        End If
                    Next
                    If sameNode = False Then
                        row("Unique_Hits") = unique
                        row("Total_Hits") = value
                        tempGroupTable.Rows.Add(row)
                    End If
                End If
                If sameNode = False Then
                    ' The new run copies key values from its first input row. Null keys are left
                    ' unset, which means DBNull.
                    row = tempGroupTable.NewRow()
                    For Each column As String In groupColumns
                        If Not IsDBNull(sortRow(column)) Then
                            row(column) = sortRow(column)
                        End If
                    Next
                    unique = 0
                    value = 0
                End If
                ' Example: a run whose RowCounts are 2, null and 5 gives Unique_Hits 2 and
                ' Total_Hits 7.
                If Not sortRow.IsNull("RowCount") Then
                    unique = unique + 1
                    value = value + CInt(sortRow("RowCount"))
                End If
            Next
            ' Adds the last open run, which no key change ever closed. An empty input leaves row
            ' as Nothing and returns an empty table with the sorted schema.
            If row IsNot Nothing Then
                row("Unique_Hits") = unique
                row("Total_Hits") = value
                tempGroupTable.Rows.Add(row)
            End If
            Return tempGroupTable

        Catch ex As Exception
            ErrorModule.ExceptionHandling.LogExceptionInFunction(ex, False)
        End Try

    End Function

#End Region

#End Region

#Region " Frequency Calculations "

    ''' <summary>
    ''' Checks the two chosen fields the same way CoverCalculations does. It then sets Frequency to
    ''' the field value over the subsample value, times 100, and filters the rows with the same
    ''' group-by rule. On an exception it logs the error and returns Nothing.
    ''' </summary>
    Private Function FrequencyCalculations(ByVal tempTable As DataTable) As DataTable

        Try
            Dim correctField As Boolean
            Dim subsamples As Double
            Dim frequencyTable As New DataTable()

            For Each ctl As Control In Me.gbxFrequency.Controls
                correctField = True
                If ctl.Name = "cboFrequencySubSamp" Or ctl.Name = "cboFrequencyField" Then
                    For Each column As DataColumn In tempTable.Columns
                        If ctl.Text = "" Then
                            correctField = False
                        ElseIf ctl.Text <> "" Then
                            If ctl.Text = column.ColumnName Then
                                correctField = False
                                Exit For
                            End If
                        End If
                    Next
                    If correctField = True Then
                        MsgBox("Field '" & ctl.Text & "' is not in the query builder table." & Space(5), MsgBoxStyle.Exclamation, "Query Builder Error")
                        Return tempTable
                    End If
                End If
            Next

            ' Added as a string column at the end of tempTable, which is changed in place.
            tempTable.Columns.Add("Frequency")

            ' subsamples starts at 0 and keeps the last numeric subsample value seen. Rows before
            ' the first such value therefore get no Frequency.
            For Each row As DataRow In tempTable.Rows
                If Me.cboFrequencySubSamp.Text <> "" Then
                    If (Not IsDBNull(row(cboFrequencySubSamp.Text))) And IsNumeric(row(cboFrequencySubSamp.Text)) Then
                        subsamples = row(cboFrequencySubSamp.Text)
                    End If
                End If
                If Me.cboFrequencyField.Text <> "" Then
                    If (Not IsDBNull(row(cboFrequencyField.Text))) And IsNumeric(row(cboFrequencyField.Text)) And subsamples <> 0 Then
                        ' Example: a field value of 3 with 12 subsamples gives Round(3 / 12 * 100,
                        ' 2) = 25.
                        row("Frequency") = Math.Round(((CDbl(row(cboFrequencyField.Text))) / subsamples) * 100, 2)
                    End If
                End If
            Next

            frequencyTable = tempTable.Clone
            ' With no group-by fields and the "nothing" option checked, every row is kept.
            ' Otherwise a row is kept only if it has a Frequency and its subsample value is null,
            ' or no subsample field is chosen.
            If Me.lstMethodAttGroupByFields.SelectedItems.Count = 0 And Me.lstSampleAttGroupByFields.SelectedItems.Count = 0 And Me.radSpeciesNothingGroupBy.Checked = True Then
                For Each row As DataRow In tempTable.Rows
                    frequencyTable.ImportRow(row)
                Next
            Else
                For Each row As DataRow In tempTable.Rows
                    If (Not IsDBNull(row("Frequency"))) And (Me.cboFrequencySubSamp.Text = "" OrElse IsDBNull(row(Me.cboFrequencySubSamp.Text))) Then
                        frequencyTable.ImportRow(row)
                    End If
                Next
            End If

            Return frequencyTable

        Catch ex As Exception
            ErrorModule.ExceptionHandling.LogExceptionInFunction(ex, False)
        End Try

    End Function

#End Region

#End Region

End Class
End Namespace
