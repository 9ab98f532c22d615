Option Explicit On 
Option Strict On

Imports PELTALIN.DataAccessModule.PELTALINDataAccess
Imports System.Data

Namespace WinControls.Analysis
Partial Public Class Analysis_Builder
    Inherits PELTALIN.ClassLibrary.WinControls.AbstractBuilderControl


#Region "   Class: Analysis_Builder.vb  "

    '******************************************************************************************
    '
    '   Class module: Analysis_Builder.vb 
    '   
    '   Description: Methods for getting the variables from data summaries that are required
    '   to do the common data analyses. 
    '
    '******************************************************************************************


#End Region

#Region " FUNCTIONS THAT GET THE VARIABLES REQUIRED FOR THE COMMON ANALYSES "

#Region " FUNCTION: Get FL Vegetation Analysis Data "

    Private Sub GetFLVegAnalysisData()

        'declare variables
        Dim TheDataSet As PELTALINSummaryDataSet
        Dim dt As New DataTable
        Dim dtTemp As New DataTable
        Dim dv As New DataView

        Try

            'Instantiate PELTALIN Data Set
            TheDataSet = New PELTALINSummaryDataSet

            'Fill the Foliar Cover summary data
            FillFLVegSummaryData(TheDataSet, False)

            'Set dt to the returned table 
            dt = TheDataSet.DataSumFLV

            'Only get data that pertain to the correct foliar layer species
            dv.Table = dt
            ' Doubling each single quote keeps an apostrophe in the species name from ending the
            ' filter literal. For example, X's becomes 'X''s'.
            dv.RowFilter = "Item = '" & cboAnalysisSpecies.SelectedItem.ToString.Replace("'", "''") & "'"
            dtTemp = dv.ToTable

            ' No row for the species means no placeholders are built and ImportData is never
            ' called. The method returns without a message.
            If dtTemp.Rows.Count = 0 Then 'Exit if there is no data
                Exit Sub
            End If

            'Want to have a row in the datatable for each subplot for each species measured (even if
            'the subplot contained no cover or no height). We want the Macroplot_GUID 
            'and the Strata and the macroplot name to flow through with the selected species code

            For Each dr As DataRow In dt.Rows
                Dim blnCreateNewRow As Boolean = True
                ' The inner search also sees placeholder rows already added to dtTemp, so each
                ' Macroplot and MonStatus pair gets at most one placeholder, however many rows of
                ' the full table share that pair. For example, with plots A and B each read at two
                ' statuses and the species recorded only on A at both, two rows are added, both
                ' for B.
                For Each drTemp As DataRow In dtTemp.Rows

                    ' Macroplot and MonStatus must be non-null in every row of the full table.
                    ' CStr of a DBNull throws, the Catch below logs it, and nothing is imported.
                    If CStr(dr("Macroplot")) = CStr(drTemp("Macroplot")) And _
                    CStr(dr("MonStatus")) = CStr(drTemp("MonStatus")) Then
                        blnCreateNewRow = False
                        Exit For
                    End If
                Next

                If blnCreateNewRow Then

                    ' NewRow takes its schema from dtTemp. ToTable copied the schema of the full
                    ' table, so the column names copied below exist on both.
                    Dim drFLVeg As DataRow = dtTemp.NewRow

                    With drFLVeg
                        'Strata
                        If Not (dr.IsNull("Strata")) Then
                            .Item("Strata") = CStr(dr("Strata"))
                        End If

                        'RegUnit
                        If Not (dr.IsNull("RegUnit")) Then
                            .Item("RegUnit") = CStr(dr("RegUnit"))
                        End If

                        'Macroplot GUID
                        If Not (dr.IsNull("Macroplot_GUID")) Then
                            ' The GUID is copied so that placeholder rows stay tied to the same
                            ' macroplot as the measured rows.
                            .Item("Macroplot_GUID") = CType(dr("Macroplot_GUID"), Guid)
                        End If

                        'Macroplot
                        If Not (dr.IsNull("Macroplot")) Then
                            .Item("Macroplot") = CStr(dr("Macroplot"))
                        End If

                        'MonStatusOrd
                        If Not (dr.IsNull("MonStatusOrd")) Then
                            .Item("MonStatusOrd") = CStr(dr("MonStatusOrd"))
                        End If

                        'MonStatus
                        If Not (dr.IsNull("MonStatus")) Then
                            .Item("MonStatus") = CStr(dr("MonStatus"))
                        End If

                        'Item
                        .Item("Item") = cboAnalysisSpecies.SelectedItem.ToString

                    End With

                    dtTemp.Rows.Add(drFLVeg)

                End If

            Next

            'Declare and initialize variables to pass to the ImportData(... )
            Dim ProjUnit As String = dt.Rows(0).Item("ProjUnit").ToString  'Has the name of the project unit
            Dim AnalStrat As String                    'Stratum specification 
            Dim AttributeName As String                'Name of the classified attribute of interest 
            Dim AttributeUnit As String                'Units of the classified attribute      
            ' True fills a missing value with 0.0, and False fills it with -999.
            Dim ValueMissing As Boolean                'When not present, does the "xx" indicate 0.0 or -999

            'Set the stratum specification
            If cboStratification.Text = "No Stratification" Then
                AnalStrat = "NoStrata"
            Else
                AnalStrat = "Strata"
            End If

            'Determine the name of the classified attribute and its units 
            Select Case cboAnalysisAttribute.SelectedItem.ToString

                'Define variables if Cover (AnalAttribute is  'Cover')
                Case "Cover"

                    'Name of the Attribute
                    AttributeName = "Cover"

                    'Indicate that for cover a missing value means -999
                    ValueMissing = False

                    'Name of the unit of the classified attribute of interest 
                    AttributeUnit = "Percent"


                    'Define variables if Height (AnalAttribute is  'Height')
                Case "Height"

                    'Name of the Attribute
                    AttributeName = "Height"

                    'Indicate that for height a missing value means -999
                    ValueMissing = False

                    'Determine the attribute units
                    If radEnglish.Checked Then
                        AttributeUnit = "Feet"
                    ElseIf radMetric.Checked Then
                        AttributeUnit = "Meters"
                    End If

                    'Define variables if Biomass (AnalAttribute is  'Bio')
                Case "Biomass"

                    'Name of the Attribute
                    AttributeName = "Biomass"

                    'The value should be present for all rows
                    ValueMissing = False

                    'Name of the unit of the classified attribute of interest
                    If radEnglish.Checked Then
                        AttributeUnit = "Tons per Acre"
                    ElseIf radMetric.Checked Then
                        AttributeUnit = "Kilograms per Square Meter"
                    End If

            End Select

            'Make sure all populated fields have a value for a missing measurement
            For Each dr As DataRow In dtTemp.Rows

                If ValueMissing = True Then
                    'Set default 0.0 if value is missing
                    If dr.IsNull(AttributeName) Then
                        dr.Item(AttributeName) = 0.0
                    End If

                Else
                    'Set default values to -999 if value is missing
                    If dr.IsNull(AttributeName) Then
                        dr.Item(AttributeName) = -999
                    End If

                End If

            Next
            ' The filtered and padded dtTemp is passed, not the full table. The species text goes
            ' last, so the import is labelled with the selected species.
            ImportData(dtTemp, AnalStrat, "MonStatusOrd", "MonStatus", "Macroplot", AttributeName, ProjUnit, _
            cboAnalysisReport.SelectedItem.ToString, cboAnalysisAttribute.SelectedItem.ToString, _
            AttributeUnit, cboAnalysisSpecies.SelectedItem.ToString)

        Catch ex As Exception
            ErrorModule.ExceptionHandling.LogExceptionInFunction(ex, False)

        End Try

    End Sub

