' Builds grouped density and height summaries from quadrat and belt sample tables in a shared
' summary dataset. Each quadrat summarizer strips the per-transect and per-quadrat columns from
' the caller's group list and sorts the source table by the remaining columns. It then walks a
' sorted copy as a control break: rows are accumulated while their group values match, and a
' derived summary row is written whenever the group changes and once more after the last row. The
' belt entry point builds its own group list, fills the supporting tables, picks the plain or
' strata summarizer, and then converts units in place when the metric option is checked.
Imports PELTALIN.DataCapture.WinControls.Forms.Analysis.Analysis_PlotAttributes
Imports PELTALIN.DataAccessModule.PELTALINDataAccess
Imports PELTALIN.ClassLibrary.WinControls
Imports System.Text
Imports System.Drawing
Imports System.Drawing.Printing.PrinterSettings
Imports System.Linq.Expressions
Imports PELTALIN.DataCapture.WinControls.Forms
Imports PELTALIN.DataCapture.WinControls.Analysis.ImportExport
Imports PELTALIN.DataAccessModule.PELTALINDataAccess.PELTALINBurnSeverityImageDataSetTableAdapters
Imports PELTALIN.ClassLibrary.WinControls.BehavioralControls
Imports System.Windows.Forms
Imports PELTALIN.ClassLibrary.PDAComponent
Imports PELTALIN.ClassLibrary
Imports PELTALIN.DataAccessModule
Imports PELTALIN.ErrorModule
Imports PELTALIN.ClassLibrary.WinControls.BehavioralControls.HQBehavioralControls
Imports PELTALIN.ClassLibrary.WinControls.BehavioralControls.FieldBehavioralControls
Imports PELTALIN.ClassLibrary.SQLdbUtilities
Imports PELTALIN.DataCapture.WinControls.Forms.Samples
Imports PELTALIN.DataCapture.WinControls.CommonRoutines
Imports PELTALIN.ClassLibrary.Utilities
Imports PELTALIN.ClassLibrary.WinControls.Charting
Imports Microsoft.Reporting.WinForms
Imports PELTALIN.DataCapture.WinControls.Analysis
Imports System.Collections.Generic
Imports System.Math
Imports PELTALIN.ClassLibrary.Analysis.Statistics
Imports PELTALIN.DataCapture.WinControls.Analysis.ReportBuilder
Imports System.Object
Imports System.Double
Imports System.Linq
Imports System.Data
Imports System.Data.SqlClient

Namespace WinControls.Analysis
Partial Public Class Analysis_Builder
    Inherits PELTALIN.ClassLibrary.WinControls.AbstractBuilderControl

