' Turns each raw point-intercept record in ARSPoints_Data into per-layer summary rows in
' ARSPoints_PointSum. The source table is first sorted by the caller's grouping columns. A second
' copy, sorted by Macroplot, MonStatus, Transect and Point, is then scanned so that a duplicate
' point stops the run before anything is written. For each source row the code creates a fresh set
' of summary rows and copies the grouping values into them. It adds only the rows whose layer
' holds a usable code, and sets Count to 1 where that code has not already been counted higher up.
Imports System.Data.SqlClient
Imports System.Text
Imports Microsoft.Reporting.WinForms
Imports PELTALIN.ClassLibrary.Data.DataHandling
Imports PELTALIN.ClassLibrary.WinControls
Imports PELTALIN.ClassLibrary.Utility.IO
Imports PELTALIN.DataAccessModule.PELTALINDataAccess
Imports PELTALIN.ErrorModule.ExceptionHandling

Namespace WinControls.Analysis
Partial Public Class Analysis_Builder
    Inherits AbstractBuilderControl

#Region "Re-Sort ARSPoints"

    ''' <summary>
    ''' Builds ARSPoints_PointSum from ARSPoints_Data. Each point can add up to ten summary rows:
    ''' the top canopy, five lower canopies, soil surface, foliar cover, basal cover and bare
    ''' ground. ErrMsg is True when a duplicate point or an exception stopped the run. An exception
    ''' is logged and not rethrown.
    ''' </summary>
    Private Sub FillARSPoints_PointSumDataTable(ByRef WorkingDataset As DataAccessModule.PELTALINDataAccess.PELTALINSummaryDataSet,
                                          ByVal groupColumns As List(Of String), ByRef ErrMsg As Boolean)

        Dim sorts As New StringBuilder

        ' Declared outside the loop but reassigned for every source row, so they never carry a row
        ' from one point into the next.
        Dim drTopCan As DataAccessModule.PELTALINDataAccess.PELTALINSummaryDataSet.ARSPoints_PointSumRow = Nothing
        Dim dr1LowCan As DataAccessModule.PELTALINDataAccess.PELTALINSummaryDataSet.ARSPoints_PointSumRow = Nothing
        Dim dr2LowCan As DataAccessModule.PELTALINDataAccess.PELTALINSummaryDataSet.ARSPoints_PointSumRow = Nothing
        Dim dr3LowCan As DataAccessModule.PELTALINDataAccess.PELTALINSummaryDataSet.ARSPoints_PointSumRow = Nothing
        Dim dr4LowCan As DataAccessModule.PELTALINDataAccess.PELTALINSummaryDataSet.ARSPoints_PointSumRow = Nothing
        Dim dr5LowCan As DataAccessModule.PELTALINDataAccess.PELTALINSummaryDataSet.ARSPoints_PointSumRow = Nothing
        Dim drSoilSurf As DataAccessModule.PELTALINDataAccess.PELTALINSummaryDataSet.ARSPoints_PointSumRow = Nothing
        Dim drFoliarCover As DataAccessModule.PELTALINDataAccess.PELTALINSummaryDataSet.ARSPoints_PointSumRow = Nothing
        Dim drBasalCover As DataAccessModule.PELTALINDataAccess.PELTALINSummaryDataSet.ARSPoints_PointSumRow = Nothing
        Dim drBareGround As DataAccessModule.PELTALINDataAccess.PELTALINSummaryDataSet.ARSPoints_PointSumRow = Nothing
        Try
            ' Reset first so a caller that reuses the flag sees False unless this run hits a
            ' duplicate or an exception.
            ErrMsg = False
            ' Builds the sort expression from groupColumns; for example {"ProjUnit", "Macroplot"}
            ' gives "ProjUnit ASC, Macroplot ASC". An empty list leaves the expression empty, so
            ' the default view keeps the table's own row order.
            For Each grpColumn As String In groupColumns
                If sorts.Length > 0 Then
                    sorts.Append(", ")
                End If
                sorts.Append(grpColumn)
                sorts.Append(" ASC")
            Next
            ' This sets the table's shared DefaultView, so any other code reading that view
            ' afterwards sees the same order.
            WorkingDataset.ARSPoints_Data.DefaultView.Sort = sorts.ToString

            Dim view As DataView = WorkingDataset.ARSPoints_Data.DefaultView
            ' ToTable copies the sorted rows into a separate table, so the summary loop runs in
            ' grouping order and is unaffected by rows added to ARSPoints_PointSum.
            Dim sortArsPoints As DataTable = view.ToTable
            ' Uses its own fixed sort, independent of groupColumns, so the duplicate check works
            ' whatever grouping the caller chose; CurrentRows leaves out deleted rows.
            Dim checkArsPoints As DataTable = New DataView(WorkingDataset.ARSPoints_Data, "", "Macroplot ASC, MonStatus ASC, Transect ASC, Point ASC", DataViewRowState.CurrentRows).ToTable
            Dim index As Integer
            ' Only neighbouring rows are compared, so checkArsPoints is sorted to place rows with
            ' equal Macroplot, MonStatus, Transect and Point next to each other. The first
            ' duplicate found ends the method before any summary row is added.
            For index = 1 To checkArsPoints.Rows.Count - 1
                ' Values are compared as text, so "01" and "1" count as different points. All four
                ' comparisons run because And does not short-circuit, and a DBNull in any key
                ' column makes CStr throw, which sends control to the Catch block. With zero or
                ' one row the loop body never runs.
                If CStr(checkArsPoints.Rows(index)("Macroplot")) = CStr(checkArsPoints.Rows(index - 1)("Macroplot")) And CStr(checkArsPoints.Rows(index)("MonStatus")) = CStr(checkArsPoints.Rows(index - 1)("MonStatus")) And CStr(checkArsPoints.Rows(index)("Transect")) = CStr(checkArsPoints.Rows(index - 1)("Transect")) And CStr(checkArsPoints.Rows(index)("Point")) = CStr(checkArsPoints.Rows(index - 1)("Point")) Then
                    ' Shows only the later row of the duplicate pair, and needs a ProjUnit column.
                    ' Chr(13) & Chr(10) inserts line breaks.
                    MsgBox("Duplicate Transect and Point numbers found on a Macroplot/Sample Event." & Chr(13) & Chr(10) & Chr(13) & Chr(10) & "Fix error in Data Entry and Edit." & Chr(13) & Chr(10) & Chr(13) & Chr(10) & "Project  |  Macroplot  |  SampleEvent  |  Transect  |  Point " & Chr(13) & Chr(10) & CStr(checkArsPoints.Rows(index)("ProjUnit")) & " | " & CStr(checkArsPoints.Rows(index)("Macroplot")) & " | " & CStr(checkArsPoints.Rows(index)("MonStatus")) & " | " & CStr(checkArsPoints.Rows(index)("Transect")) & " | " & CStr(checkArsPoints.Rows(index)("Point")))
                    ErrMsg = True
                    ' Leaving here means ARSPoints_PointSum is left exactly as it was before the
                    ' call.
                    Exit Sub
                End If
            Next


            For Each Row As DataRow In sortArsPoints.Rows

                ' These hold the codes already placed in higher layers for this point: Db for the
                ' top canopy and d1 to d5 for the lower ones. They are reset to "" for every row
                ' so codes from the previous point cannot suppress a count.
                Dim Db_drArsPoints As String = ""
                Dim d1_drArsPoints As String = ""
                Dim d2_drArsPoints As String = ""
                Dim d3_drArsPoints As String = ""
                Dim d4_drArsPoints As String = ""
                Dim d5_drArsPoints As String = ""
                Dim Db_drArsPoints_Fc As String = ""

                ' A new set of ten rows is made for every point, so no row object is added twice.
                'Create New Datarow from dataset
                drTopCan = WorkingDataset.ARSPoints_PointSum.NewARSPoints_PointSumRow
                dr1LowCan = WorkingDataset.ARSPoints_PointSum.NewARSPoints_PointSumRow
                dr2LowCan = WorkingDataset.ARSPoints_PointSum.NewARSPoints_PointSumRow
                dr3LowCan = WorkingDataset.ARSPoints_PointSum.NewARSPoints_PointSumRow
                dr4LowCan = WorkingDataset.ARSPoints_PointSum.NewARSPoints_PointSumRow
                dr5LowCan = WorkingDataset.ARSPoints_PointSum.NewARSPoints_PointSumRow
                drSoilSurf = WorkingDataset.ARSPoints_PointSum.NewARSPoints_PointSumRow
                drFoliarCover = WorkingDataset.ARSPoints_PointSum.NewARSPoints_PointSumRow
                drBasalCover = WorkingDataset.ARSPoints_PointSum.NewARSPoints_PointSumRow
                drBareGround = WorkingDataset.ARSPoints_PointSum.NewARSPoints_PointSumRow

                For Each grpColumn As String In groupColumns
                    ' The top canopy row copies only non-null grouping values, leaving that column
                    ' at its default otherwise. The other nine rows are assigned the source value
                    ' directly, DBNull included.
                    If Not IsDBNull(Row(grpColumn)) Then DirectCast(drTopCan, DataRow)(grpColumn) = Row(grpColumn)
                    'Ensure proper grouping fields are filled in for other PointSum entries
                    DirectCast(dr1LowCan, DataRow)(grpColumn) = Row.Item(grpColumn)
                    DirectCast(dr2LowCan, DataRow)(grpColumn) = Row.Item(grpColumn)
                    DirectCast(dr3LowCan, DataRow)(grpColumn) = Row.Item(grpColumn)
                    DirectCast(dr4LowCan, DataRow)(grpColumn) = Row.Item(grpColumn)
                    DirectCast(dr5LowCan, DataRow)(grpColumn) = Row.Item(grpColumn)
                    DirectCast(drSoilSurf, DataRow)(grpColumn) = Row.Item(grpColumn)
                    DirectCast(drFoliarCover, DataRow)(grpColumn) = Row.Item(grpColumn)
                    DirectCast(drBasalCover, DataRow)(grpColumn) = Row.Item(grpColumn)
                    DirectCast(drBareGround, DataRow)(grpColumn) = Row.Item(grpColumn)
                Next



                'This is for TopCan
                'This is a little more complicated, because NONE and "BR" are not growth forms and are excluded from "SpCovCal" and "HitCnt"
                If CStr(Row("TopCan")) <> "NONE" And CStr(Row("TopCan")) <> "BR" And CStr(Row("TopCan")) <> "BY" And CStr(Row("TopCan")) <> "CB" And CStr(Row("TopCan")) <> "D" And CStr(Row("TopCan")) <> "EL" And CStr(Row("TopCan")) <> "G" And CStr(Row("TopCan")) <> "LC" And CStr(Row("TopCan")) <> "M" And CStr(Row("TopCan")) <> "R" And CStr(Row("TopCan")) <> "S" And CStr(Row("TopCan")) <> "ST" And CStr(Row("TopCan")) <> "L" And CStr(Row("TopCan")) <> "WL" Then
                    ' Reached only when TopCan is outside the fourteen excluded codes.
                    ' Db_drArsPoints stays "" otherwise, so no lower layer is compared against an
                    ' excluded code.
                    drTopCan.Item = CStr(Row.Item("TopCan"))
                    Db_drArsPoints = CStr(Row.Item("TopCan"))
                    drTopCan.Count = 1

                    ' The foliar cover row is filled here but added only further down, under the
                    ' same test. That way it can first collect the heights of the lower canopies.
                    drFoliarCover.Item = "FoliarCover"
                    drFoliarCover.Count = 1

                    If Not IsDBNull(Row.Item("TopCanHt")) Then
                        ' The same height goes to both the top canopy row and the foliar cover
                        ' row.
                        drTopCan.TopCanHt = CType(Row.Item("TopCanHt"), Double)
                        drFoliarCover.TopCanHt = CType(Row.Item("TopCanHt"), Double)
                    End If

                    WorkingDataset.ARSPoints_PointSum.AddARSPoints_PointSumRow(drTopCan)

                End If

                'Row(1) is for 1st lowest canopy data
                If CStr(Row("LowCan1")) <> "Null" Then
                    ' A layer is skipped only when its text is the literal "Null"; a DBNull value
                    ' would make CStr throw instead. Count stays unset when the code repeats the
                    ' top canopy. For example, with TopCan "ARTR" and LowCan1 "ARTR", a row with
                    ' Item "ARTR" is added without a Count, so that species is counted once for
                    ' the point.
                    dr1LowCan.Item = CStr(Row.Item("LowCan1"))
                    d1_drArsPoints = CStr(Row.Item("LowCan1"))
                    If dr1LowCan.Item <> Db_drArsPoints Then dr1LowCan.Count = 1
                    'This is to get the proper "NoHit" value to plot on the graphs.

                    If Not IsDBNull(Row.Item("LowCan1Ht")) Then
                        dr1LowCan.LowCan1Ht = CType(Row.Item("LowCan1Ht"), Double)
                        ' Heights are copied into the foliar row even when TopCan was excluded; in
                        ' that case the foliar row is never added.
                        drFoliarCover.LowCan1Ht = CType(Row.Item("LowCan1Ht"), Double)
                    End If

                    WorkingDataset.ARSPoints_PointSum.AddARSPoints_PointSumRow(dr1LowCan)

                End If


                If CStr(Row("LowCan2")) <> "Null" Then
                    dr2LowCan.Item = CStr(Row.Item("LowCan2"))
                    d2_drArsPoints = CStr(Row.Item("LowCan2"))
                    ' Checks every higher layer. An earlier layer that was "Null" leaves its
                    ' variable at "", which never matches a real code. For example, with TopCan
                    ' "ARTR", LowCan1 "BOGR" and LowCan2 "ARTR", LowCan2 gets no Count.
                    If dr2LowCan.Item <> d1_drArsPoints And dr2LowCan.Item <> Db_drArsPoints Then dr2LowCan.Count = 1

                    If Not IsDBNull(Row.Item("LowCan2Ht")) Then
                        dr2LowCan.LowCan2Ht = CType(Row.Item("LowCan2Ht"), Double)
                        drFoliarCover.LowCan2Ht = CType(Row.Item("LowCan2Ht"), Double)
                    End If

                    WorkingDataset.ARSPoints_PointSum.AddARSPoints_PointSumRow(dr2LowCan)

                End If

                If CStr(Row("LowCan3")) <> "Null" Then
                    dr3LowCan.Item = CStr(Row.Item("LowCan3"))
                    d3_drArsPoints = CStr(Row.Item("LowCan3"))
                    ' Same rule with one more comparison, covering the top canopy and the first
                    ' two lower canopies.
                    If dr3LowCan.Item <> d2_drArsPoints And dr3LowCan.Item <> d1_drArsPoints And dr3LowCan.Item <> Db_drArsPoints Then dr3LowCan.Count = 1
                    If Not IsDBNull(Row.Item("LowCan3Ht")) Then
                        dr3LowCan.LowCan3Ht = CType(Row.Item("LowCan3Ht"), Double)
                        drFoliarCover.LowCan3Ht = CType(Row.Item("LowCan3Ht"), Double)
                    End If

                    WorkingDataset.ARSPoints_PointSum.AddARSPoints_PointSumRow(dr3LowCan)

                End If

                If CStr(Row("LowCan4")) <> "Null" Then
                    dr4LowCan.Item = CStr(Row.Item("LowCan4"))
                    d4_drArsPoints = CStr(Row.Item("LowCan4"))
                    If dr4LowCan.Item <> d3_drArsPoints And dr4LowCan.Item <> d2_drArsPoints And dr4LowCan.Item <> d1_drArsPoints And dr4LowCan.Item <> Db_drArsPoints Then dr4LowCan.Count = 1
                    If Not IsDBNull(Row.Item("LowCan4Ht")) Then
                        dr4LowCan.LowCan4Ht = CType(Row.Item("LowCan4Ht"), Double)
                        drFoliarCover.LowCan4Ht = CType(Row.Item("LowCan4Ht"), Double)
                    End If

                    WorkingDataset.ARSPoints_PointSum.AddARSPoints_PointSumRow(dr4LowCan)

                End If

                If CStr(Row("LowCan5")) <> "Null" Then
                    dr5LowCan.Item = CStr(Row.Item("LowCan5"))
                    d5_drArsPoints = CStr(Row.Item("LowCan5"))
                    ' Each deeper layer compares against all layers above it. Any new layer would
                    ' need its own variable and would have to be added to every later check,
                    ' including the soil surface one.
                    If dr5LowCan.Item <> d4_drArsPoints And dr5LowCan.Item <> d3_drArsPoints And dr5LowCan.Item <> d2_drArsPoints And dr5LowCan.Item <> d1_drArsPoints And dr5LowCan.Item <> Db_drArsPoints Then dr5LowCan.Count = 1
                    If Not IsDBNull(Row.Item("LowCan5Ht")) Then
                        dr5LowCan.LowCan5Ht = CType(Row.Item("LowCan5Ht"), Double)
                        drFoliarCover.LowCan5Ht = CType(Row.Item("LowCan5Ht"), Double)
                    End If

                    WorkingDataset.ARSPoints_PointSum.AddARSPoints_PointSumRow(dr5LowCan)

                End If

                ' This exclusion list must match the top canopy test above, so that the foliar row
                ' is added only when the top canopy row was. It is added here, after all five
                ' lower canopy blocks have written their heights into it.
                If CStr(Row("TopCan")) <> "NONE" And CStr(Row("TopCan")) <> "BR" And CStr(Row("TopCan")) <> "BY" And CStr(Row("TopCan")) <> "CB" And CStr(Row("TopCan")) <> "D" And CStr(Row("TopCan")) <> "EL" And CStr(Row("TopCan")) <> "G" And CStr(Row("TopCan")) <> "LC" And CStr(Row("TopCan")) <> "M" And CStr(Row("TopCan")) <> "R" And CStr(Row("TopCan")) <> "S" And CStr(Row("TopCan")) <> "ST" And CStr(Row("TopCan")) <> "L" And CStr(Row("TopCan")) <> "WL" Then

                    WorkingDataset.ARSPoints_PointSum.AddARSPoints_PointSumRow(drFoliarCover)

                End If

                ' Soil surface code "S" gets no soil surface row. Count is suppressed when the
                ' same code already appears in any canopy layer of this point.
                If CStr(Row("SoilSurf")) <> "Null" And CStr(Row("SoilSurf")) <> "S" Then
                    drSoilSurf.Item = CStr(Row.Item("SoilSurf"))
                    If drSoilSurf.Item <> d5_drArsPoints And drSoilSurf.Item <> d4_drArsPoints And drSoilSurf.Item <> d3_drArsPoints And drSoilSurf.Item <> d2_drArsPoints And drSoilSurf.Item <> d1_drArsPoints And drSoilSurf.Item <> Db_drArsPoints Then drSoilSurf.Count = 1
                    WorkingDataset.ARSPoints_PointSum.AddARSPoints_PointSumRow(drSoilSurf)
                End If

                ' Basal cover is counted when the soil surface holds a code outside this list. For
                ' example, SoilSurf "BOGR" adds a BasalCover row with Count 1, while "L" or "Null"
                ' adds nothing.
                If CStr(Row("SoilSurf")) <> "Null" And CStr(Row("SoilSurf")) <> "BR" And CStr(Row("SoilSurf")) <> "BY" And CStr(Row("SoilSurf")) <> "CB" And CStr(Row("SoilSurf")) <> "D" And CStr(Row("SoilSurf")) <> "EL" And CStr(Row("SoilSurf")) <> "G" And CStr(Row("SoilSurf")) <> "LC" And CStr(Row("SoilSurf")) <> "M" And CStr(Row("SoilSurf")) <> "R" And CStr(Row("SoilSurf")) <> "S" And CStr(Row("SoilSurf")) <> "ST" And CStr(Row("SoilSurf")) <> "L" And CStr(Row("SoilSurf")) <> "WL" Then
                    drBasalCover.Item = "BasalCover"
                    drBasalCover.Count = 1
                    WorkingDataset.ARSPoints_PointSum.AddARSPoints_PointSumRow(drBasalCover)
                End If


                ' Both conditions are required. For example, TopCan "NONE" with SoilSurf "G" adds
                ' no BareGround row, and neither does a vegetated TopCan with SoilSurf "S".
                If CStr(Row("TopCan")) = "NONE" And CStr(Row("SoilSurf")) = "S" Then
                    drBareGround.Item = "BareGround"
                    drBareGround.Count = 1
                    WorkingDataset.ARSPoints_PointSum.AddARSPoints_PointSumRow(drBareGround)
                End If


            Next
        Catch ex As Exception
            ' Rows already added to ARSPoints_PointSum before the failure remain in the table. The
            ' caller learns of the failure only through ErrMsg, since the exception is not passed
            ' on.
            ErrorModule.ExceptionHandling.LogExceptionInFunction(ex, False)
            ErrMsg = True
        End Try
    End Sub

#End Region

End Class
End Namespace