#End Region

#Region " FUNCTION: Get Piles Analysis Data "

    Private Sub GetPilesAnalysisData()

        'declare variables
        Dim TheDataSet As PELTALINSummaryDataSet
        Dim dtPiles As New DataTable
        Try

            'Instantiate PELTALIN Data Set
            TheDataSet = New PELTALINSummaryDataSet

            'Fill the Piles summary data
            FillPilesSummaryData(TheDataSet, False)

            'Set dt to the returned table 
            dtPiles = TheDataSet.DataSum_Piles

            ' Piles are not filtered by species. An empty piles table means nothing is imported.
            If dtPiles.Rows.Count = 0 Then 'Exit if there is no data
                Exit Sub
            End If

            'Declare and initialize variables to pass to the ImportData(... )
            Dim ProjUnit As String = dtPiles.Rows(0).Item("ProjUnit").ToString  'Has the name of the project unit
            Dim AnalStrat As String                    'Stratum specification 
            Dim AttributeName As String                'Name of the classified attribute of interest 
            Dim AttributeUnit As String                'Units of the classified attribute      
            Dim ValueMissing As Boolean                'When not present, does the "xx" indicate 0.0 or -999

            'Set the stratum specification
            If cboStratification.Text = "No Stratification" Then
                AnalStrat = "NoStrata"
            Else
                AnalStrat = "Strata"
            End If

            'Determine the name of the classified attribute and its units 
            Select Case cboAnalysisAttribute.SelectedItem.ToString

                'Define variables if Pile Area
                Case "Pile Area"

                    'Name of the Attribute
                    AttributeName = "PileArea"

                    'Indicate that a missing value means -999
                    ValueMissing = False

                    'Name of the unit of the classified attribute of interest 
                    If radEnglish.Checked Then
                        AttributeUnit = "Square Feet"
                    ElseIf radMetric.Checked Then
                        AttributeUnit = "Square Meters"
                    End If

                    'Define variables if Pile Load
                Case "Pile Load"

                    'Name of the Attribute
                    AttributeName = "PileLoad"

                    'Indicate that a missing value means -999
                    ValueMissing = False

                    'Name of the unit of the classified attribute of interest 
                    If radEnglish.Checked Then
                        AttributeUnit = "Tons per Acre"
                    ElseIf radMetric.Checked Then
                        AttributeUnit = "Kilograms per Square Meter "
                    End If

                    'Define variables if Pile Mass
                Case "Pile Mass"

                    'Name of the Attribute
                    AttributeName = "PileMass"

                    'Indicate that a missing value means -999
                    ValueMissing = False

                    'Name of the unit of the classified attribute of interest 
                    If radEnglish.Checked Then
                        AttributeUnit = "Tons"
                    ElseIf radMetric.Checked Then
                        AttributeUnit = "Megagrams"
                    End If

            End Select

            'Make sure all populated fields have 0.0 or -999 for a missing value
            For Each dr As DataRow In dtPiles.Rows

                If ValueMissing = True Then
                'Set default 0.0 if value is missing
                    If dr.IsNull(AttributeName) Then
                        dr.Item(AttributeName) = 0.0
                    End If

                Else
                    'Set default values to -999 if value is missing
                    If dr.IsNull(AttributeName) Then
                        dr.Item(AttributeName) = -999
                    End If
                End If
            Next
            ' The whole piles table goes to the import with an empty species label, because piles
            ' are not split by species.
            ImportData(dtPiles, AnalStrat, "MonStatusOrd", "MonStatus", "Macroplot", AttributeName, ProjUnit, _
            cboAnalysisReport.SelectedItem.ToString, cboAnalysisAttribute.SelectedItem.ToString, _
            AttributeUnit, "")

        Catch ex As Exception
            ErrorModule.ExceptionHandling.LogExceptionInFunction(ex, False)
        End Try

    End Sub

