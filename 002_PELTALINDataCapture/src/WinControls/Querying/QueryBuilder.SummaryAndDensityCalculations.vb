' Fills the density, cover, frequency and basal-area column pickers of the query builder from a
' result table's numeric columns, then runs the checked summary calculations over that table.
' PopulateCalcComboBoxes sorts the columns into three kinds of list: names starting with SUM_,
' other numeric names, and every numeric name. SummaryCalculations passes the table through each
' checked calculation in turn, and each step takes the previous step's output, so the pickers must
' be filled and chosen before it runs. DensityCalculations reads the picked column names back as
' text, checks them against the table, adds a density column and can filter rows by the grouping
' choices.
#Region "Imports Statements"

Imports PELTALIN.DataCapture.ComponentsModule
Imports PELTALIN.ErrorModule.ExceptionHandling

Imports System.Math
Imports System.Windows.Forms

Imports PELTALIN.DataCapture.WinControls.SamplingUnits

Imports PELTALIN.DataCapture.DataModule.DataAccess.Enums.Querying
Imports PELTALIN.DataCapture.DataModule.DataAccess.Definitions.Querying

#End Region

Namespace WinControls.Querying
Partial Public Class QueryBuilder
    Inherits System.Windows.Forms.UserControl

#Region " Fields "

#End Region

