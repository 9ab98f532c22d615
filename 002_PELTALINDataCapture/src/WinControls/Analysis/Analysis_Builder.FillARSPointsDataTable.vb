' Builds the ARSPoints_Data table of a summary dataset from point-intercept attribute data held in
' the application's current data instance. Each DataDefinition row of the working dataset names a
' sample event. For that event, a method-specific table adapter returns sample data rows, and each
' of those returns attribute rows, and each attribute row becomes one output row. Plot-level
' fields come from the DataDefinition row, transect counts from the sample data row, and point,
' species and height fields from the attribute row. Species values are GUIDs, and they are turned
' into local species symbols through the LocalSpecies table of the same data instance. The two
' methods run one after the other through the same code, so all rows of the first method are added
' before any row of the second.
Imports PELTALIN.DataCapture.DataCaptureApplication
Imports PELTALIN.ClassLibrary.ClassLibrary
Imports PELTALIN.DataAccessModule
Imports System.Drawing
Imports PELTALIN.ClassLibrary.ClassLibrary.Classes
Imports PELTALIN.ClassLibrary.ClassLibrary.Interfaces
Imports PELTALIN.ClassLibrary.ClassLibrary.WinControls
Imports PELTALIN.Utilities
Imports PELTALIN.ClassLibrary.ClassLibrary.DevExpress.DevExpressHandler
Imports PELTALIN.Eyefinder
Imports PELTALIN.ErrorModule
Imports System.Data
Imports PELTALIN.DataAccessModule.BaseClasses

Namespace WinControls.Analysis


    Partial Public Class Analysis_Builder
        Inherits PELTALIN.ClassLibrary.WinControls.AbstractBuilderControl