#Region " Summary Data "

    ''' <summary>
    ''' Fills DataSumDEQuad with one row per distinct combination of the remaining group columns.
    ''' Quadrat counts and heights are summed across that group's rows, and density and weighted
    ''' mean height are derived when the group closes.
    ''' </summary>
    Private Sub FillDEQuad_DataSum(ByRef WorkingDataset As PELTALINSummaryDataSet, ByVal groupColumns As List(Of String))
        Dim aggregateSQL As New StringBuilder
        Dim sum As PELTALINSummaryDataSet.DataSumDEQuadRow = Nothing
        Dim matchFound As Boolean = False

        'variable holders for the sums
        Dim NTran As Integer
        Dim NQuadTran As Integer
        Dim QuadLen As Double
        Dim QuadWid As Double
        Dim Area As Double
        ' These totals and the sampling parameters persist across loop iterations, so they always
        ' describe the group held in sum. They are reset only when a new group starts.
        Dim totalQuadCount As Double
        Dim totalQuadArea As Double
        Dim totalQuadHeight As Double
        Dim totalHeightWeighting As Double

        Try
            'Strip all appropriate columns from the group-by list
            If groupColumns.Contains(WorkingDataset.DEQuad_Data.NumTranColumn.ColumnName) Then
                ' groupColumns is a reference to the caller's List, so these removals change the
                ' caller's list too. Removing transect and quadrat makes those rows collapse into
                ' one group per remaining key instead of one per quadrat.
                groupColumns.Remove(WorkingDataset.DEQuad_Data.NumTranColumn.ColumnName)
            End If
            If groupColumns.Contains(WorkingDataset.DEQuad_Data.NumQuadTranColumn.ColumnName) Then
                groupColumns.Remove(WorkingDataset.DEQuad_Data.NumQuadTranColumn.ColumnName)
            End If
            If groupColumns.Contains(WorkingDataset.DEQuad_Data.TransectColumn.ColumnName) Then
                groupColumns.Remove(WorkingDataset.DEQuad_Data.TransectColumn.ColumnName)
            End If
            If groupColumns.Contains(WorkingDataset.DEQuad_Data.QuadratColumn.ColumnName) Then
                groupColumns.Remove(WorkingDataset.DEQuad_Data.QuadratColumn.ColumnName)
            End If
            ' Builds a DataView sort string from the remaining columns in list order. For example,
            ' Strata and Macroplot give "Strata ASC, Macroplot ASC". The first column has the
            ' highest sort priority.
            For Each aColumn As String In groupColumns
                If aggregateSQL.Length > 0 Then
                    aggregateSQL.Append(", ")
                End If
                aggregateSQL.Append(aColumn)
                aggregateSQL.Append(" ASC")
            Next
            ' Sorting is required because the loop below only compares each row with the current
            ' group. Unsorted rows from one group would be split into several summary rows.
            WorkingDataset.DEQuad_Data.DefaultView.Sort = aggregateSQL.ToString

            'create a good copy of the data
            Dim dv As DataView = WorkingDataset.DEQuad_Data.DefaultView
            ' ToTable copies the rows in the view's sort order, so the loop sees them grouped. The
            ' DEQuad_Data table itself keeps its stored order, although its DefaultView sort stays
            ' changed.
            Dim dt As DataTable = dv.ToTable

            For Each row As DataRow In dt.Rows
                matchFound = False
                ' A row joins the current group only if CompareColumnValues reports a match for
                ' every group column, and the first mismatch stops the check. With an empty group
                ' list, nothing is compared and every row falls into one group.
                If sum IsNot Nothing Then
                    matchFound = True
                    For Each aColumnName As String In groupColumns
                        matchFound = CompareColumnValues(row.Item(aColumnName), sum.Item(aColumnName))
                        If matchFound = False Then
                            Exit For
                        End If
                    Next
                    'If matchFound, then we continue processing, if not matchFound, we go to the next row
                    If matchFound = False Then
                        'dump the current sum
                        'CALCULATE DERIVED VALUES
                        'Quad
                        If (NTran = 0 Or NQuadTran = 0) Then
                        Else : sum.Quad = totalQuadCount / (NTran * NQuadTran)
                        End If
                        'Number Quadrats per acre/ha
                        'catch errors when quad size is 0
                        If NTran <> 0 And NQuadTran <> 0 And QuadLen <> 0 And QuadWid <> 0 Then
                            ' Mean count per quadrat divided by quadrat area gives density per
                            ' square unit. For example, totalQuadArea 40 with NTran 2, NQuadTran
                            ' 5, QuadLen 2 and QuadWid 1 gives 40/10/2 = 2. Area is used only when
                            ' either quadrat dimension is zero.
                            sum.SqFtm = (totalQuadArea / (NTran * NQuadTran) / (QuadLen * QuadWid))
                        ElseIf NTran <> 0 And NQuadTran <> 0 And Area <> 0 Then
                            sum.SqFtm = (totalQuadArea / (NTran * NQuadTran) / Area)
                        End If

                        If NTran <> 0 And NQuadTran <> 0 And QuadLen <> 0 And QuadWid <> 0 Then
                            ' Multiplying the per-square-foot density by 43560, the square feet in
                            ' an acre, gives the per-acre figure. The earlier example gives 2 ×
                            ' 43560 = 87120.
                            sum.AcreHa = (totalQuadArea / (NTran * NQuadTran) / (QuadLen * QuadWid)) * 43560
                        ElseIf NTran <> 0 And NQuadTran <> 0 And Area <> 0 Then
                            sum.AcreHa = (totalQuadArea / (NTran * NQuadTran) / Area * 43560)
                        End If

                        'Average height, weighted average
                        If totalHeightWeighting = 0 Then
                        Else : sum.Height = totalQuadHeight / totalHeightWeighting
                        End If

                        'copy into the dataset
                        WorkingDataset.DataSumDEQuad.AddDataSumDEQuadRow(sum)
                    End If
                End If
                ' A new group starts either on the very first row, when sum is still Nothing, or
                ' right after a mismatch has closed the previous group. The new row stays detached
                ' from the table until it is added when its group closes.
                If matchFound = False Then
                    'create a new sum item
                    sum = WorkingDataset.DataSumDEQuad.NewDataSumDEQuadRow
                    For Each aColumnName As String In groupColumns
                        ' Null group values are not copied, so those columns keep the new row's
                        ' default value.
                        If (IsDBNull(row.Item(aColumnName)) = False) Then
                            sum.Item(aColumnName) = row.Item(aColumnName)
                        End If
                    Next

                    ' The running totals are cleared only here. The current row's own counts are
                    ' then added below, after the parameters are read.
                    totalQuadCount = 0.0
                    totalQuadArea = 0.0
                    totalQuadHeight = 0.0
                    totalHeightWeighting = 0.0

                    ' NumTran, NumQuadTran, QuadLen, QuadWid and Area are read only from the first
                    ' row of each group. Differing values on later rows of the same group are
                    ' ignored.
                    If row.IsNull("NumTran") Then
                        NTran = 0
                    Else
                        NTran = CType(row.Item("NumTran"), Integer)
                    End If
                    If row.IsNull("NumQuadTran") Then
                        NQuadTran = 0
                    Else
                        NQuadTran = CType(row.Item("NumQuadTran"), Integer)
                    End If
                    If row.IsNull("QuadLen") Then
                        QuadLen = 0
                    Else
                        QuadLen = CType(row.Item("QuadLen"), Double)
                    End If
                    If row.IsNull("QuadWid") Then
                        QuadWid = 0
                    Else
                        QuadWid = CType(row.Item("QuadWid"), Double)
                    End If
                    If row.IsNull("Area") Then
                        Area = 0
                    Else
                        Area = CType(row.Item("Area"), Double)
                    End If

                End If

                'For each record in a matched, or newlycreated group 
                '(each is a macroplot)
                If row.IsNull("Count") = False And row.IsNull("SubFrac") = False Then
                    ' Each count is scaled up by its subsample fraction. For example, Count 6 with
                    ' SubFrac 0.5 adds 12 to both totals. Rows missing either value add nothing.
                    totalQuadArea += (CDbl(row.Item("Count")) / CDbl(row.Item("SubFrac")))
                    totalQuadCount += (CDbl(row.Item("Count")) / CDbl(row.Item("SubFrac")))
                End If
                If (row.IsNull("Height") = False And row.IsNull("SubFrac") = False And row.IsNull("Count") = False) Then
                    ' Height is weighted by the same scaled count. For example, heights 2 (Count
                    ' 4, SubFrac 1) and 5 (Count 2, SubFrac 0.5) each get weight 4, giving (8 +
                    ' 20) / 8 = 3.5.
                    totalQuadHeight += (CDbl(row.Item("Height")) * (1 / CDbl(row.Item("SubFrac"))) * CDbl(row.Item("Count"))) 'total height for each Macro at adjusted count weighting
                    totalHeightWeighting += ((1 / CDbl(row.Item("SubFrac"))) * CDbl(row.Item("Count"))) 'Weighting factor for heights, at adjusted count level
                End If
            Next

            'dump the last group because we ran out of rows
            If sum IsNot Nothing Then

                'CALCULATE DERIVED VALUES
                'Quad
                If (NTran = 0 Or NQuadTran = 0) Then
                Else : sum.Quad = totalQuadCount / (NTran * NQuadTran)
                End If
                'Number Quadrats per acre/ha
                'catch errors when quad size is 0
                If NTran <> 0 And NQuadTran <> 0 And QuadLen <> 0 And QuadWid <> 0 Then
                    ' The final group is never closed by a mismatch, so it is finished here with
                    ' the same formulas. If the source table has no rows, sum stays Nothing and no
                    ' summary row is written.
                    sum.SqFtm = (totalQuadArea / (NTran * NQuadTran) / (QuadLen * QuadWid))
                ElseIf NTran <> 0 And NQuadTran <> 0 And Area <> 0 Then
                    sum.SqFtm = (totalQuadArea / (NTran * NQuadTran) / Area)
                End If

                If NTran <> 0 And NQuadTran <> 0 And QuadLen <> 0 And QuadWid <> 0 Then
                    sum.AcreHa = (totalQuadArea / (NTran * NQuadTran) / (QuadLen * QuadWid)) * 43560
                ElseIf NTran <> 0 And NQuadTran <> 0 And Area <> 0 Then
                    sum.AcreHa = (totalQuadArea / (NTran * NQuadTran) / Area * 43560)
                End If

                'Average height, weighted average
                If totalHeightWeighting = 0 Then
                Else : sum.Height = totalQuadHeight / totalHeightWeighting
                End If

                'copy into the dataset
                WorkingDataset.DataSumDEQuad.AddDataSumDEQuadRow(sum)
            End If

        Catch ex As Exception
            ' Errors are logged and not rethrown. Any summary rows added before the failure stay
            ' in DataSumDEQuad.
            LogExceptionInFunction(ex, False)
        End Try
    End Sub

    ''' <summary>
    ''' Strata variant: same control-break walk, but Macroplot is also dropped from the grouping.
    ''' Each value is then divided by PlotCount, averaging the pooled macroplot totals over the
    ''' plots in the stratum.
    ''' </summary>
    Private Sub FillDEQuad_DataSumStrata(ByRef WorkingDataset As PELTALINSummaryDataSet, ByVal groupColumns As List(Of String))
        Dim aggregateSQL As New StringBuilder
        Dim sum As PELTALINSummaryDataSet.DataSumDEQuad_StrataRow = Nothing
        Dim matchFound As Boolean = False

        'variable holders for the sums
        Dim PlotCount As Integer
        ' PlotCount, like the other parameters, is taken from the first row of each group.
        Dim NTran As Integer
        Dim NQuadTran As Integer

        Dim QuadLen As Double
        Dim QuadWid As Double
        Dim Area As Double

        Dim totalQuadCount As Double
        Dim totalQuadArea As Double
        Dim totalQuadHeight As Double
        Dim totalHeightWeighting As Double

        Try
            'Strip all appropriate columns from the group-by list
            If groupColumns.Contains(WorkingDataset.CF_Data.MacroplotColumn.ColumnName) Then
                ' The column name is taken from CF_Data rather than DEQuad_Data. Removing it lets
                ' every macroplot in a stratum fall into one group.
                groupColumns.Remove(WorkingDataset.CF_Data.MacroplotColumn.ColumnName)
            End If
            If groupColumns.Contains(WorkingDataset.DEQuad_Data.NumTranColumn.ColumnName) Then
                groupColumns.Remove(WorkingDataset.DEQuad_Data.NumTranColumn.ColumnName)
            End If
            If groupColumns.Contains(WorkingDataset.DEQuad_Data.NumQuadTranColumn.ColumnName) Then
                groupColumns.Remove(WorkingDataset.DEQuad_Data.NumQuadTranColumn.ColumnName)
            End If
            If groupColumns.Contains(WorkingDataset.DEQuad_Data.TransectColumn.ColumnName) Then
                groupColumns.Remove(WorkingDataset.DEQuad_Data.TransectColumn.ColumnName)
            End If
            If groupColumns.Contains(WorkingDataset.DEQuad_Data.QuadratColumn.ColumnName) Then
                groupColumns.Remove(WorkingDataset.DEQuad_Data.QuadratColumn.ColumnName)
            End If

            For Each aColumn As String In groupColumns
                If aggregateSQL.Length > 0 Then
                    aggregateSQL.Append(", ")
                End If
                aggregateSQL.Append(aColumn)
                aggregateSQL.Append(" ASC")
            Next
            WorkingDataset.DEQuad_Data.DefaultView.Sort = aggregateSQL.ToString

            'create a good copy of the data
            Dim dv As DataView = WorkingDataset.DEQuad_Data.DefaultView
            Dim dt As DataTable = dv.ToTable

            For Each row As DataRow In dt.Rows
                matchFound = False
                If sum IsNot Nothing Then
                    matchFound = True
                    For Each aColumnName As String In groupColumns
                        matchFound = CompareColumnValues(row.Item(aColumnName), sum.Item(aColumnName))
                        If matchFound = False Then
                            Exit For
                        End If
                    Next
                    'If matchFound, then we continue processing, if not matchFound, we go to the next row
                    If matchFound = False Then
                        'dump the current sum
                        'CALCULATE DERIVED VALUES
                        'Quad
                        If (NTran = 0 Or NQuadTran = 0 Or PlotCount = 0) Then
                        Else : sum.Quad = (totalQuadCount / (NTran * NQuadTran)) / (PlotCount)
                        End If

                        'Number Quadrats per acre/ha
                        'catch errors when quad size is 0
                        If NTran <> 0 And NQuadTran <> 0 And PlotCount <> 0 And QuadLen <> 0 And QuadWid <> 0 Then
                            ' The PlotCount division turns the pooled density into a per-plot
                            ' mean. For example, totalQuadArea 120 across 3 plots with NTran 2,
                            ' NQuadTran 5 and a 2 × 1 quadrat gives 120/10/2/3 = 2. A zero
                            ' PlotCount leaves these fields unset.
                            sum.SqFtm = (totalQuadArea / (NTran * NQuadTran) / (QuadLen * QuadWid)) / (PlotCount)
                        ElseIf NTran <> 0 And NQuadTran <> 0 And PlotCount <> 0 And Area <> 0 Then
                            sum.SqFtm = (totalQuadArea / (NTran * NQuadTran) / Area) / (PlotCount)
                        End If

                        If NTran <> 0 And NQuadTran <> 0 And PlotCount <> 0 And QuadLen <> 0 And QuadWid <> 0 Then
                            ' The per-acre value uses the same 43560 scaling, applied before the
                            ' PlotCount division.
                            sum.AcreHa = ((totalQuadArea / (NTran * NQuadTran) / (QuadLen * QuadWid)) * 43560) / (PlotCount)
                        ElseIf NTran <> 0 And NQuadTran <> 0 And PlotCount <> 0 And Area <> 0 Then
                            sum.AcreHa = ((totalQuadArea / (NTran * NQuadTran) / Area) * 43560) / (PlotCount)
                        End If

                        'Average height, weighted average
                        If totalHeightWeighting = 0 Then
                        Else : sum.Height = totalQuadHeight / totalHeightWeighting
                        End If

                        'copy into the dataset
                        WorkingDataset.DataSumDEQuad_Strata.AddDataSumDEQuad_StrataRow(sum)
                    End If
                End If
                ' A group starts on the first row or after a mismatch, exactly as in the
                ' non-strata routine.
                If matchFound = False Then
                    'create a new sum item
                    sum = WorkingDataset.DataSumDEQuad_Strata.NewDataSumDEQuad_StrataRow
                    For Each aColumnName As String In groupColumns
                        If (IsDBNull(row.Item(aColumnName)) = False) Then
                            sum.Item(aColumnName) = row.Item(aColumnName)
                        End If
                    Next

                    totalQuadCount = 0.0
                    totalQuadArea = 0.0
                    totalQuadHeight = 0.0
                    totalHeightWeighting = 0.0

                    If row.IsNull("NumTran") Then
                        NTran = 0
                    Else
                        NTran = CType(row.Item("NumTran"), Integer)
                    End If
                    If row.IsNull("NumQuadTran") Then
                        NQuadTran = 0
                    Else
                        NQuadTran = CType(row.Item("NumQuadTran"), Integer)
                    End If
                    If row.IsNull("QuadLen") Then
                        QuadLen = 0
                    Else
                        QuadLen = CType(row.Item("QuadLen"), Double)
                    End If
                    If row.IsNull("QuadWid") Then
                        QuadWid = 0
                    Else
                        QuadWid = CType(row.Item("QuadWid"), Double)
                    End If
                    If row.IsNull("Area") Then
                        Area = 0
                    Else
                        Area = CType(row.Item("Area"), Double)
                    End If
                    If row.IsNull("PlotCount") Then
                        PlotCount = 0
                    Else
                        ' A null PlotCount becomes 0, which suppresses Quad, SqFtm and AcreHa for
                        ' the whole group. Height is still computed.
                        PlotCount = CType(row.Item("PlotCount"), Integer)
                    End If

                End If

                'For each record in a matched, or newlycreated group 
                '(each is a macroplot)
                If row.IsNull("Count") = False And row.IsNull("SubFrac") = False Then
                    ' The accumulation is the same as in the non-strata routine: counts are scaled
                    ' by their subsample fraction.
                    totalQuadArea += (CDbl(row.Item("Count")) / CDbl(row.Item("SubFrac")))
                    totalQuadCount += (CDbl(row.Item("Count")) / CDbl(row.Item("SubFrac")))
                End If
                If (row.IsNull("Height") = False And row.IsNull("SubFrac") = False And row.IsNull("Count") = False) Then
                    totalQuadHeight += (CDbl(row.Item("Height")) * (1 / CDbl(row.Item("SubFrac"))) * CDbl(row.Item("Count"))) 'total height for each Macro at adjusted count weighting
                    totalHeightWeighting += ((1 / CDbl(row.Item("SubFrac"))) * CDbl(row.Item("Count"))) 'Weighting factor for heights, at adjusted count level
                End If
            Next

            'dump the last group because we ran out of rows
            If sum IsNot Nothing Then

                'CALCULATE DERIVED VALUES
                'Quad
                If (NTran = 0 Or NQuadTran = 0 Or PlotCount = 0) Then
                Else : sum.Quad = (totalQuadCount / (NTran * NQuadTran)) / (PlotCount)
                End If
                'Number Quadrats per acre/ha
                'catch errors when quad size is 0
                If NTran <> 0 And NQuadTran <> 0 And PlotCount <> 0 And QuadLen <> 0 And QuadWid <> 0 Then
                    ' The last group is finalized after the loop, guarded by the same PlotCount
                    ' and size checks.
                    sum.SqFtm = (totalQuadArea / (NTran * NQuadTran) / (QuadLen * QuadWid)) / (PlotCount)
                ElseIf NTran <> 0 And NQuadTran <> 0 And PlotCount <> 0 And Area <> 0 Then
                    sum.SqFtm = (totalQuadArea / (NTran * NQuadTran) / Area) / (PlotCount)
                End If

                If NTran <> 0 And NQuadTran <> 0 And PlotCount <> 0 And QuadLen <> 0 And QuadWid <> 0 Then
                    sum.AcreHa = ((totalQuadArea / (NTran * NQuadTran) / (QuadLen * QuadWid)) * 43560) / (PlotCount)
                ElseIf NTran <> 0 And NQuadTran <> 0 And PlotCount <> 0 And Area <> 0 Then
                    sum.AcreHa = ((totalQuadArea / (NTran * NQuadTran) / Area) * 43560) / (PlotCount)
                End If

                'Average height, weighted average
                If totalHeightWeighting = 0 Then
                Else : sum.Height = totalQuadHeight / totalHeightWeighting
                End If

                'copy into the dataset
                WorkingDataset.DataSumDEQuad_Strata.AddDataSumDEQuad_StrataRow(sum)
            End If
        Catch ex As Exception
            ' Failures are logged without rethrowing, so the strata table may hold only the groups
            ' finished before the error.
            LogExceptionInFunction(ex, False)
        End Try
    End Sub

    ''' <summary>
    ''' Entry point for the belt summary. It assembles the full grouping key, fills the supporting
    ''' tables, and runs either the plain or strata summarizer. The resulting rows are then
    ''' optionally converted to metric units in place.
    ''' </summary>
    Private Sub FillDEBeltSummaryData(ByRef WorkingDataset As PELTALINSummaryDataSet, ByVal StrataReport As Boolean)
        Try
            'First, create a grouping column list to send to the appropriate routine
            Dim groupColumns As New List(Of String)
            ' The columns are added in this order, and the list is passed as is to whichever
            ' summarizer runs. The strata flag alone decides which one.
            groupColumns.Add(WorkingDataset.DEBelt_Data.StrataColumn.ColumnName)
            groupColumns.Add(WorkingDataset.DEBelt_Data.PlotCountColumn.ColumnName)
            groupColumns.Add(WorkingDataset.DEBelt_Data.RegUnitColumn.ColumnName)
            groupColumns.Add(WorkingDataset.DEBelt_Data.ProjUnitColumn.ColumnName)
            groupColumns.Add(WorkingDataset.DEBelt_Data.MacroplotColumn.ColumnName)
            groupColumns.Add(WorkingDataset.DEBelt_Data.MonStatusOrdColumn.ColumnName)
            groupColumns.Add(WorkingDataset.DEBelt_Data.MonStatusColumn.ColumnName)
            groupColumns.Add(WorkingDataset.DEBelt_Data.NumTranColumn.ColumnName)
            groupColumns.Add(WorkingDataset.DEBelt_Data.TransectColumn.ColumnName)
            groupColumns.Add(WorkingDataset.DEBelt_Data.Spp_GUIDColumn.ColumnName)
            groupColumns.Add(WorkingDataset.DEBelt_Data.ItemColumn.ColumnName)
            groupColumns.Add(WorkingDataset.DEBelt_Data.StatusColumn.ColumnName)
            groupColumns.Add(WorkingDataset.DEBelt_Data.SizeClColumn.ColumnName)
            groupColumns.Add(WorkingDataset.DEBelt_Data.AgeClColumn.ColumnName)

            'next, get the supporting data for this summary dataset
            Me.FillDataDefinition(WorkingDataset)
            ' Both fills run before summarization so the summarizer reads data populated in this
            ' same call.
            Me.FillDEBelt_DataTable(WorkingDataset)

            'next, perform the summarization process
            If StrataReport = False Then
                ' Only one of the two summary tables is filled per call. The conversion below
                ' touches only that same table.
                Me.FillDEBelt_DataSum(WorkingDataset, groupColumns)
            Else
                FillDEBelt_DataSumStrata(WorkingDataset, groupColumns)
            End If

            'next if metric is selected, convert into metric units
            If StrataReport = False Then
                ' Conversion happens after summarization, so the sums and weighted means are
                ' computed in feet and acres and only the final values are scaled.
                If Me.radMetric.Checked = True Then
                    For Each Row As PELTALINSummaryDataSet.DataSumDEBeltRow In WorkingDataset.DataSumDEBelt
                        ' Height is multiplied by 0.3048 (metres per foot). SqFtm is multiplied by
                        ' 10.7639104 (square feet per square metre), turning per-square-foot
                        ' density into per-square-metre. AcreHa is multiplied by 2.47105381 (acres
                        ' per hectare). Null fields are left null.
                        If Row.IsHeightNull = False Then Row.Height = Row.Height * 0.3048
                        If Row.IsSqFtmNull = False Then Row.SqFtm = Row.SqFtm * 10.7639104
                        If Row.IsAcreHaNull = False Then Row.AcreHa = Row.AcreHa * 2.47105381
                    Next
                End If
            Else
                If Me.radMetric.Checked = True Then
                    ' The strata table gets the same three conversions when the strata report was
                    ' produced.
                    For Each Row As PELTALINSummaryDataSet.DataSumDEBelt_StrataRow In WorkingDataset.DataSumDEBelt_Strata
                        If Row.IsHeightNull = False Then Row.Height = Row.Height * 0.3048
                        If Row.IsSqFtmNull = False Then Row.SqFtm = Row.SqFtm * 10.7639104
                        If Row.IsAcreHaNull = False Then Row.AcreHa = Row.AcreHa * 2.47105381
                    Next
                End If
            End If

        Catch ex As Exception
            ' Errors from any step are logged without rethrowing. Steps that finished before the
            ' failure, including partial conversion, remain in the dataset.
            LogExceptionInFunction(ex, False)
        End Try
    End Sub



#End Region

End Class
End Namespace
