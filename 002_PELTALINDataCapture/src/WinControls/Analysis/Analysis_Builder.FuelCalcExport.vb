' Checks the FuelCalc/FOFEM export form, builds summary data for the chosen macroplots and
' monitoring statuses, copies it into a FuelCalc dataset and writes that dataset out as
' comma-separated files. The click handler runs its checks in a fixed order and stops with a
' message at the first one that fails. It then selects English units, fills a new summary dataset
' through a fixed series of Fill calls, and feeds the photo, tree and direct-entry tables of a new
' FuelCalcDataSet. ExportFuelCalcCSV writes each table sorted, quoting string columns and turning
' commas inside values into semicolons. Both handlers log exceptions through ExceptionHandling
' instead of letting them reach the form.
Imports System.Text

Imports PELTALIN.DataCapture.SummaryReports
Imports PELTALIN.DataAccessModule.PELTALINDataAccess
Imports PELTALIN.DataAccessModule
Imports PELTALIN.ClassLibrary
Imports PELTALIN.ErrorModule

Namespace WinControls.Analysis
Partial Public Class Analysis_Builder
    Inherits PELTALIN.ClassLibrary.WinControls.AbstractBuilderControl

#Region "FuelCalc"
    ''' <summary>
    ''' Runs the whole export: it validates the input, fills the summary tables, builds the FuelCalc
    ''' tables and then writes the files, in that order.
    ''' </summary>
    Public Sub btnFuelCalcExport_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnFuelCalcExport.Click
        Try

            Dim sumtable As DataAccessModule.PELTALINDataAccess.PELTALINSummaryDataSet
            Dim fuelcalcDataset As SummaryReports.FuelCalcDataSet

            Dim numchecked As Integer = 0
            Dim nummacroplots As Integer = 0
            Dim objCheckBox As CheckBox
            Dim objCheckBoxInUse As CheckBox

            ' Each control in the panel is assigned to a CheckBox variable, so the panel is
            ' expected to hold only check boxes; this counts the checked monitoring statuses.
            For Each objCheckBox In Me.pnlMonitoringStatusSelector.Controls
                If objCheckBox.Checked = True Then
                    numchecked = numchecked + 1
                End If
            Next

            For Each objCheckBoxInUse In Me.pnlMacroplotSelector.Controls
                If objCheckBoxInUse.Checked = True Then
                    nummacroplots = nummacroplots + 1
                End If
            Next


            ' Style 48 is MsgBoxStyle.Exclamation; an empty filename stops the export before any
            ' data is built.
            If Me.txtFuelCalcFilename.Text = "" Then
                MsgBox("Select export filename for FuelCalc/FOFEM.     ", 48, "FuelCalc/FOFEM Input Error")
                Exit Sub
            End If

            ' SelectedItem must be set here, and any choice other than "No Stratification" ends
            ' the export.
            If Me.cboStratification.SelectedItem.ToString <> "No Stratification" Then
                MsgBox("Plots must not be stratified for FuelCalc/FOFEM export.", 48, "FuelCalc/FOFEM Input Error")
                Exit Sub
            End If
            ' Both counts were taken above, and a zero in either one stops the export.
            If (nummacroplots = 0 Or numchecked = 0) Then
                MsgBox("No Macroplots and/or No Monitoring Statuses Selected.     ", 48, "FuelCalc/FOFEM Input Error")
                Exit Sub
            End If

            ' The combined check comes first so that two bad fields give one message naming both;
            ' for example, Min "abc" and Max "10" skip this check and are caught by the Min-only
            ' check below.
            If Not IsNumeric(Me.txt_FuelCalc_MinDBH.Text) And Not IsNumeric(Me.txt_FuelCalc_MaxDBH.Text) Then

                MsgBox("Non-numeric value in Min. DBH and Max. DBH fields.      ")
                Exit Sub
            End If
            If Not IsNumeric(Me.txt_FuelCalc_MinDBH.Text) Then

                MsgBox("Non-numeric value in Min. DBH field.     ")
                Exit Sub
            End If
            If Not IsNumeric(Me.txt_FuelCalc_MaxDBH.Text) Then

                MsgBox("Non-numeric value in Max DBH field.      ")
                Exit Sub
            End If


            fuelcalcDataset = New SummaryReports.FuelCalcDataSet
            sumtable = New DataAccessModule.PELTALINDataAccess.PELTALINSummaryDataSet
            ' English is selected before any Fill call, so the export is always built with that
            ' option set, whatever the user had chosen.
            Me.radEnglish.Checked = True
            '0) Filling empty tables of summary data set 
            FillFLSummaryData(sumtable, False)
            ' DataDefinition is cleared between most fills; the Piles and PD fills run back to
            ' back with no clear between them, and none follows the last fill.
            sumtable.DataDefinition.Clear()
            FillFLVegSummaryData(sumtable, False)
            sumtable.DataDefinition.Clear()
            FillExpDuffLittSummaryData(sumtable, False)
            sumtable.DataDefinition.Clear()
            FillPilesSummaryData(sumtable, False)
            FillPDSummaryData(sumtable)
            sumtable.DataDefinition.Clear()
            FillBiomassFuelsSummaryData(sumtable, False)
            sumtable.DataDefinition.Clear()
            FillPhotoLoadSummaryData(sumtable, False)
            sumtable.DataDefinition.Clear()
            FillFA_LogsSummaryData(sumtable, False)


            ' The flag is read only after the summary fills have run; when it is set, nothing is
            ' built or written.
            If Me._SampleEventsMissingMonitoringStatuses = True Then
                MsgBox("There are no user selected Macroplot/MonitoringStatus combinations in this Project Unit.     ", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "FuelCalc/FOFEM Input Error")
                Exit Sub
            End If

            '1) Fill Fuelcalc PHOTO Table
            FillFuelCalcPhotoTable(fuelcalcDataset, sumtable)

            '2) Fill Fuelcalc TREE Table
            FillFuelCalcTreeTable(fuelcalcDataset, sumtable)

            'Filling FuelCalc data
            FillFuelCalcTempTable(sumtable)

            Select Case Me.cboStratification.SelectedItem.ToString
                Case "No Stratification"
                    '4b) Fill Fuelcalc summary table  

                    FillFuelCalcSummaryData(sumtable)
                Case Else
                    '4a) Fill Fuelcalc Strata  summary table  
                    FillFuelCalcStrataSummaryData(sumtable)


            End Select

            ' FillDirectEntry is the last step that fills fuelcalcDataset, and it takes both the
            ' summary data and the FuelCalc dataset.
            FillDirectEntry(sumtable, fuelcalcDataset)

            ' The chosen ".peltalin" path goes to ExportFuelCalcCSV, which derives all three
            ' output names from it.
            Dim sFile As String = txtFuelCalcFilename.Text
            Call ExportFuelCalcCSV(sFile, fuelcalcDataset)

        Catch ex As Exception

            ' A failure during validation or filling is logged here; a failure during export is
            ' caught inside ExportFuelCalcCSV.
            ExceptionHandling.LogExceptionInHandler(ex, False)
        End Try

    End Sub

    ''' <summary>
    ''' Lets the user name the FuelCalc/FOFEM export; ExportFuelCalcCSV derives its three files
    ''' from this ".peltalin" name.
    ''' </summary>
    Private Sub btnFuelCalcFilename_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnFuelCalcFilename.Click
        Try
            SaveFileDialogFuelcalc.Filter = "FuelCalc/FOFEM Export (*.peltalin)|*.peltalin"
            SaveFileDialogFuelcalc.DefaultExt = ".peltalin"
            ' The textbox changes only on OK, so cancelling keeps any filename chosen earlier.
            If SaveFileDialogFuelcalc.ShowDialog() = DialogResult.OK Then txtFuelCalcFilename.Text = SaveFileDialogFuelcalc.FileName
        Catch ex As Exception
            ExceptionHandling.LogExceptionInHandler(ex, False)
        End Try
    End Sub

