' Copies fuel-load summary rows from two source tables of the summary dataset into the shared
' DataSumFL_Temp table. Each sub builds an ascending sort expression from the grouping columns,
' sorts its source table's default view, and snapshots that view with ToTable. It then copies
' selected columns row by row into new temp rows, skipping DBNull values. Log rows fill the sound
' and rotten size-class columns and count as coarse plots, while photo-load rows fill the
' hour-class columns and count as fine plots. Both subs append to the same temp table, so it holds
' rows from both sources after both have run.
Imports System.Text

Imports PELTALIN.DataAccessModule.PELTALINDataAccess
Imports PELTALIN.DataAccessModule.PELTALINDataAccess.PELTALINSummaryDataSet
Imports PELTALIN.ClassLibrary
Imports PELTALIN.ErrorModule

Namespace WinControls.Analysis

    Partial Public Class Analysis_Builder
        Inherits PELTALIN.ClassLibrary.WinControls.AbstractBuilderControl

#Region "fuel load dataset methods."

        ''' <summary>
        ''' fills the data sum FA_Logs onto the temp table.
        ''' </summary>
        ''' <param name="WorkingDataset"></param>
        ''' <param name="groupColumns"></param>
        ''' <remarks></remarks>
        Private Sub FillFA_Logs_FLDataSum(ByRef WorkingDataset As PELTALINSummaryDataSet, ByVal groupColumns As List(Of String))

            'this section will copy the logs sets into the fine load temp datatable.
            Dim sort As New System.Text.StringBuilder
            ' One row variable is reused, and each loop pass assigns it a fresh row from
            ' NewDataSumFL_TempRow.
            Dim FALogRow As DataSumFL_TempRow = Nothing
            Dim noData As Boolean = False
            Dim DV As DataView
            Dim DT As DataTable

            Try

                ' Builds a comma-separated sort, for example {"Strata", "ProjUnit"} gives "Strata
                ' ASC, ProjUnit ASC". An empty list gives an empty string, which clears the sort
                ' and leaves the view unsorted.
                For Each colName As String In groupColumns
                    If sort.Length > 0 Then sort.Append(", ")
                    sort.Append(colName)
                    sort.Append(" ASC")
                Next

                ' Setting Sort on DefaultView changes that table's shared view, and the setting
                ' stays in place after this sub returns.
                WorkingDataset.DataSumFA_Logs.DefaultView.Sort = sort.ToString()
                DV = WorkingDataset.DataSumFA_Logs.DefaultView
                ' ToTable copies the rows in the view's sorted order, so rows are appended to the
                ' temp table in that order. The loop then reads the copy rather than the source
                ' table.
                DT = DV.ToTable
                For Each r As DataRow In DT.Rows

                    'these columns are not needed for anything, so for performance reasons, they are not included here.
                    'plot count, reserved, NoData, logs2_3, rotten breaks, sound breaks, created date, updated date, rowguid, downloadkey, dbkey, schemaversion

                    FALogRow = WorkingDataset.DataSumFL_Temp.NewDataSumFL_TempRow()

                    ' A column is copied only when it is not DBNull, so a null leaves the new
                    ' row's column at its default. CType throws on a value it cannot convert, and
                    ' control then passes to the Catch.
                    If Not IsDBNull(r("Strata")) Then FALogRow.Strata = CType(r("Strata"), String)
                    If Not IsDBNull(r("PlotCount")) Then FALogRow.PlotCount = CType(r("PlotCount"), Integer)
                    If Not IsDBNull(r("ProjUnit")) Then FALogRow.ProjUnit = CType(r("ProjUnit"), String)
                    If Not IsDBNull(r("Macroplot")) Then FALogRow.Macroplot = CType(r("Macroplot"), String)
                    If Not IsDBNull(r("Macroplot_GUID")) Then FALogRow.Macroplot_GUID = CType(r("Macroplot_GUID"), Guid)
                    If Not IsDBNull(r("MonStatus")) Then FALogRow.MonStatus = CType(r("MonStatus"), String)
                    If Not IsDBNull(r("MonStatusOrd")) Then FALogRow.MonStatusOrd = CType(r("MonStatusOrd"), Integer)
                    If Not IsDBNull(r("ThSound")) Then FALogRow.ThSound = CType(r("ThSound"), Double)
                    If Not IsDBNull(r("ThRotten")) Then FALogRow.ThRotten = CType(r("ThRotten"), Double)

                    ' Source columns ending in H are written to the sound (Snd) columns, and the
                    ' columns ending in S below are written to the rotten (Rot) columns.
                    If Not IsDBNull(r("Fuel_3_6_H")) Then FALogRow.Th_3_6_Snd = CType(r("Fuel_3_6_H"), Double)
                    If Not IsDBNull(r("Fuel_6_12_H")) Then FALogRow.Th_6_12_Snd = CType(r("Fuel_6_12_H"), Double)
                    If Not IsDBNull(r("Fuel_12_20_H")) Then FALogRow.Th_12_20_Snd = CType(r("Fuel_12_20_H"), Double)
                    If Not IsDBNull(r("Fuel_20_35_H")) Then FALogRow.Th_20_35_Snd = CType(r("Fuel_20_35_H"), Double)
                    If Not IsDBNull(r("Fuel_35_50_H")) Then FALogRow.Th_35_50_Snd = CType(r("Fuel_35_50_H"), Double)
                    If Not IsDBNull(r("Fuel_gt_50_H")) Then FALogRow.Th_GT_50_Snd = CType(r("Fuel_gt_50_H"), Double)

                    If Not IsDBNull(r("Fuel_3_6_S")) Then FALogRow.Th_3_6_Rot = CType(r("Fuel_3_6_S"), Double)
                    If Not IsDBNull(r("Fuel_6_12_S")) Then FALogRow.Th_6_12_Rot = CType(r("Fuel_6_12_S"), Double)
                    If Not IsDBNull(r("Fuel_12_20_S")) Then FALogRow.Th_12_20_Rot = CType(r("Fuel_12_20_S"), Double)
                    If Not IsDBNull(r("Fuel_20_35_S")) Then FALogRow.Th_20_35_Rot = CType(r("Fuel_20_35_S"), Double)
                    If Not IsDBNull(r("Fuel_35_50_S")) Then FALogRow.Th_35_50_Rot = CType(r("Fuel_35_50_S"), Double)
                    If Not IsDBNull(r("Fuel_gt_50_S")) Then FALogRow.Th_GT_50_Rot = CType(r("Fuel_gt_50_S"), Double)

                    ' Each log row counts as one coarse plot, and PlotCountFine is left unset.
                    ' Photo-load rows do the reverse.
                    FALogRow.PlotCountCoarse = 1
                    ' The row is added only after all its fields are set, so a failed conversion
                    ' above leaves that row out of the table.
                    WorkingDataset.DataSumFL_Temp.AddDataSumFL_TempRow(FALogRow)

                Next

            Catch ex As Exception
                ' The exception is logged and not rethrown, so the caller carries on. Rows added
                ' before the failure stay in the temp table.
                ExceptionHandling.LogExceptionInFunction(ex, False)
            End Try

        End Sub