#End Region

#Region " FUNCTION: Get Exp Duff Litt Analysis Data "

    Private Sub GetExpDuffLittAnalysisData()

        'declare variables
        Dim TheDataSet As PELTALINSummaryDataSet
        Dim AttributeName As String
        Dim AttributeUnit As String
        Dim dt As DataTable

        Try

            'Instantiate PELTALIN Data Set
            TheDataSet = New PELTALINSummaryDataSet

            'Fill the Duff and Litter summary data
            FillExpDuffLittSummaryData(TheDataSet, False)

            'Set dt to the returned table 
            dt = TheDataSet.DataSumExpDuffLitt

            ' An empty duff and litter table means nothing is imported.
            If dt.Rows.Count = 0 Then 'Exit if there is no data
                Exit Sub
            End If

            'Declare and initialize variables to pass to the ImportData(... )
            Dim ProjUnit As String = dt.Rows(0).Item("ProjUnit").ToString  'Has the name of the project unit
            Dim AnalStrat As String                    'Stratum specification 


            'Set the stratum specification
            If cboStratification.Text = "No Stratification" Then
                AnalStrat = "NoStrata"
            Else
                AnalStrat = "Strata"
            End If

            ' The attribute name must match a column of DataSumExpDuffLitt exactly. Load
            ' attributes use area units and "- Depth" attributes use length units.
            Select Case cboAnalysisAttribute.SelectedItem.ToString


                Case "Litter"

                    AttributeName = "Litter"

                    If radEnglish.Checked Then
                        AttributeUnit = "Tons per Acre"
                    ElseIf radMetric.Checked Then
                        AttributeUnit = "Kilograms per Square Meter"
                    End If

                Case "Live Moss"

                    AttributeName = "LiveMoss"

                    If radEnglish.Checked Then
                        AttributeUnit = "Tons per Acre"
                    ElseIf radMetric.Checked Then
                        AttributeUnit = "Kilograms per Square Meter"
                    End If

                Case "Dead Moss"

                    AttributeName = "DeadMoss"

                    If radEnglish.Checked Then
                        AttributeUnit = "Tons per Acre"
                    ElseIf radMetric.Checked Then
                        AttributeUnit = "Kilograms per Square Meter"
                    End If

                Case "Upper Duff"

                    AttributeName = "UpperDuff"

                    If radEnglish.Checked Then
                        AttributeUnit = "Tons per Acre"
                    ElseIf radMetric.Checked Then
                        AttributeUnit = "Kilograms per Square Meter"
                    End If

                Case "Lower Duff"

                    AttributeName = "LowerDuff"

                    If radEnglish.Checked Then
                        AttributeUnit = "Tons per Acre"
                    ElseIf radMetric.Checked Then
                        AttributeUnit = "Kilograms per Square Meter"
                    End If
                Case "Lichen"

                    AttributeName = "Lichen"

                    If radEnglish.Checked Then
                        AttributeUnit = "Tons per Acre"
                    ElseIf radMetric.Checked Then
                        AttributeUnit = "Kilograms per Square Meter"
                    End If

                Case "Total"

                    AttributeName = "Total"

                    If radEnglish.Checked Then
                        AttributeUnit = "Tons per Acre"
                    ElseIf radMetric.Checked Then
                        AttributeUnit = "Kilograms per Square Meter"
                    End If

                Case "Litter - Depth"

                    AttributeName = "LittDep"

                    If radEnglish.Checked Then
                        AttributeUnit = "Inches"
                    ElseIf radMetric.Checked Then
                        AttributeUnit = "Centimeters"
                    End If

                Case "Live Moss - Depth"

                    AttributeName = "LiveMossDep"

                    If radEnglish.Checked Then
                        AttributeUnit = "Inches"
                    ElseIf radMetric.Checked Then
                        AttributeUnit = "Centimeters"
                    End If

                Case "Dead Moss - Depth"

                    AttributeName = "DeadMossDep"

                    If radEnglish.Checked Then
                        AttributeUnit = "Inches"
                    ElseIf radMetric.Checked Then
                        AttributeUnit = "Centimeters"
                    End If

                Case "Upper Duff - Depth"

                    AttributeName = "UppDuffDep"

                    If radEnglish.Checked Then
                        AttributeUnit = "Inches"
                    ElseIf radMetric.Checked Then
                        AttributeUnit = "Centimeters"
                    End If

                Case "Lower Duff - Depth"

                    AttributeName = "LowDuffDep"

                    If radEnglish.Checked Then
                        AttributeUnit = "Inches"
                    ElseIf radMetric.Checked Then
                        AttributeUnit = "Centimeters"
                    End If

                Case "Lichen - Depth"

                    AttributeName = "LichenDep"

                    If radEnglish.Checked Then
                        AttributeUnit = "Inches"
                    ElseIf radMetric.Checked Then
                        AttributeUnit = "Centimeters"
                    End If

                Case "Total - Depth"

                    AttributeName = "TotalDep"

                    If radEnglish.Checked Then
                        AttributeUnit = "Inches"
                    ElseIf radMetric.Checked Then
                        AttributeUnit = "Centimeters"
                    End If

            End Select

            'Make sure all populated fields have measurements
            For Each dr As DataRow In dt.Rows
                If dr.IsNull(AttributeName) Then
                    dr.Item(AttributeName) = -999
                End If
            Next

            ' The whole duff and litter table is passed, with an empty species label.
            ImportData(dt, AnalStrat, "MonStatusOrd", "MonStatus", "Macroplot", AttributeName, ProjUnit, _
            cboAnalysisReport.SelectedItem.ToString, cboAnalysisAttribute.SelectedItem.ToString, _
            AttributeUnit, "")

        Catch ex As Exception
            ErrorModule.ExceptionHandling.LogExceptionInFunction(ex, False)
        End Try

    End Sub