#Region " Populate Comboboxes "

    ''' <summary>
    ''' Populate the Calculation Comboboxes
    ''' </summary>
    Private Sub PopulateCalcComboBoxes(ByVal tempTable As DataTable)

        ' Each group below clears its pickers before adding to them, so calling this again with a
        ' new table replaces the column names instead of appending to them.
        Try
            Me.cboDensityArea.Items.Clear()
            Me.cboDensityMA1.Items.Clear()
            Me.cboDensityCount.Items.Clear()
            For Each col As DataColumn In tempTable.Columns
                ' A column counts as numeric only when its type name is exactly Decimal, Double,
                ' Int32 or Int64, so types such as Int16 or Single never appear in any picker. The
                ' name must also be longer than four characters and start with SUM_ in any case:
                ' "Sum_plots" qualifies, but "SUM_" alone does not.
                If (col.DataType.ToString = "System.Decimal" Or col.DataType.ToString = "System.Double" Or col.DataType.ToString = "System.Int32" Or col.DataType.ToString = "System.Int64") And col.ColumnName.Length > 4 Then
                    'Get multicount columns
                    If col.ColumnName.ToUpper().Substring(0, 4) = "SUM_" Then
                        Me.cboDensityArea.Items.Add(col.ColumnName)
                    End If
                End If
            Next
            For Each col As DataColumn In tempTable.Columns
                If col.DataType.ToString = "System.Decimal" Or col.DataType.ToString = "System.Double" Or col.DataType.ToString = "System.Int32" Or col.DataType.ToString = "System.Int64" Then
                    ' The length test keeps Substring(0, 4) from throwing. Numeric names shorter
                    ' than four characters are left out of this picker, and names of four or more
                    ' characters that do not start with SUM_ go in.
                    If col.ColumnName.Length >= 4 Then
                        If col.ColumnName.ToUpper().Substring(0, 4) <> "SUM_" Then
                            Me.cboDensityMA1.Items.Add(col.ColumnName)
                        End If
                    End If
                End If
            Next
            ' This picker takes every numeric column, SUM_ ones included, so a name can appear
            ' both here and in one of the two filtered pickers.
            For Each col As DataColumn In tempTable.Columns
                If col.DataType.ToString = "System.Decimal" Or col.DataType.ToString = "System.Double" Or col.DataType.ToString = "System.Int32" Or col.DataType.ToString = "System.Int64" Then
                    Me.cboDensityCount.Items.Add(col.ColumnName)
                End If
            Next
            ' The cover pickers use the same three filters as the density pickers.
            Me.cboCoverSubSamp.Items.Clear()
            Me.cboCoverMA1.Items.Clear()
            Me.cboCoverField.Items.Clear()
            For Each col As DataColumn In tempTable.Columns
                If (col.DataType.ToString = "System.Decimal" Or col.DataType.ToString = "System.Double" Or col.DataType.ToString = "System.Int32" Or col.DataType.ToString = "System.Int64") And col.ColumnName.Length > 4 Then
                    'Get multicount columns
                    If col.ColumnName.ToUpper().Substring(0, 4) = "SUM_" Then
                        Me.cboCoverSubSamp.Items.Add(col.ColumnName)
                    End If
                End If
            Next
            For Each col As DataColumn In tempTable.Columns
                If col.DataType.ToString = "System.Decimal" Or col.DataType.ToString = "System.Double" Or col.DataType.ToString = "System.Int32" Or col.DataType.ToString = "System.Int64" Then
                    If col.ColumnName.Length >= 4 Then
                        If col.ColumnName.ToUpper().Substring(0, 4) <> "SUM_" Then
                            Me.cboCoverMA1.Items.Add(col.ColumnName)
                        End If
                    End If
                End If
            Next
            For Each col As DataColumn In tempTable.Columns
                ' A column named exactly sum_Cover is listed even when its type is not one of the
                ' four numeric types, and the name match is case-sensitive.
                If col.DataType.ToString = "System.Decimal" Or col.DataType.ToString = "System.Double" Or col.DataType.ToString = "System.Int32" Or col.DataType.ToString = "System.Int64" Or col.ColumnName = "sum_Cover" Then
                    Me.cboCoverField.Items.Add(col.ColumnName)
                End If
            Next

            ' Frequency has no multiplier picker, only the SUM_ list and the all-numeric list.
            Me.cboFrequencySubSamp.Items.Clear()
            Me.cboFrequencyField.Items.Clear()
            For Each col As DataColumn In tempTable.Columns
                If (col.DataType.ToString = "System.Decimal" Or col.DataType.ToString = "System.Double" Or col.DataType.ToString = "System.Int32" Or col.DataType.ToString = "System.Int64") And col.ColumnName.Length > 4 Then
                    'Get multicount columns
                    If col.ColumnName.ToUpper().Substring(0, 4) = "SUM_" Then
                        Me.cboFrequencySubSamp.Items.Add(col.ColumnName)
                    End If
                End If
            Next
            For Each col As DataColumn In tempTable.Columns
                If col.DataType.ToString = "System.Decimal" Or col.DataType.ToString = "System.Double" Or col.DataType.ToString = "System.Int32" Or col.DataType.ToString = "System.Int64" Then
                    Me.cboFrequencyField.Items.Add(col.ColumnName)
                End If
            Next
            ' Basal area repeats the density filters for its plot-area, multiplier and field
            ' pickers.
            Me.cboBasalAreaPlotArea.Items.Clear()
            Me.cboBasalAreaMA1.Items.Clear()
            Me.cboBasalAreaField.Items.Clear()
            For Each col As DataColumn In tempTable.Columns
                If (col.DataType.ToString = "System.Decimal" Or col.DataType.ToString = "System.Double" Or col.DataType.ToString = "System.Int32" Or col.DataType.ToString = "System.Int64") And col.ColumnName.Length > 4 Then
                    'Get multicount columns
                    If col.ColumnName.ToUpper().Substring(0, 4) = "SUM_" Then
                        Me.cboBasalAreaPlotArea.Items.Add(col.ColumnName)
                    End If
                End If
            Next
            For Each col As DataColumn In tempTable.Columns
                If col.DataType.ToString = "System.Decimal" Or col.DataType.ToString = "System.Double" Or col.DataType.ToString = "System.Int32" Or col.DataType.ToString = "System.Int64" Then
                    If col.ColumnName.Length >= 4 Then
                        If col.ColumnName.ToUpper().Substring(0, 4) <> "SUM_" Then
                            Me.cboBasalAreaMA1.Items.Add(col.ColumnName)
                        End If
                    End If
                End If
            Next
            For Each col As DataColumn In tempTable.Columns
                If col.DataType.ToString = "System.Decimal" Or col.DataType.ToString = "System.Double" Or col.DataType.ToString = "System.Int32" Or col.DataType.ToString = "System.Int64" Then
                    Me.cboBasalAreaField.Items.Add(col.ColumnName)
                End If
            Next

        Catch ex As Exception
            ' A failure is logged, and the pickers keep whatever was added before it.
            PELTALIN.ErrorModule.ExceptionHandling.LogExceptionInFunction(ex, False)
        End Try

    End Sub

#End Region

#Region " Summary Calculations "

    ''' <summary>
    ''' Carry out summary calculations
    ''' </summary>
    Private Function SummaryCalculations(ByVal tempTable As DataTable) As DataTable

        Dim summaryTable As New DataTable

        Try
            ' Nothing is calculated until the control has finished loading; until then the table
            ' is returned unchanged.
            If _IsLoaded Then
                ' The order is fixed: density, cover, frequency, basal area. Each calculation
                ' receives the table the previous one returned, so a later step sees any columns
                ' added or rows dropped by an earlier step.
                If Me.cbxDensityCalculation.Checked Then
                    tempTable = DensityCalculations(tempTable)
                End If
                If Me.cbxCoverCalculation.Checked Then
                    tempTable = CoverCalculations(tempTable)
                End If
                If Me.cbxFrequencyCalculation.Checked Then
                    tempTable = FrequencyCalculations(tempTable)
                End If
                If Me.cbxBasalAreaCalculation.Checked Then
                    tempTable = BasalAreaCalculations(tempTable)
                End If
            End If
            Return tempTable
        Catch ex As Exception
            ' After logging, execution falls off the end of the function, so the caller receives
            ' Nothing instead of a table.
            PELTALIN.ErrorModule.ExceptionHandling.LogExceptionInFunction(ex, False)
        End Try

    End Function

