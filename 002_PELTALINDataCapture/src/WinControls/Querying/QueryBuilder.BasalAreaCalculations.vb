Imports PELTALIN.DataCapture.WinControls.Querying
Imports PELTALIN.ErrorModule
Imports PELTALIN.DataAccessModule

Namespace WinControls.Querying
Partial Public Class QueryBuilder
    Inherits System.Windows.Forms.UserControl

#Region "Multiple Sample GroupBy Control Methods"

#Region "Basal Area calculations"
    'This function calculates the basal area for each tree record in the table.  For each record a calulated field is added in the table
    Private Function BasalAreaCalculations(ByVal tempTable As DataTable) As DataTable

        'Create variables to store user selection
        Dim area As Double
        Dim MA1Value As Double
        Dim tempString As String
        Dim basalAreaFieldName As String
        Try

            'error checking: the selected fields must be in the table
            For Each ctrl As Control In gbxBasalArea.Controls
                ' fieldMissing stays True when the selected field is missing. It turns False once a
                ' column name matches, and True aborts the calculation.
                Dim fieldMissing As Boolean = True
                If ctrl.Name = "cboBasalAreaSA1" Or ctrl.Name = "cboBasalAreaMA1" Or ctrl.Name = "cboBasalAreaField" Then
                    For Each dc As DataColumn In tempTable.Columns
                        ' A blank selection sets the flag False on every column, so an unselected
                        ' combo box passes the check as long as the table has columns.
                        If ctrl.Text = "" Then
                            fieldMissing = False
                        ElseIf ctrl.Text <> "" Then
                            If ctrl.Text = dc.ColumnName Then
                                fieldMissing = False
                                Exit For
                            End If
                        End If
                    Next

                    If fieldMissing = True Then
                        MsgBox("Field '" & ctrl.Text & "' is not in the query builder table.     ", MsgBoxStyle.Exclamation, "Query Builder Error")
                        ' The table goes back unchanged, with no basal area column added.
                        Return tempTable
                    End If
                End If
            Next
            'end error checking

            'make the conversion variables doubles storing the unit conversions by observing the size of the prism used to create
            'an area conversion factor.  Not converted into sq.meter or square.feet up to this point it is just a conversion factor
            'that will be applied to the calculations made for each tree

            If cboBasalAreaConversion.SelectedIndex = 0 Then
                area = 0.00545415
                MA1Value = 1
                tempString = "BasalArea_sq.ft./acre"
            ElseIf cboBasalAreaConversion.SelectedIndex = 1 Then
                area = 0.00007854
                MA1Value = 4.356
                tempString = "BasalArea_sq.ft./acre"
            ElseIf cboBasalAreaConversion.SelectedIndex = 2 Then
                area = 0.00007854
                MA1Value = 1.0
                tempString = "BasalArea_sq.m/ha"
            ElseIf cboBasalAreaConversion.SelectedIndex = 3 Then
                area = 0.00545415
                MA1Value = 0.229568411
                tempString = "BasalArea_sq.m/ha"
            Else
                area = 0.0
                MA1Value = 0.0
                tempString = "BasalArea"
            End If

            'add basal area factor column to filter data
            tempTable.Columns.Add(tempString)
            'Get the plot radius, remember the value for error checking
            '-------------------------------------------------------------
            For Each row As DataRow In tempTable.Rows
                Dim radius As Double
                Dim ErrorLocation As String

                'get the radius
                '-----------------------------------------------------------
                If cboBasalAreaPlotArea.Text <> "" And cboBasalAreaMA1.Text <> "" Then
                    If IsDBNull(row(cboBasalAreaPlotArea.Text)) = False And IsNumeric(row(cboBasalAreaPlotArea.Text)) = True Then
                        radius = row(cboBasalAreaPlotArea.Text)
                        ErrorLocation = cboBasalAreaMA1.Text
                    End If
                ElseIf cboBasalAreaPlotArea.Text <> "" Then
                    If IsDBNull(row(cboBasalAreaPlotArea.Text)) = False And IsNumeric(row(cboBasalAreaPlotArea.Text)) = True Then
                        radius = row(cboBasalAreaPlotArea.Text)
                        ErrorLocation = "None"
                    End If
                End If

                'basal area calculations
                '-----------------------------------------------------------
                If cboBasalAreaField.Text <> "" And cboBasalAreaMA1.Text <> "" And ErrorLocation = cboBasalAreaMA1.Text Then
                    If IsDBNull(row(cboBasalAreaField.Text)) = False And IsNumeric(row(cboBasalAreaField.Text)) = True And IsDBNull(row(cboBasalAreaMA1.Text)) = False And IsNumeric(row(cboBasalAreaMA1.Text)) = True Then
                        'the radius and the area factor must exceed zero to perform the calculation
                        If radius > 0 And area > 0 Then
                            ' For example, with index 0, field 1000, radius 5 and MA1 value 1:
                            ' 1000 * 0.00545415 / (5 * 1) * 1 = 1.09.
                            row(tempString) = Math.Round(CDbl(row(cboBasalAreaField.Text)) * area / (radius * CDbl(row(cboBasalAreaMA1.Text))) * MA1Value, 2)
                        End If
                    End If
                ElseIf cboBasalAreaField.Text <> "" And ErrorLocation = "None" Then
                    If IsDBNull(row(cboBasalAreaField.Text)) = False And IsNumeric(row(cboBasalAreaField.Text)) = True Then
                        'the radius and the area factor must exceed zero to perform the calculation
                        If radius > 0 And area > 0 Then
                            ' For example, with index 2, field 500 and radius 0.5: 500 *
                            ' 0.00007854 / 0.5 * 1.0 = 0.08.
                            row(tempString) = Math.Round(CDbl(row(cboBasalAreaField.Text)) * area / (radius) * MA1Value, 2)
                        End If
                    End If
                End If
            Next

            'importing the column and row values into a temp table
            Dim BasalAreaTable As New DataTable
            ' Clone copies the schema, including the new basal area column, but no rows.
            BasalAreaTable = tempTable.Clone

            'grouping species and import row values in filtertable
            If lstMethodAttGroupByFields.SelectedItems.Count = 0 And lstSampleAttGroupByFields.SelectedItems.Count = 0 And radSpeciesNothingGroupBy.Checked = True Then
                'if nothing is selected then basal area should have no group by functionality
                For Each row As DataRow In tempTable.Rows
                    BasalAreaTable.ImportRow(row)
                Next
            Else
                'else if anything is selected then the basal area should only display tree records
                For Each row As DataRow In tempTable.Rows
                    ' Tree rows are those that have a computed basal area and a null plot-area
                    ' field.
                    If IsDBNull(row(tempString)) = False AndAlso IsDBNull(row(cboBasalAreaPlotArea.Text)) = True Then BasalAreaTable.ImportRow(row)
                Next
            End If

            Return BasalAreaTable

        Catch ex As Exception
            ' After an exception the function returns Nothing, so callers must handle a missing
            ' table.
            ExceptionHandling.LogExceptionInFunction(ex, False)
        End Try
    End Function