#End Region

    ''' <summary>
    ''' Writes three files named from filename by replacing ".peltalin": "plots.peltalin" gives "plots.tre"
    ''' for trees, "plots.peltalin" for direct entry and "plots.pho" for photos. Every ".peltalin" in the path
    ''' is replaced, and a name without ".peltalin" sends all three writes to the same path, so only the
    ''' photo file remains.
    ''' </summary>
    Public Sub ExportFuelCalcCSV(ByVal filename As String, ByVal fuelcalcDataset As FuelCalcDataSet)

        ' One writer variable is reused for all three files, and each file is closed before the
        ' next one is opened.
        Dim sw As System.IO.StreamWriter
        Dim fuelcalcline As New Text.StringBuilder
        Dim fueldelim As String
        Dim value As New Text.StringBuilder

        Dim dv As DataView
        Dim dt As DataTable
        Dim fString As String

        Try
            ' Setting the sort on DefaultView has no effect on TreeList itself; ToTable below
            ' copies the rows into a new table in this order.
            fuelcalcDataset.TreeList.DefaultView.Sort = "PlotID ASC, MonStatusOrder ASC, TreeSpecies ASC, TreeExpansionFactor ASC"

            '1) Fuelcalc TREE TABLE
            dv = fuelcalcDataset.TreeList.DefaultView
            dt = dv.ToTable

            fString = filename.Replace(".peltalin", ".tre")

            sw = New System.IO.StreamWriter(fString)

            '   a) writing columns headers
            fuelcalcline.Remove(0, fuelcalcline.Length)
            fueldelim = ""

            ' The header reads the columns of dt while the rows read TreeList's columns; ToTable
            ' with no arguments keeps every column in the same order, so the two line up.
            For Each col As DataColumn In dt.Columns
                fuelcalcline.Append(fueldelim).Append(col.ColumnName)
                fueldelim = ","
            Next col

            sw.WriteLine(fuelcalcline.ToString)


            '   b) writing data rows
            For Each currentRow As DataRow In dt.Rows

                fueldelim = ""
                fuelcalcline = New StringBuilder
                value = New StringBuilder

                For Each col As DataColumn In fuelcalcDataset.TreeList.Columns

                    value.Remove(0, value.Length)
                    ' The builder holds only the current value, so Replace touches just that
                    ' value; for example, "Pinus, sp" is written as "Pinus; sp", and a DBNull
                    ' value appends an empty string.
                    value.Append(currentRow.Item(col.ColumnName)).Replace(",", ";")


                    ' String columns are quoted and all other types are written bare; for example,
                    ' a string "A1" followed by a number 2.5 gives "A1",2.5.
                    If col.DataType.ToString = "System.String" Then
                        fuelcalcline.Append(fueldelim).Append(""""c).Append(value.ToString).Append(""""c)
                    Else
                        fuelcalcline.Append(fueldelim).Append(value.ToString)
                    End If
                    fueldelim = ","
                Next col

                sw.WriteLine(fuelcalcline.ToString)

            Next

            ' The tree file is closed here so the next writer can open its own file.
            If Not sw Is Nothing Then sw.Close()

            'FuelCalc DIRECT ENTRY TABLE in *.peltalin file
            fuelcalcDataset.DirectEntry.DefaultView.Sort = "PlotID ASC, MonStatusOrder ASC"
            ' The sorted copy in dt supplies the rows, while the column list below comes from
            ' DirectEntry, which has the same columns in the same order.
            dv = fuelcalcDataset.DirectEntry.DefaultView
            dt = dv.ToTable
            ' Replacing ".peltalin" with itself leaves the chosen filename as is, so the direct-entry
            ' file overwrites it.
            fString = filename.Replace(".peltalin", ".peltalin")
            sw = New System.IO.StreamWriter(fString)

            '   a) writing columns headers
            fuelcalcline.Remove(0, fuelcalcline.Length)
            fueldelim = ""

            For Each col As DataColumn In fuelcalcDataset.DirectEntry.Columns
                fuelcalcline.Append(fueldelim).Append(col.ColumnName)
                fueldelim = ","
            Next col

            ' Writing columns for fuel emission columns 
            fuelcalcline.Append(",EmisSTFS,EmisDuffRSC,EmisCWDRSC")

            ' The three emission names added to the header are matched by the three empty fields
            ' added to every data row, so each row has as many fields as the header.
            sw.WriteLine(fuelcalcline.ToString)

            '   b) writing data rows
            For Each currentRow As DataRow In dt.Rows

                fueldelim = ""
                fuelcalcline = New StringBuilder
                value = New StringBuilder

                For Each col As DataColumn In fuelcalcDataset.DirectEntry.Columns
                    value.Remove(0, value.Length)

                    'Replace any commas in the data with semicolons
                    value.Append(currentRow.Item(col.ColumnName)).Replace(",", ";")

                    If col.DataType.ToString = "System.String" Then
                        fuelcalcline.Append(fueldelim).Append(""""c).Append(value.ToString).Append(""""c)
                    Else
                        fuelcalcline.Append(fueldelim).Append(value.ToString)
                    End If
                    fueldelim = ","

                Next col

                'Blanks for fuel emission columns 
                fuelcalcline.Append(",,,")
                sw.WriteLine(fuelcalcline.ToString)
            Next

            If Not sw Is Nothing Then sw.Close()

            '2) PHOTO TABLE
            fuelcalcDataset.Photos.DefaultView.Sort = "PlotID ASC, MonStatusOrder ASC, Filename ASC"
            dv = fuelcalcDataset.Photos.DefaultView
            dt = dv.ToTable

            fString = filename.Replace(".peltalin", ".pho")
            ' When filename contains no ".peltalin", this path is the same as the tree and
            ' direct-entry paths, so the photo data overwrites both.
            sw = New System.IO.StreamWriter(fString)

            '   a) writing columns headers
            fuelcalcline.Remove(0, fuelcalcline.Length)
            fueldelim = ""

            For Each col As DataColumn In fuelcalcDataset.Photos.Columns
                fuelcalcline.Append(fueldelim).Append(col.ColumnName)
                fueldelim = ","
            Next col

            sw.WriteLine(fuelcalcline.ToString)

            '   b) writing data rows
            For Each currentRow As DataRow In dt.Rows

                fueldelim = ""
                fuelcalcline = New StringBuilder
                value = New StringBuilder

                For Each col As DataColumn In fuelcalcDataset.Photos.Columns
                    value.Remove(0, value.Length)
                    'Replace any commas in the data with semicolons
                    value.Append(currentRow.Item(col.ColumnName)).Replace(",", ";")

                    If col.DataType.ToString = "System.String" Then
                        fuelcalcline.Append(fueldelim).Append(""""c).Append(value.ToString).Append(""""c)
                    Else
                        fuelcalcline.Append(fueldelim).Append(value.ToString)
                    End If
                    fueldelim = ","

                Next col

                sw.WriteLine(fuelcalcline.ToString)

            Next

            If Not sw Is Nothing Then sw.Close()

            ' The message is shown only after all three files are written; an exception skips it
            ' and is logged instead.
            MsgBox("FuelCalc files exported successfully.")

        Catch ex As Exception
            ExceptionHandling.LogExceptionInHandler(ex, False)

        End Try

    End Sub


End Class
End Namespace