#End Region

#Region " FUNCTION: Get SppComp Analysis Data "

    Private Sub GetSppCompAnalysisData()

        'declare variables
        Dim TheDataSet As PELTALINSummaryDataSet
        Dim dtSC As New DataTable
        Dim dtTemp As New DataTable
        Dim dvSC As New DataView
        Dim sbItemCode As New Text.StringBuilder
        Dim dr As DataRow


        ' The summary tables are loaded fresh on each call, so nothing is shared between calls.
        Try

            'Instantiate PELTALIN Data Set
            TheDataSet = New PELTALINSummaryDataSet

            'Fill the Species Composition summary data
            FillSCSummaryDataAnalysis(TheDataSet)

            'Set dt to the returned table 
            dtSC = TheDataSet.DataSumSC

            'Add a column for ItemCode (for easy filtering) at end of table, fill in values
            dtSC.Columns.Add("ItemCode")
            ' The builder is reused across rows and cleared at the start of each pass. Without the
            ' clear, each code would carry the text of every earlier row.
            For Each dr In dtSC.Rows
                sbItemCode.Remove(0, sbItemCode.Length)

                If Not (dr.IsNull("Item")) Then
                    sbItemCode.Append(CStr(dr.Item("Item")))
                End If

                If Not (dr.IsNull("Status")) Then
                    If CStr(dr.Item("Status")) <> "" Then
                        sbItemCode.Append("_" & CStr(dr.Item("Status")))
                    End If
                End If

                If Not (dr.IsNull("SizeCl")) Then
                    If CStr(dr.Item("SizeCl")) <> "" Then
                        sbItemCode.Append("_" & CStr(dr.Item("SizeCl")))
                    End If
                End If

                If Not (dr.IsNull("AgeCl")) Then
                    If CStr(dr.Item("AgeCl")) <> "" Then
                        sbItemCode.Append("_" & CStr(dr.Item("AgeCl")))
                    End If
                End If

                'Populate ItemCode field
                dr.Item("ItemCode") = sbItemCode
            Next

            'Only get data that pertain to the correct species
            dvSC.Table = dtSC
            ' Quotes are doubled for the same reason as in the foliar filter. The match is against
            ' the built ItemCode, not the raw Item.
            dvSC.RowFilter = "ItemCode = '" & cboAnalysisSpecies.SelectedItem.ToString.Replace("'", "''") & "'"
            dtTemp = dvSC.ToTable

            ' No row for the selected ItemCode means nothing is imported and no message is shown.
            If dtTemp.Rows.Count = 0 Then 'Exit if there is no data
                Exit Sub
            End If

            'Want to have a row in the datatable for subplot for each species measured, even if
            'the species is not measured for that subplot (no cover, no height) We want the Macroplot_GUID 
            'and the Strata, Macroplot, RegUnit and MonStatusOrd 
            For Each dr In dtSC.Rows
                Dim blnCreateNewRow As Boolean = True

                ' The inner search also sees the rows added on earlier passes, so each Macroplot
                ' and MonStatus pair that lacks the selected ItemCode gets exactly one
                ' placeholder, whatever the number of other species on that plot.
                For Each drTemp As DataRow In dtTemp.Rows

                    ' Macroplot and MonStatus must be non-null in every row. CStr of a DBNull
                    ' throws, and the whole import ends in the Catch.
                    If CStr(dr("Macroplot")) = CStr(drTemp("Macroplot")) And _
                    CStr(dr("MonStatus")) = CStr(drTemp("MonStatus")) Then
                        blnCreateNewRow = False
                        Exit For
                    End If
                Next

                If blnCreateNewRow Then

                    Dim drSppComp As DataRow = dtTemp.NewRow

                    With drSppComp
                        'Strata
                        If Not (dr.IsNull("Strata")) Then
                            .Item("Strata") = CStr(dr("Strata"))
                        End If

                        'RegUnit
                        If Not (dr.IsNull("RegUnit")) Then
                            .Item("RegUnit") = CStr(dr("RegUnit"))
                        End If

                        'Macroplot GUID
                        If Not (dr.IsNull("Macroplot_GUID")) Then
                            .Item("Macroplot_GUID") = CType(dr("Macroplot_GUID"), Guid)
                        End If

                        'Macroplot
                        If Not (dr.IsNull("Macroplot")) Then
                            .Item("Macroplot") = CStr(dr("Macroplot"))
                        End If

                        'MonStatusOrd
                        If Not (dr.IsNull("MonStatusOrd")) Then
                            .Item("MonStatusOrd") = CStr(dr("MonStatusOrd"))
                        End If

                        'MonStatus
                        If Not (dr.IsNull("MonStatus")) Then
                            .Item("MonStatus") = CStr(dr("MonStatus"))
                        End If

                        'Item
                        .Item("Item") = cboAnalysisSpecies.SelectedItem.ToString

                    End With

                    dtTemp.Rows.Add(drSppComp)

                End If

            Next

            'Declare and initialize variables to pass to the ImportData(... )
            Dim ProjUnit As String = dtSC.Rows(0).Item("ProjUnit").ToString  'Has the name of the project unit
            Dim AnalStrat As String                    'Stratum specification 
            Dim AttributeName As String                'Name of the classified attribute of interest 
            Dim AttributeUnit As String                'Units of the classified attribute      
            Dim ValueMissing As Boolean                'When not present, does the "xx" indicate 0.0 or -999

            'Set the stratum specification
            If cboStratification.Text = "No Stratification" Then
                AnalStrat = "NoStrata"
            Else
                AnalStrat = "Strata"
            End If

            'Determine the name of the classified attribute and its units 
            Select Case cboAnalysisAttribute.SelectedItem.ToString

                'Define variables if Cover (AnalAttribute is  'Cover')
                Case "Cover"

                    'Name of the Attribute
                    AttributeName = "Cover"

                    'Indicate that for cover a missing value means  0.0
                    ValueMissing = True

                    'Name of the unit of the classified attribute of interest 
                    AttributeUnit = "Percent"


                    'Define variables if Height (AnalAttribute is  'Height')
                Case "Height"

                    'Name of the Attribute
                    AttributeName = "Height"

                    'Indicate that for height a missing value means -999
                    ValueMissing = False

                    'Determine the attribute units
                    If radEnglish.Checked Then
                        AttributeUnit = "Feet"
                    ElseIf radMetric.Checked Then
                        AttributeUnit = "Meters"
                    End If

            End Select

            'Make sure all populated fields have a value for a missing measurement
            For Each dr In dtTemp.Rows

                If ValueMissing = True Then
                    'Set default 0.0 if value is missing
                    If dr.IsNull(AttributeName) Then
                        dr.Item(AttributeName) = 0.0
                    End If

                Else
                    'Set default values to -999 if value is missing
                    If dr.IsNull(AttributeName) Then
                        dr.Item(AttributeName) = -999
                    End If

                End If

            Next
            ' dtTemp is passed with its placeholders and filled values, together with the selected
            ' ItemCode as the species label.
            ImportData(dtTemp, AnalStrat, "MonStatusOrd", "MonStatus", "Macroplot", AttributeName, _
            ProjUnit, cboAnalysisReport.SelectedItem.ToString, cboAnalysisAttribute.SelectedItem.ToString, _
            AttributeUnit, cboAnalysisSpecies.SelectedItem.ToString)

        Catch ex As Exception
            ErrorModule.ExceptionHandling.LogExceptionInFunction(ex, False)

        End Try

    End Sub

#End Region

#End Region

End Class

End Namespace