#End Region

#End Region

#Region "General Utilites Methods"
    'Removes any null record from a table based on the first record in a row
    Private Function RemoveNullRecords(ByVal tempTable As DataTable) As DataTable
        Try
            ' Row order is preserved. A row is dropped only when its first column is DBNull.
            Dim tempFilterTable1 As DataTable = tempTable.Clone()
            For Each row As DataRow In tempTable.Rows
                If Not IsDBNull(row(0)) Then
                    tempFilterTable1.ImportRow(row)
                End If
            Next
            Return tempFilterTable1
        Catch ex As Exception
            ExceptionHandling.LogExceptionInFunction(ex, False)
        End Try
    End Function

    'Determine if two values generated from two columns in a temp table are the same  
    Private Function CompareColumnValues(ByVal firstValue As Object, ByVal secondValue As Object) As Boolean
        Try
            'if both values are null then return true
            If IsDBNull(firstValue) = True And IsDBNull(secondValue) = True Then
                ' Two DBNull values count as equal here, unlike a database comparison.
                Return True
            ElseIf IsDBNull(firstValue) = True And IsDBNull(secondValue) = True Then
                Return False
                'objects are not null so do the comparison
            Else
                ' Equals also compares the boxed types, so an Integer 1 and a Double 1.0 are not
                ' equal. A Nothing first value throws, and the function then returns False.
                Return firstValue.Equals(secondValue)
            End If

        Catch ex As Exception
            ExceptionHandling.LogExceptionInFunction(ex, False)
        End Try
    End Function
#End Region

End Class
End Namespace
