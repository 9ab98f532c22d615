' Builds the table of per-macroplot values that ImportData receives for one analysis run, with one
' method for each summary data set: CF, LI, PO transect and PO points. Each method fills a fresh
' summary data set, gives every row a composite ItemCode and keeps only the rows whose code
' matches the species combo. It then adds a placeholder row for each Macroplot and MonStatus pair
' that has no matching row, and fills in missing attribute values. The stratification, report,
' attribute, species and unit radio controls are read at call time and passed to ImportData along
' with the table.
Imports PELTALIN.DataAccessModule
Imports System.Data.OleDb
Imports DataAccessModule.Classes
Imports DataAccessModule
Imports System.Text

Namespace WinControls.Analysis
Partial Public Class Analysis_Builder
    Inherits PELTALIN.ClassLibrary.WinControls.AbstractBuilderControl

#Region "CF"

    ''' <summary>
    ''' Filters the CF summary down to the selected item, adds a placeholder row for every macroplot
    ''' and monitoring status the item was not recorded in, and passes the result to ImportData; any
    ''' exception is logged and not rethrown, so the caller never sees a failure.
    ''' </summary>
    Private Sub GetCFAnalysisData()
        Try
            'Declare all variables
            Dim ds As PELTALIN.DataAccessModule.PELTALINDataAccess.PELTALINSummaryDataSet
            Dim dtCF As New DataTable
            Dim dtMP As New DataTable
            Dim dvCF As New DataView
            Dim sb As New StringBuilder
            'Initialize all variables
            ds = New PELTALIN.DataAccessModule.PELTALINDataAccess.PELTALINSummaryDataSet
            'Call Fill functions
            FillCFSummaryDataAnalysis(ds)
            'Set datatables
            dtCF = ds.DataSumCF
            'Add the ItemCode field to the data table
            dtCF.Columns.Add("ItemCode")
            ' Each key is Item followed by "_Status" and "_TypeCov", skipping any part that is
            ' null or empty; for example Item "X", Status "" and TypeCov "B" give "X_B".
            For Each dr As DataRow In dtCF.Rows
                ' The one builder is reused for every row, so it is cleared first to keep the
                ' previous row's key from carrying over.
                sb.Remove(0, sb.Length)
                If dr.IsNull("Item") = False Then sb.Append(CStr(dr("Item")))
                If dr.IsNull("Status") = False Then
                    If CStr(dr("Status")) <> "" Then sb.Append("_" & CStr(dr("Status")))
                End If
                If dr.IsNull("TypeCov") = False Then
                    If CStr(dr("TypeCov")) <> "" Then sb.Append("_" & CStr(dr("TypeCov")))
                End If
                ' The composed key is stored in the new ItemCode column, which the row filter
                ' below matches against the species combo text.
                dr("ItemCode") = sb
            Next
            'Set the row filter
            dvCF.Table = dtCF
            ' Single quotes in the selected text are doubled so the value stays one string literal
            ' inside the DataView filter expression.
            dvCF.RowFilter = "ItemCode = '" & Me.cboAnalysisSpecies.SelectedItem.ToString.Replace("'", "''") & "'"
            ' ToTable copies the matching rows into a new table with the same columns, so
            ' placeholder rows added to it below do not touch the source table.
            dtMP = dvCF.ToTable
            ' With no matching rows there is nothing to analyse and ImportData is not called.
            If dtMP.Rows.Count = 0 Then
                Exit Sub
            Else
                ' Any Macroplot and MonStatus pair in the full summary that has no row in dtMP
                ' gets one placeholder row. Placeholders are added inside this loop, so later
                ' source rows with the same pair find them and are skipped, and each pair is added
                ' only once.
                For Each dr As DataRow In dtCF.Rows
                    Dim blnAdd As Boolean = True
                    For Each drNew As DataRow In dtMP.Rows
                        If CStr(dr("Macroplot")) = CStr(drNew("Macroplot")) And CStr(dr("MonStatus")) = CStr(drNew("MonStatus")) Then
                            blnAdd = False
                            Exit For
                        End If
                    Next
                    If blnAdd = True Then
                        ' The placeholder copies only the identifying columns from the source row;
                        ' its attribute columns stay null until the fill step below.
                        Dim drNew As DataRow
                        drNew = dtMP.NewRow
                        With drNew
                            If dr.IsNull("Strata") = False Then drNew("Strata") = CStr(dr("Strata"))
                            If dr.IsNull("RegUnit") = False Then drNew("RegUnit") = CStr(dr("RegUnit"))
                            If dr.IsNull("Macroplot_GUID") = False Then drNew("Macroplot_GUID") = CType(dr("Macroplot_GUID"), System.Guid)
                            If dr.IsNull("Macroplot") = False Then drNew("Macroplot") = CStr(dr("Macroplot"))
                            If dr.IsNull("MonStatusOrd") = False Then drNew("MonStatusOrd") = CStr(dr("MonStatusOrd"))
                            If dr.IsNull("MonStatus") = False Then drNew("MonStatus") = CStr(dr("MonStatus"))
                            ' Item is set to the selected combo text so the placeholder reads as
                            ' the same item as the matched rows.
                            drNew("Item") = Me.cboAnalysisSpecies.SelectedItem.ToString
                        End With
                        dtMP.Rows.Add(drNew)
                    End If
                Next
            End If

            ' ProjUnit is read from the first source row; dtMP is non-empty here, so the source
            ' table has at least one row.
            Dim pUnit As String = dtCF.Rows(0)("ProjUnit").ToString
            Dim strataType As String
            Dim strAttribute As String
            Dim blnPercCov As Boolean
            Dim strUnits As String
            ' Any stratification choice other than "No Stratification" is passed to ImportData as
            ' "Strata".
            If Me.cboStratification.Text = "No Stratification" Then
                strataType = "NoStrata"
            Else
                strataType = "Strata"
            End If
            'This if is to fill the missing data with zeros
            Select Case Me.cboAnalysisAttribute.SelectedItem.ToString
                Case "Cover"
                    strAttribute = "Cover"
                    blnPercCov = True
                    strUnits = "Percent"
                Case "Subplot 1 Frequency"
                    strAttribute = "Frame1"
                    blnPercCov = True
                    strUnits = "Frequency"
                Case "Subplot 2 Frequency"
                    strAttribute = "Frame2"
                    blnPercCov = True
                    strUnits = "Frequency"
                Case "Subplot 3 Frequency"
                    strAttribute = "Frame3"
                    blnPercCov = True
                    strUnits = "Frequency"
                Case "Subplot 4 Frequency"
                    strAttribute = "Frame4"
                    blnPercCov = True
                    strUnits = "Frequency"
                Case "Height"
                    strAttribute = "Height"
                    blnPercCov = False
                    ' The unit label for Height follows whichever of the English or Metric radio
                    ' buttons is checked.
                    If Me.radEnglish.Checked Then strUnits = "Feet" Else If Me.radMetric.Checked Then strUnits = "Meters"
            End Select
            ' Placeholder rows, and matched rows missing the attribute, get 0 for cover and
            ' frequency, so a macroplot where the item was not found counts as zero.
            For Each dr As DataRow In dtMP.Rows
                If blnPercCov = True Then
                    If dr.IsNull(strAttribute) Then dr(strAttribute) = 0.0
                Else
                    ' Height uses -999 rather than 0, which keeps a missing height apart from a
                    ' measured value of zero.
                    If dr.IsNull(strAttribute) Then dr(strAttribute) = -999
                End If
            Next
            'Call the import Data
            ImportData(dtMP, strataType, "MonStatusOrd", "MonStatus", "Macroplot", strAttribute, pUnit, Me.cboAnalysisReport.SelectedItem.ToString, Me.cboAnalysisAttribute.SelectedItem.ToString, strUnits, Me.cboAnalysisSpecies.SelectedItem.ToString)
        Catch ex As Exception
            ' Errors are logged and swallowed here, so a failed run ends without calling
            ' ImportData.
            PELTALIN.ErrorModule.ExceptionHandling.LogExceptionInFunction(ex, False)
        End Try
    End Sub
#End Region

#Region "LI"

    ''' <summary>
    ''' Same flow as the CF method, using the LI summary table; its ItemCode takes more parts and
    ''' only Cover and Height are offered as attributes.
    ''' </summary>
    Private Sub GetLIAnalysisData()
        Try
            Dim ds As PELTALIN.DataAccessModule.PELTALINDataAccess.PELTALINSummaryDataSet
            Dim dtLI As New DataTable
            Dim dtMP As New DataTable
            Dim dvLI As New DataView
            Dim sb As New StringBuilder
            'Initialize all variables
            ds = New PELTALIN.DataAccessModule.PELTALINDataAccess.PELTALINSummaryDataSet
            'Call Fill functions
            FillLISummaryDataAnalysis(ds)
            'Set datatables
            dtLI = ds.DataSumLI
            'Add the ItemCode field to the data table
            dtLI.Columns.Add("ItemCode")

            ' Key parts are appended in the order Item, Status, SizeCl, AgeCl, TypeCov, each after
            ' "_" and only when non-empty; Item "X" with only AgeCl "C" set gives "X_C".
            For Each dr As DataRow In dtLI.Rows
                sb.Remove(0, sb.Length)
                If dr.IsNull("Item") = False Then sb.Append(CStr(dr("Item")))

                If dr.IsNull("Status") = False Then
                    If CStr(dr("Status")) <> "" Then sb.Append("_" & CStr(dr("Status")))
                End If

                If dr.IsNull("SizeCl") = False Then
                    If CStr(dr("SizeCl")) <> "" Then sb.Append("_" & CStr(dr("SizeCl")))
                End If

                If dr.IsNull("AgeCl") = False Then
                    If CStr(dr("AgeCl")) <> "" Then sb.Append("_" & CStr(dr("AgeCl")))
                End If

                If dr.IsNull("TypeCov") = False Then
                    If CStr(dr("TypeCov")) <> "" Then sb.Append("_" & CStr(dr("TypeCov")))
                End If

                dr("ItemCode") = sb

            Next

            'Set the row filter
            dvLI.Table = dtLI
            ' Quotes are doubled so the combo text can sit inside the filter's string literal.
            dvLI.RowFilter = "ItemCode = '" & Me.cboAnalysisSpecies.SelectedItem.ToString.Replace("'", "''") & "'"
            dtMP = dvLI.ToTable

            ' Returns without calling ImportData when the selected item has no LI rows.
            If dtMP.Rows.Count = 0 Then
                Exit Sub
            Else
                ' Adds one placeholder per Macroplot and MonStatus pair missing from dtMP, so each
                ' monitored macroplot appears in the analysis even where the item is absent.
                For Each dr As DataRow In dtLI.Rows
                    Dim blnAdd As Boolean = True
                    For Each drNew As DataRow In dtMP.Rows
                        If CStr(dr("Macroplot")) = CStr(drNew("Macroplot")) And CStr(dr("MonStatus")) = CStr(drNew("MonStatus")) Then
                            blnAdd = False
                            Exit For
                        End If
                    Next
                    If blnAdd = True Then
                        Dim drNew As DataRow
                        drNew = dtMP.NewRow
                        With drNew
                            If dr.IsNull("Strata") = False Then drNew("Strata") = CStr(dr("Strata"))
                            If dr.IsNull("RegUnit") = False Then drNew("RegUnit") = CStr(dr("RegUnit"))
                            If dr.IsNull("Macroplot_GUID") = False Then drNew("Macroplot_GUID") = CType(dr("Macroplot_GUID"), System.Guid)
                            If dr.IsNull("Macroplot") = False Then drNew("Macroplot") = CStr(dr("Macroplot"))
                            If dr.IsNull("MonStatusOrd") = False Then drNew("MonStatusOrd") = CStr(dr("MonStatusOrd"))
                            If dr.IsNull("MonStatus") = False Then drNew("MonStatus") = CStr(dr("MonStatus"))
                            drNew("Item") = Me.cboAnalysisSpecies.SelectedItem.ToString
                        End With
                        dtMP.Rows.Add(drNew)
                    End If
                Next
            End If

            ' Safe to read the first row: at least one source row matched the filter.
            Dim pUnit As String = dtLI.Rows(0)("ProjUnit").ToString
            Dim strataType As String
            Dim strAttribute As String
            Dim blnPercCov As Boolean
            Dim strUnits As String
            If Me.cboStratification.Text = "No Stratification" Then
                strataType = "NoStrata"
            Else
                strataType = "Strata"
            End If
            'This if is to fill the missing data with zeros
            Select Case Me.cboAnalysisAttribute.SelectedItem.ToString
                Case "Cover"
                    strAttribute = "Cover"
                    blnPercCov = True
                    strUnits = "Percent"
                Case "Height"
                    strAttribute = "Height"
                    blnPercCov = False
                    If Me.radEnglish.Checked Then strUnits = "Feet" Else If Me.radMetric.Checked Then strUnits = "Meters"
            End Select
            ' Cover defaults to 0 and Height to -999 where no value is present.
            For Each dr As DataRow In dtMP.Rows
                If blnPercCov = True Then
                    If dr.IsNull(strAttribute) Then dr(strAttribute) = 0.0
                Else
                    If dr.IsNull(strAttribute) Then dr(strAttribute) = -999
                End If
            Next
            'Call the import Data
            ImportData(dtMP, strataType, "MonStatusOrd", "MonStatus", "Macroplot", strAttribute, pUnit, Me.cboAnalysisReport.SelectedItem.ToString, Me.cboAnalysisAttribute.SelectedItem.ToString, strUnits, Me.cboAnalysisSpecies.SelectedItem.ToString)
        Catch ex As Exception
            PELTALIN.ErrorModule.ExceptionHandling.LogExceptionInFunction(ex, False)
        End Try
    End Sub
#End Region

#Region "PO Tran"

    ''' <summary>
    ''' Same flow as the CF method for PO transect data; here ItemCode is built from Item and Status
    ''' only.
    ''' </summary>
    Private Sub GetPOTranAnalysisData()
        Try
            Dim ds As PELTALIN.DataAccessModule.PELTALINDataAccess.PELTALINSummaryDataSet
            Dim dtPOTran As New DataTable
            Dim dtMP As New DataTable
            Dim dvPO As New DataView
            Dim sb As New StringBuilder
            'Initialize all variables
            ds = New PELTALIN.DataAccessModule.PELTALINDataAccess.PELTALINSummaryDataSet
            'Call Fill functions
            FillPOTranSummaryDataAnalysis(ds)
            'Set datatables
            dtPOTran = ds.DataSumPOTran
            'Add the ItemCode field to the data table
            dtPOTran.Columns.Add("ItemCode")
            ' ItemCode is Item plus "_Status" when Status is non-empty; for example Item "X" with
            ' Status "A" gives "X_A", and with an empty Status just "X".
            For Each dr As DataRow In dtPOTran.Rows
                sb.Remove(0, sb.Length)
                If dr.IsNull("Item") = False Then sb.Append(CStr(dr("Item")))
                If dr.IsNull("Status") = False Then
                    If CStr(dr("Status")) <> "" Then sb.Append("_" & CStr(dr("Status")))
                End If
                dr("ItemCode") = sb
            Next
            'Set the row filter
            dvPO.Table = dtPOTran
            ' The combo text must equal the composed ItemCode exactly, so the species list has to
            ' use the same Item_Status form.
            dvPO.RowFilter = "ItemCode = '" & Me.cboAnalysisSpecies.SelectedItem.ToString.Replace("'", "''") & "'"
            dtMP = dvPO.ToTable
            ' No matching transect rows means no call to ImportData.
            If dtMP.Rows.Count = 0 Then
                Exit Sub
            Else
                ' Fills in Macroplot and MonStatus pairs that have no matching row with
                ' identity-only placeholder rows, each added at most once.
                For Each dr As DataRow In dtPOTran.Rows
                    Dim blnAdd As Boolean = True
                    For Each drNew As DataRow In dtMP.Rows
                        If CStr(dr("Macroplot")) = CStr(drNew("Macroplot")) And CStr(dr("MonStatus")) = CStr(drNew("MonStatus")) Then
                            blnAdd = False
                            Exit For
                        End If
                    Next
                    If blnAdd = True Then
                        Dim drNew As DataRow
                        drNew = dtMP.NewRow
                        With drNew
                            If dr.IsNull("Strata") = False Then drNew("Strata") = CStr(dr("Strata"))
                            If dr.IsNull("RegUnit") = False Then drNew("RegUnit") = CStr(dr("RegUnit"))
                            If dr.IsNull("Macroplot_GUID") = False Then drNew("Macroplot_GUID") = CType(dr("Macroplot_GUID"), System.Guid)
                            If dr.IsNull("Macroplot") = False Then drNew("Macroplot") = CStr(dr("Macroplot"))
                            If dr.IsNull("MonStatusOrd") = False Then drNew("MonStatusOrd") = CStr(dr("MonStatusOrd"))
                            If dr.IsNull("MonStatus") = False Then drNew("MonStatus") = CStr(dr("MonStatus"))
                            drNew("Item") = Me.cboAnalysisSpecies.SelectedItem.ToString
                        End With
                        dtMP.Rows.Add(drNew)
                    End If
                Next
            End If

            ' Project units come from the first row of the full transect table.
            Dim pUnit As String = dtPOTran.Rows(0)("ProjUnit").ToString
            Dim strataType As String
            Dim strAttribute As String
            Dim blnPercCov As Boolean
            Dim strUnits As String
            If Me.cboStratification.Text = "No Stratification" Then
                strataType = "NoStrata"
            Else
                strataType = "Strata"
            End If
            'This if is to fill the missing data with zeros
            Select Case Me.cboAnalysisAttribute.SelectedItem.ToString
                Case "Cover"
                    strAttribute = "Cover"
                    blnPercCov = True
                    strUnits = "Percent"
                Case "Height"
                    strAttribute = "Height"
                    blnPercCov = False
                    If Me.radEnglish.Checked Then strUnits = "Feet" Else If Me.radMetric.Checked Then strUnits = "Meters"
            End Select
            ' Missing cover becomes 0 and missing height becomes -999 before the table is handed
            ' on.
            For Each dr As DataRow In dtMP.Rows
                If blnPercCov = True Then
                    If dr.IsNull(strAttribute) Then dr(strAttribute) = 0.0
                Else
                    If dr.IsNull(strAttribute) Then dr(strAttribute) = -999
                End If
            Next
            'Call the import Data
            ImportData(dtMP, strataType, "MonStatusOrd", "MonStatus", "Macroplot", strAttribute, pUnit, Me.cboAnalysisReport.SelectedItem.ToString, Me.cboAnalysisAttribute.SelectedItem.ToString, strUnits, Me.cboAnalysisSpecies.SelectedItem.ToString)
        Catch ex As Exception
            PELTALIN.ErrorModule.ExceptionHandling.LogExceptionInFunction(ex, False)
        End Try
    End Sub
#End Region

#Region "PO Points"

    ''' <summary>
    ''' Same flow as the PO transect method, run on the PO points summary, which also offers Total
    ''' Count as an attribute.
    ''' </summary>
    Private Sub GetPOPointsAnalysisData()
        Try
            Dim ds As PELTALIN.DataAccessModule.PELTALINDataAccess.PELTALINSummaryDataSet
            Dim dtPOPoint As New DataTable
            Dim dtMP As New DataTable
            Dim dvPO As New DataView
            Dim sb As New StringBuilder
            'Initialize all variables
            ds = New PELTALIN.DataAccessModule.PELTALINDataAccess.PELTALINSummaryDataSet
            'Call Fill functions
            FillPOPointsSummaryDataAnalysis(ds)

            'Set datatables
            dtPOPoint = ds.DataSumPOPoints
            'Add the ItemCode field to the data table
            dtPOPoint.Columns.Add("ItemCode")
            ' ItemCode is Item plus "_Status" when Status is non-empty, matching the form used for
            ' transects.
            For Each dr As DataRow In dtPOPoint.Rows
                sb.Remove(0, sb.Length)
                If dr.IsNull("Item") = False Then sb.Append(CStr(dr("Item")))
                If dr.IsNull("Status") = False Then
                    If CStr(dr("Status")) <> "" Then sb.Append("_" & CStr(dr("Status")))
                End If
                dr("ItemCode") = sb
            Next
            'Set the row filter
            dvPO.Table = dtPOPoint
            ' Filters the points table to rows whose ItemCode equals the selected combo text, with
            ' quotes doubled for the filter expression.
            dvPO.RowFilter = "ItemCode = '" & Me.cboAnalysisSpecies.SelectedItem.ToString.Replace("'", "''") & "'"
            dtMP = dvPO.ToTable
            ' Stops early when the selected item has no point rows.
            If dtMP.Rows.Count = 0 Then
                Exit Sub
            Else
                ' Each source row whose Macroplot and MonStatus pair is not yet in dtMP produces
                ' one placeholder row, so later rows with that pair are skipped.
                For Each dr As DataRow In dtPOPoint.Rows
                    Dim blnAdd As Boolean = True
                    For Each drNew As DataRow In dtMP.Rows
                        If CStr(dr("Macroplot")) = CStr(drNew("Macroplot")) And CStr(dr("MonStatus")) = CStr(drNew("MonStatus")) Then
                            blnAdd = False
                            Exit For
                        End If
                    Next
                    If blnAdd = True Then
                        Dim drNew As DataRow
                        drNew = dtMP.NewRow
                        With drNew
                            If dr.IsNull("Strata") = False Then drNew("Strata") = CStr(dr("Strata"))
                            If dr.IsNull("RegUnit") = False Then drNew("RegUnit") = CStr(dr("RegUnit"))
                            If dr.IsNull("Macroplot_GUID") = False Then drNew("Macroplot_GUID") = CType(dr("Macroplot_GUID"), System.Guid)
                            If dr.IsNull("Macroplot") = False Then drNew("Macroplot") = CStr(dr("Macroplot"))
                            If dr.IsNull("MonStatusOrd") = False Then drNew("MonStatusOrd") = CStr(dr("MonStatusOrd"))
                            If dr.IsNull("MonStatus") = False Then drNew("MonStatus") = CStr(dr("MonStatus"))
                            drNew("Item") = Me.cboAnalysisSpecies.SelectedItem.ToString
                        End With
                        dtMP.Rows.Add(drNew)
                    End If
                Next
            End If
            ' dtMP holds at least one row here, so the points table is not empty and row 0 exists.
            Dim pUnit As String = dtPOPoint.Rows(0)("ProjUnit").ToString
            Dim strataType As String
            Dim strAttribute As String
            Dim blnPercCov As Boolean
            Dim strUnits As String
            If Me.cboStratification.Text = "No Stratification" Then
                strataType = "NoStrata"
            Else
                strataType = "Strata"
            End If
            'This if is to fill the missing data with zeros
            Select Case Me.cboAnalysisAttribute.SelectedItem.ToString
                ' Total Count reads the Count column and, like cover, gets zeros for missing
                ' values.
                Case "Total Count"
                    strAttribute = "Count"
                    blnPercCov = True
                    strUnits = "Count"
                Case "Cover"
                    strAttribute = "Cover"
                    blnPercCov = True
                    strUnits = "Percent"
                Case "Height"
                    strAttribute = "Height"
                    blnPercCov = False
                    If Me.radEnglish.Checked Then strUnits = "Feet" Else If Me.radMetric.Checked Then strUnits = "Meters"
            End Select
            ' Count and Cover default to 0 and Height defaults to -999 where the value is null.
            For Each dr As DataRow In dtMP.Rows
                If blnPercCov = True Then
                    If dr.IsNull(strAttribute) Then dr(strAttribute) = 0.0
                Else
                    If dr.IsNull(strAttribute) Then dr(strAttribute) = -999
                End If
            Next
            'Call the import Data
            ImportData(dtMP, strataType, "MonStatusOrd", "MonStatus", "Macroplot", strAttribute, pUnit, Me.cboAnalysisReport.SelectedItem.ToString, Me.cboAnalysisAttribute.SelectedItem.ToString, strUnits, Me.cboAnalysisSpecies.SelectedItem.ToString)
        Catch ex As Exception
            ' Any failure above, including one inside ImportData, is logged here and not passed
            ' on.
            PELTALIN.ErrorModule.ExceptionHandling.LogExceptionInFunction(ex, False)
        End Try
    End Sub
#End Region

End Class
End Namespace