#Region " Density Calculation "

    Private Function DensityCalculations(ByVal tempTable As DataTable) As DataTable

        Dim summaryTable As New DataTable
        Dim calcfieldname As String
        Dim conversion As Double
        Dim s As Boolean
        Dim eausize As Double

        Try
            ' Checks that each chosen density column name exists in the table. s starts True for
            ' each control and becomes False when the text is empty or matches a column, so empty
            ' picks pass this check.
            For Each cntrl As Control In Me.gbxDensity.Controls
                s = True
                If cntrl.Name = "cboDensityArea" Or cntrl.Name = "cboDensityMA1" Or cntrl.Name = "cboDensityCount" Then
                    For Each col As DataColumn In tempTable.Columns
                        If cntrl.Text = "" Then
                            s = False
                        ElseIf cntrl.Text <> "" Then
                            If cntrl.Text = col.ColumnName Then
                                s = False
                                Exit For
                            End If
                        End If
                    Next
                    ' A typed name that matches no column stops the calculation and returns the
                    ' input table without a density column.
                    If s Then
                        MsgBox("Field '" & cntrl.Text & "' is not in the query builder table.     ", MsgBoxStyle.Exclamation, "Query Builder Error")
                        Return tempTable
                    End If
                End If
            Next

            ' Indices 0 to 3 write to Density_acres and indices 4 to 7 to Density_hectares, each
            ' with a fixed factor. Any other index, including -1 when the user typed a value,
            ' parses the picker text as the factor and writes to Density.
            If Me.cboDensityConversion.SelectedIndex = 0 Then
                conversion = 43560
                calcfieldname = "Density_acres"
            ElseIf Me.cboDensityConversion.SelectedIndex = 1 Then
                conversion = 4046.85642
                calcfieldname = "Density_acres"
            ElseIf Me.cboDensityConversion.SelectedIndex = 2 Then
                conversion = 1
                calcfieldname = "Density_acres"
            ElseIf Me.cboDensityConversion.SelectedIndex = 3 Then
                conversion = 0.404685642
                calcfieldname = "Density_acres"
            ElseIf Me.cboDensityConversion.SelectedIndex = 4 Then
                conversion = 10000
                calcfieldname = "Density_hectares"
            ElseIf Me.cboDensityConversion.SelectedIndex = 5 Then
                conversion = 107639.104
                calcfieldname = "Density_hectares"
            ElseIf Me.cboDensityConversion.SelectedIndex = 6 Then
                conversion = 1
                calcfieldname = "Density_hectares"
            ElseIf Me.cboDensityConversion.SelectedIndex = 7 Then
                conversion = 2.47105381
                calcfieldname = "Density_hectares"
            Else
                ' Non-numeric text throws FormatException here, which the first handler below
                ' catches.
                conversion = Double.Parse(Me.cboDensityConversion.Text)
                calcfieldname = "Density"
            End If
            ' Columns.Add with only a name creates a String column, so the rounded results are
            ' stored as text. If the table already has a column with that name, Add throws and the
            ' general handler logs it.
            tempTable.Columns.Add(calcfieldname)

            Dim eaufield As String
            ' For each row, the area cell sets eausize and, through eaufield, decides which
            ' formula applies. When the area cell is null or non-numeric, both keep their values
            ' from the previous row.
            For Each row As DataRow In tempTable.Rows
                If Me.cboDensityArea.Text <> "" And Me.cboDensityMA1.Text <> "" Then
                    If IsDBNull(row(Me.cboDensityArea.Text)) = False And IsNumeric(row(Me.cboDensityArea.Text)) Then
                        eausize = CDbl(row(Me.cboDensityArea.Text))
                        eaufield = Me.cboDensityMA1.Text
                    End If
                ElseIf Me.cboDensityArea.Text <> "" Then
                    If IsDBNull(row(Me.cboDensityArea.Text)) = False And IsNumeric(row(Me.cboDensityArea.Text)) Then
                        eausize = CDbl(row(Me.cboDensityArea.Text))
                        eaufield = "None"
                    End If
                End If
                ' With a multiplier column, density = count / (area × multiplier) × conversion,
                ' rounded to two places. Example: count 12, area 0.5, multiplier 4 and factor
                ' 10000 give 12 / 2 × 10000 = 60000.
                If Me.cboDensityCount.Text <> "" And Me.cboDensityMA1.Text <> "" And eaufield = Me.cboDensityMA1.Text Then
                    ' A zero or negative area or factor leaves the cell DBNull, which avoids
                    ' dividing by zero.
                    If IsDBNull(row(Me.cboDensityCount.Text)) = False And IsNumeric(row(Me.cboDensityCount.Text)) And IsDBNull(row(Me.cboDensityMA1.Text)) = False And IsNumeric(row(Me.cboDensityMA1.Text)) And eausize > 0 And conversion > 0 Then
                        row(calcfieldname) = System.Math.Round(CDbl(row(Me.cboDensityCount.Text)) / (eausize * CDbl(row(Me.cboDensityMA1.Text))) * conversion, 2)
                    End If
                ElseIf Me.cboDensityCount.Text <> "" And eaufield = "None" Then
                    If IsDBNull(row(Me.cboDensityCount.Text)) = False And IsNumeric(row(Me.cboDensityCount.Text)) And eausize > 0 And conversion > 0 Then
                        row(calcfieldname) = System.Math.Round(CDbl(row(Me.cboDensityCount.Text)) / eausize * conversion, 2)
                    End If
                End If
            Next

            ' Clone copies only the schema, including the new density column, so the rows have to
            ' be imported below.
            summaryTable = tempTable.Clone
            ' With no grouping fields selected and the no-grouping species option checked, every
            ' row is kept.
            If Me.lstMethodAttGroupByFields.SelectedItems.Count = 0 And Me.lstSampleAttGroupByFields.SelectedItems.Count = 0 And Me.radSpeciesNothingGroupBy.Checked = True Then
                For Each row As DataRow In tempTable.Rows
                    summaryTable.ImportRow(row)
                Next
            Else
                ' Otherwise only rows that received a density value and have a null area cell are
                ' kept. Such rows got their density from an area carried forward from an earlier
                ' row.
                For Each row As DataRow In tempTable.Rows
                    If IsDBNull(row(calcfieldname)) = False AndAlso IsDBNull(row(Me.cboDensityArea.Text)) = True Then
                        summaryTable.ImportRow(row)
                    End If
                Next
            End If
            Return summaryTable

        Catch ex As System.FormatException
            ' summaryTable is still the empty table created at the start, because the parse fails
            ' before the clone, so the caller gets a table with no columns.
            MsgBox("Conversion Factor is Not a Valid Number.     ", MsgBoxStyle.Exclamation, "Query Builder Error")
            Return summaryTable
        Catch ex As Exception
            ' Any other error is logged, and the function then returns Nothing.
            PELTALIN.ErrorModule.ExceptionHandling.LogExceptionInFunction(ex, False)
        End Try

    End Function

#End Region


#End Region

End Class
End Namespace