#Region "Create dataset with updated format for plot data"


        ''' <summary>
        ''' Adds one ARSPoints_Data row for every attribute row of every plot, first for one
        ''' point-intercept method and then for a second. Heights from the first method are copied
        ''' unchanged, and heights from the second are divided by 2.54. Any exception is logged and
        ''' passed on to the caller. Rows added before the failure stay in the table, and the later
        ''' steps are skipped.
        ''' </summary>
        Private Sub FillARSPoints_DataTable(ByRef WorkingDataset As PELTALINDataAccess.PELTALINSummaryDataSet)

            Try

                ' Holds one entry per DataDefinition row, in row order. A sample event shared by
                ' two rows is added twice, and each lookup result is added as returned. The list
                ' is passed to both table adapters below, so it must be complete before either
                ' adapter is built.
                Dim sampleeventlist As New List(Of PELTALINDataAccess.PELTALINDataSet.SampleEventRow)
                For Each pt As PELTALINDataAccess.PELTALINSummaryDataSet.DataDefinitionRow In WorkingDataset.DataDefinition.Rows
                    sampleeventlist.Add(My.Application.CurrentPELTALINDataInstance.DataSet.SampleEvent.FindBySampleEvent_GUID(pt.SampleEvent_GUID))
                Next
                ' Declared once for both methods. The second lookup and the second adapter simply
                ' overwrite these variables.
                Dim method As ProtocolManagerDataAccess.PMDataSet.MethodRow
                Dim da As PELTALINDataAccess.DataTableTableAdapter

                ' The method is looked up in the protocol dataset by a fixed GUID. When no such
                ' method exists, this block is skipped with no message, and processing goes
                ' straight on to the second method.
                method = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.Method.FindByMethod_GUID(New Guid("e2b90b2b-f12e-4e92-ad90-c20a2261da47"))
                If method IsNot Nothing Then
                    ' One adapter is built for each method from the protocol instance, the method
                    ' row and the full sample event list. It is then reused for every plot in the
                    ' loop below.
                    da = My.Application.CurrentPELTALINDataInstance.DataTableFactory.GetDataTableTableAdapter(My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance, method, sampleeventlist, My.Application.CurrentPELTALINDataInstance)

                    'Plotdata table

                    For Each plot As PELTALINDataAccess.PELTALINSummaryDataSet.DataDefinitionRow In WorkingDataset.DataDefinition.Rows


                        ' The sample event is looked up again for each plot rather than taken from
                        ' the list above. Each attribute row under each sample data row adds one
                        ' output row. For example, a plot with two sample data rows of ten
                        ' attribute rows each adds twenty rows.
                        For Each sdt As DataRow In da.GetSampleDataGivenSampleEvent(My.Application.CurrentPELTALINDataInstance.DataSet.SampleEvent.FindBySampleEvent_GUID(plot.SampleEvent_GUID))
                            'Add/update child attributes with each DataTable dr
                            For Each sds As DataRow In da.GetAttributeDataGivenSampleData(sdt)

                                ' Both variables are declared inside the loop, so each attribute
                                ' row gets a new row object. ls is reused for every species lookup
                                ' of that row and is always assigned before it is read.
                                Dim pd As PELTALINDataAccess.PELTALINSummaryDataSet.ARSPoints_DataRow
                                Dim ls As PELTALINDataAccess.PELTALINDataSet.LocalSpeciesRow
                                ' NewARSPoints_DataRow only creates a detached row with the
                                ' table's columns. The row is not in the table until it is added
                                ' after all fields are set, so a failure while filling it leaves
                                ' no partial row behind.
                                pd = WorkingDataset.ARSPoints_Data.NewARSPoints_DataRow
                                With pd
                                    ' A plot-level field is copied only when it is set on the
                                    ' DataDefinition row. A null field is not assigned, so the
                                    ' output column keeps the value the new row started with. The
                                    ' same plot values repeat on every row of that plot.
                                    If Not plot.IsStrataNull Then pd.Strata = plot.Strata
                                    If Not plot.IsPlotCountNull Then pd.PlotCount = plot.PlotCount
                                    If Not plot.IsRegUnitNull Then pd.RegUnit = plot.RegUnit
                                    If Not plot.IsProjUnitNull Then pd.ProjUnit = plot.ProjUnit
                                    If Not plot.IsMacroplot_GUIDNull Then pd.Macroplot_GUID = plot.Macroplot_GUID
                                    If Not plot.IsMacroplotNull Then pd.Macroplot = plot.Macroplot
                                    If Not plot.IsMonStatusNull Then pd.MonStatus = plot.MonStatus
                                    If Not plot.IsMonStatusOrdNull Then pd.MonStatusOrd = plot.MonStatusOrd
                                    ' Transect counts come from the sample data row, not from the
                                    ' attribute row. Every attribute row under one sample data row
                                    ' therefore carries the same NumTran and NumPtsTran.
                                    If Not IsDBNull(sdt.Item("NumTran")) Then pd.NumTran = sdt.Item("NumTran")
                                    If Not IsDBNull(sdt.Item("NumPtsTran")) Then pd.NumPtsTran = sdt.Item("NumPtsTran")
                                    'fill tran, point
                                    If Not IsDBNull(sds.Item("Tran")) Then pd.Transect = sds.Item("Tran")
                                    ' The attribute row's Tran column fills Transect, and Point is
                                    ' copied under its own name. Both are left unassigned when
                                    ' null.
                                    If Not IsDBNull(sds.Item("Point")) Then pd.Point = sds.Item("Point")
                                    'convert guid to LocaLSpecies symbol
                                    If IsDBNull(sds.Item("TopCan")) Then
                                        ' A missing TopCan GUID writes the literal text "Null"
                                        ' instead of leaving the column null.
                                        pd.TopCan = "Null"
                                    Else
                                        ' The stored value is passed to the GUID lookup exactly as
                                        ' it comes from the DataRow. A GUID with no LocalSpecies
                                        ' row also gives "Null", so a missing value and an
                                        ' unmatched GUID look the same in the output.
                                        ls = My.Application.CurrentPELTALINDataInstance.DataSet.LocalSpecies.FindByLocalSpecies_GUID(sds.Item("TopCan"))
                                        If ls Is Nothing Then pd.TopCan = "Null" Else pd.TopCan = ls.LocalSpecies_Symbol

                                    End If
                                    ' LowCan1 to LowCan5 and SoilSurf repeat the TopCan pattern
                                    ' one column at a time. Any change to this mapping has to be
                                    ' made here and again in the second method's block.
                                    If IsDBNull(sds.Item("LowCan1")) Then
                                        pd.LowCan1 = "Null"
                                    Else
                                        ls = My.Application.CurrentPELTALINDataInstance.DataSet.LocalSpecies.FindByLocalSpecies_GUID(sds.Item("LowCan1"))

                                        If ls Is Nothing Then pd.LowCan1 = "Null" Else pd.LowCan1 = ls.LocalSpecies_Symbol
                                    End If
                                    If IsDBNull(sds.Item("LowCan2")) Then
                                        pd.LowCan2 = "Null"
                                    Else
                                        ls = My.Application.CurrentPELTALINDataInstance.DataSet.LocalSpecies.FindByLocalSpecies_GUID(sds.Item("LowCan2"))
                                        If ls Is Nothing Then pd.LowCan2 = "Null" Else pd.LowCan2 = ls.LocalSpecies_Symbol
                                    End If
                                    If IsDBNull(sds.Item("LowCan3")) Then
                                        pd.LowCan3 = "Null"
                                    Else
                                        ls = My.Application.CurrentPELTALINDataInstance.DataSet.LocalSpecies.FindByLocalSpecies_GUID(sds.Item("LowCan3"))
                                        If ls Is Nothing Then pd.LowCan3 = "Null" Else pd.LowCan3 = ls.LocalSpecies_Symbol
                                    End If
                                    If IsDBNull(sds.Item("LowCan4")) Then
                                        pd.LowCan4 = "Null"
                                    Else
                                        ls = My.Application.CurrentPELTALINDataInstance.DataSet.LocalSpecies.FindByLocalSpecies_GUID(sds.Item("LowCan4"))
                                        If ls Is Nothing Then pd.LowCan4 = "Null" Else pd.LowCan4 = ls.LocalSpecies_Symbol
                                    End If
                                    If IsDBNull(sds.Item("LowCan5")) Then
                                        pd.LowCan5 = "Null"
                                    Else
                                        ls = My.Application.CurrentPELTALINDataInstance.DataSet.LocalSpecies.FindByLocalSpecies_GUID(sds.Item("LowCan5"))
                                        If ls Is Nothing Then pd.LowCan5 = "Null" Else pd.LowCan5 = ls.LocalSpecies_Symbol
                                    End If
                                    ' SoilSurf is resolved through LocalSpecies as well, so a
                                    ' surface code appears as a symbol only if it exists as a
                                    ' LocalSpecies row.
                                    If IsDBNull(sds.Item("SoilSurf")) Then
                                        pd.SoilSurf = "Null"
                                    Else
                                        ls = My.Application.CurrentPELTALINDataInstance.DataSet.LocalSpecies.FindByLocalSpecies_GUID(sds.Item("SoilSurf"))
                                        If ls Is Nothing Then pd.SoilSurf = "Null" Else pd.SoilSurf = ls.LocalSpecies_Symbol
                                    End If
                                    ' Heights from this method are copied as stored. Unlike the
                                    ' species columns, a null height is left unassigned rather
                                    ' than written as text.
                                    If Not IsDBNull(sds.Item("Ht")) Then pd.TopCanHt = sds.Item("Ht")
                                    If Not IsDBNull(sds.Item("Ht1")) Then pd.LowCan1Ht = sds.Item("Ht1")
                                    If Not IsDBNull(sds.Item("Ht2")) Then pd.LowCan2Ht = sds.Item("Ht2")
                                    If Not IsDBNull(sds.Item("Ht3")) Then pd.LowCan3Ht = sds.Item("Ht3")
                                    If Not IsDBNull(sds.Item("Ht4")) Then pd.LowCan4Ht = sds.Item("Ht4")
                                    If Not IsDBNull(sds.Item("Ht5")) Then pd.LowCan5Ht = sds.Item("Ht5")



                                End With
                                ' Rows are added one at a time with no check for an existing row.
                                ' Running this method twice on the same dataset therefore adds
                                ' every row again.
                                WorkingDataset.ARSPoints_Data.AddARSPoints_DataRow(pd)

                            Next sds


                        Next sdt


                    Next
                Else

                End If


                ' This is the same kind of lookup for the second method. It runs whether or not
                ' the first method was found, and it reassigns da, so the first adapter is not
                ' used after this point.
                method = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.Method.FindByMethod_GUID(New Guid("16e76ce6-5752-40ed-a813-631fdc7f4495"))
                If method IsNot Nothing Then
                    ' The adapter is built from the same sample event list, and the loop below
                    ' walks the same DataDefinition rows, so both methods are read for the same
                    ' plots.
                    da = My.Application.CurrentPELTALINDataInstance.DataTableFactory.GetDataTableTableAdapter(My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance, method, sampleeventlist, My.Application.CurrentPELTALINDataInstance)

                    'Plotdata table

                    For Each plot As PELTALINDataAccess.PELTALINSummaryDataSet.DataDefinitionRow In WorkingDataset.DataDefinition.Rows


                        ' From here to the heights, each field is filled exactly as for the first
                        ' method. Only the height handling differs.
                        For Each sdt As DataRow In da.GetSampleDataGivenSampleEvent(My.Application.CurrentPELTALINDataInstance.DataSet.SampleEvent.FindBySampleEvent_GUID(plot.SampleEvent_GUID))
                            'Add/update child attributes with each DataTable dr
                            For Each sds As DataRow In da.GetAttributeDataGivenSampleData(sdt)

                                Dim pd As PELTALINDataAccess.PELTALINSummaryDataSet.ARSPoints_DataRow
                                Dim ls As PELTALINDataAccess.PELTALINDataSet.LocalSpeciesRow
                                pd = WorkingDataset.ARSPoints_Data.NewARSPoints_DataRow
                                With pd
                                    If Not plot.IsStrataNull Then pd.Strata = plot.Strata
                                    If Not plot.IsPlotCountNull Then pd.PlotCount = plot.PlotCount
                                    If Not plot.IsRegUnitNull Then pd.RegUnit = plot.RegUnit
                                    If Not plot.IsProjUnitNull Then pd.ProjUnit = plot.ProjUnit
                                    If Not plot.IsMacroplot_GUIDNull Then pd.Macroplot_GUID = plot.Macroplot_GUID
                                    If Not plot.IsMacroplotNull Then pd.Macroplot = plot.Macroplot
                                    If Not plot.IsMonStatusNull Then pd.MonStatus = plot.MonStatus
                                    If Not plot.IsMonStatusOrdNull Then pd.MonStatusOrd = plot.MonStatusOrd
                                    If Not IsDBNull(sdt.Item("NumTran")) Then pd.NumTran = sdt.Item("NumTran")
                                    If Not IsDBNull(sdt.Item("NumPtsTran")) Then pd.NumPtsTran = sdt.Item("NumPtsTran")
                                    'fill tran, point
                                    If Not IsDBNull(sds.Item("Tran")) Then pd.Transect = sds.Item("Tran")
                                    If Not IsDBNull(sds.Item("Point")) Then pd.Point = sds.Item("Point")
                                    'convert guid to LocaLSpecies symbol
                                    If IsDBNull(sds.Item("TopCan")) Then
                                        pd.TopCan = "Null"
                                    Else
                                        ls = My.Application.CurrentPELTALINDataInstance.DataSet.LocalSpecies.FindByLocalSpecies_GUID(sds.Item("TopCan"))
                                        If ls Is Nothing Then pd.TopCan = "Null" Else pd.TopCan = ls.LocalSpecies_Symbol

                                    End If
                                    If IsDBNull(sds.Item("LowCan1")) Then
                                        pd.LowCan1 = "Null"
                                    Else
                                        ls = My.Application.CurrentPELTALINDataInstance.DataSet.LocalSpecies.FindByLocalSpecies_GUID(sds.Item("LowCan1"))

                                        If ls Is Nothing Then pd.LowCan1 = "Null" Else pd.LowCan1 = ls.LocalSpecies_Symbol
                                    End If
                                    If IsDBNull(sds.Item("LowCan2")) Then
                                        pd.LowCan2 = "Null"
                                    Else
                                        ls = My.Application.CurrentPELTALINDataInstance.DataSet.LocalSpecies.FindByLocalSpecies_GUID(sds.Item("LowCan2"))
                                        If ls Is Nothing Then pd.LowCan2 = "Null" Else pd.LowCan2 = ls.LocalSpecies_Symbol
                                    End If
                                    If IsDBNull(sds.Item("LowCan3")) Then
                                        pd.LowCan3 = "Null"
                                    Else
                                        ls = My.Application.CurrentPELTALINDataInstance.DataSet.LocalSpecies.FindByLocalSpecies_GUID(sds.Item("LowCan3"))
                                        If ls Is Nothing Then pd.LowCan3 = "Null" Else pd.LowCan3 = ls.LocalSpecies_Symbol
                                    End If
                                    If IsDBNull(sds.Item("LowCan4")) Then
                                        pd.LowCan4 = "Null"
                                    Else
                                        ls = My.Application.CurrentPELTALINDataInstance.DataSet.LocalSpecies.FindByLocalSpecies_GUID(sds.Item("LowCan4"))
                                        If ls Is Nothing Then pd.LowCan4 = "Null" Else pd.LowCan4 = ls.LocalSpecies_Symbol
                                    End If
                                    If IsDBNull(sds.Item("LowCan5")) Then
                                        pd.LowCan5 = "Null"
                                    Else
                                        ls = My.Application.CurrentPELTALINDataInstance.DataSet.LocalSpecies.FindByLocalSpecies_GUID(sds.Item("LowCan5"))
                                        If ls Is Nothing Then pd.LowCan5 = "Null" Else pd.LowCan5 = ls.LocalSpecies_Symbol
                                    End If
                                    If IsDBNull(sds.Item("SoilSurf")) Then
                                        pd.SoilSurf = "Null"
                                    Else
                                        ls = My.Application.CurrentPELTALINDataInstance.DataSet.LocalSpecies.FindByLocalSpecies_GUID(sds.Item("SoilSurf"))
                                        If ls Is Nothing Then pd.SoilSurf = "Null" Else pd.SoilSurf = ls.LocalSpecies_Symbol
                                    End If
                                    'convert height to inches (22Mar2012)
                                    If Not IsDBNull(sds.Item("Ht")) Then pd.TopCanHt = sds.Item("Ht") / 2.54
                                    ' Each height is divided by 2.54 before it is stored. For
                                    ' example, a stored 25.4 is written as 10, and 5.08 as 2. A
                                    ' null height is skipped, so no division takes place for it.
                                    If Not IsDBNull(sds.Item("Ht1")) Then pd.LowCan1Ht = sds.Item("Ht1") / 2.54
                                    If Not IsDBNull(sds.Item("Ht2")) Then pd.LowCan2Ht = sds.Item("Ht2") / 2.54
                                    If Not IsDBNull(sds.Item("Ht3")) Then pd.LowCan3Ht = sds.Item("Ht3") / 2.54
                                    If Not IsDBNull(sds.Item("Ht4")) Then pd.LowCan4Ht = sds.Item("Ht4") / 2.54
                                    If Not IsDBNull(sds.Item("Ht5")) Then pd.LowCan5Ht = sds.Item("Ht5") / 2.54

                                End With
                                ' No column records which method produced a row. Rows of both
                                ' methods share one table, and they can be told apart only by
                                ' their field values.
                                WorkingDataset.ARSPoints_Data.AddARSPoints_DataRow(pd)

                            Next sds


                        Next sdt


                    Next
                Else

                End If

            Catch ex As Exception
                ' The exception is logged and then passed on to the caller.
                ExceptionHandling.LogExceptionInFunction(ex, False)
                ' A bare Throw rethrows the same exception object with its original stack trace,
                ' so the caller sees the point in the loops where the failure began.
                Throw
            End Try
        End Sub
#End Region


    End Class
End Namespace