#End Region

#Region "photo load data sum methods"

        ''' <summary>
        ''' fills the data sum PhotoLoad onto the temp table.
        ''' </summary>
        ''' <param name="WorkingDataset"></param>
        ''' <param name="groupColumns"></param>
        ''' <remarks></remarks>
        Private Sub FillPhotoLoad_FLDataSum(ByRef WorkingDataset As PELTALINSummaryDataSet, ByVal groupColumns As List(Of String))

            'this section will copy the photo load sets into the fine load temp datatable.
            Dim sort As New System.Text.StringBuilder
            Dim PhotoloadRow As DataSumFL_TempRow = Nothing
            Dim noData As Boolean = False
            Dim DT As DataTable
            Dim DV As DataView

            Try
                ' Same sort construction as the log copy, so both sources are appended in the same
                ' group order.
                For Each colName As String In groupColumns
                    If sort.Length > 0 Then sort.Append(", ")
                    sort.Append(colName)
                    sort.Append(" ASC")
                Next

                ' As with the log table, this sort stays set on DataSumPhotoLoad's default view
                ' after the sub returns.
                WorkingDataset.DataSumPhotoLoad.DefaultView.Sort = sort.ToString()
                DV = WorkingDataset.DataSumPhotoLoad.DefaultView
                DT = DV.ToTable

                For Each r As DataRow In DT.Rows

                    'reserved, nodata created date, updated date, rowguid, dbkey are not included here.
                    PhotoloadRow = WorkingDataset.DataSumFL_Temp.NewDataSumFL_TempRow()

                    ' The same null-skipping copy applies here, and only the shared identifying
                    ' columns and the three hour-class values are carried over.
                    If Not IsDBNull(r("Strata")) Then PhotoloadRow.Strata = CType(r("Strata"), String)
                    If Not IsDBNull(r("PlotCount")) Then PhotoloadRow.PlotCount = CType(r("PlotCount"), Integer)
                    If Not IsDBNull(r("ProjUnit")) Then PhotoloadRow.ProjUnit = CType(r("ProjUnit"), String)
                    If Not IsDBNull(r("Macroplot")) Then PhotoloadRow.Macroplot = CType(r("Macroplot"), String)
                    If Not IsDBNull(r("Macroplot_GUID")) Then PhotoloadRow.Macroplot_GUID = CType(r("Macroplot_GUID"), Guid)
                    If Not IsDBNull(r("MonStatus")) Then PhotoloadRow.MonStatus = CType(r("MonStatus"), String)
                    If Not IsDBNull(r("MonStatusOrd")) Then PhotoloadRow.MonStatusOrd = CType(r("MonStatusOrd"), Integer)
                    If Not IsDBNull(r("OneHr")) Then PhotoloadRow.OneHr = CType(r("OneHr"), Double)
                    If Not IsDBNull(r("TenHr")) Then PhotoloadRow.TenHr = CType(r("tenHr"), Double)
                    If Not IsDBNull(r("HunHr")) Then PhotoloadRow.HunHr = CType(r("HunHr"), Double)

                    ' Each photo-load row counts as one fine plot, and PlotCountCoarse stays
                    ' unset.
                    PhotoloadRow.PlotCountFine = 1
                    WorkingDataset.DataSumFL_Temp.AddDataSumFL_TempRow(PhotoloadRow)

                Next
            Catch ex As Exception
                ' A failure stops the copy part-way, and rows already appended stay in
                ' DataSumFL_Temp.
                ExceptionHandling.LogExceptionInFunction(ex, False)
            End Try
        End Sub

#End Region

    End Class
End Namespace
