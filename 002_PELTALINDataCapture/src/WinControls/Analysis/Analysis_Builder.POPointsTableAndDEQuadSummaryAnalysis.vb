' Builds the analysis builder's summary tables in a PELTALINSummaryDataSet from the sample data
' held by the current application data instance. The point routine walks each DataDefinition row
' and uses a table adapter built for a fixed method to get that sample event's sample rows and
' their attribute rows. It appends one POPoints_Data row per attribute row, plus a plot-level row
' for a visited sample with no attribute rows, and repeats this for a second method into the same
' table. The quadrat routine calls other members of the class to fill DataDefinition, the DEQuad
' data and its sums, then rescales three sum columns when the metric option is checked. Both
' routines write into the dataset passed in, log any exception and rethrow it.
Imports PELTALIN.DataAccessModule.PELTALINDataAccess.ProtocolQueryComponents
Imports PELTALIN.DataAccessModule.PELTALINDataAccess
Imports PELTALIN.DataAccessModule.ProtocolManagerDataAccess
Imports PELTALIN.DataAccessModule.PELTALINDataAccess.PELTALINDataSet


Imports PELTALIN.ErrorModule
Imports PELTALIN.ClassLibrary.BaseUtilities.DisplayUnit
Imports System.Math

Imports PELTALIN.DataAccessModule.BackendDataAccess

Namespace WinControls.Analysis
Partial Public Class Analysis_Builder
    Inherits PELTALIN.ClassLibrary.WinControls.AbstractBuilderControl

    ''' <summary>
    ''' Appends point rows to WorkingDataset.POPoints_Data and does not clear the table first, so
    ''' calling it twice on one dataset doubles every row. It reads DataDefinition, so that table
    ''' must already be filled; if it is empty, no rows are added.
    ''' </summary>
    Private Sub FillPOPoints_DataTableAnalysis(ByRef WorkingDataset As PELTALINSummaryDataSet)

        Try
            'Strata_POPoint, PlotCount_POPoint, RegUnit_POPoint, ProjUnit_POPoint, Macroplot_POPoint, MonStatus_POPoint,
            'MonStatusOrd_POPoint, NumTran_POPoint, NumQuadTran_POPoint, Transect_POPoint, Point_Item_Lifeform, Height, CanopyLayer, Status, NotBiological 

            Dim daTable As DataTableTableAdapter
            ' Holds each method row in turn, first for the first block and then for the second;
            ' Nothing skips that block.
            Dim curmethod As PMDataSet.MethodRow

            ' Collects the sample event of every DataDefinition row so the adapter is built once
            ' for all of them. A GUID with no matching event adds Nothing to the list.
            Dim sampleeventlist As New List(Of SampleEventRow)
            For Each dataDefRow As PELTALINSummaryDataSet.DataDefinitionRow In WorkingDataset.DataDefinition.Rows
                sampleeventlist.Add(My.Application.CurrentPELTALINDataInstance.DataSet.SampleEvent.FindBySampleEvent_GUID(dataDefRow.SampleEvent_GUID))
            Next

            ' The method is looked up by a fixed GUID. If the protocol data has no such method,
            ' this whole block is skipped and no rows come from it, but the second method is still
            ' tried.
            curmethod = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.Method.FindByMethod_GUID(New Guid("fd8628b4-4527-43c2-9ed2-3add2e8b6e8e"))
            If Not curmethod Is Nothing Then

                ' One adapter serves every DataDefinition row below. Its sample and attribute
                ' queries are made per sample event inside the loop.
                daTable = My.Application.CurrentPELTALINDataInstance.DataTableFactory.GetDataTableTableAdapter(My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance, curmethod, sampleeventlist, My.Application.CurrentPELTALINDataInstance)

                ' A single variable is reused: each pass makes a new detached row with
                ' NewPOPoints_DataRow and only attaches it with AddPOPoints_DataRow.
                Dim rowSummary As PELTALINSummaryDataSet.POPoints_DataRow
                For Each datadefrow As PELTALINSummaryDataSet.DataDefinitionRow In WorkingDataset.DataDefinition.Rows
                    ' The sample event is looked up again by GUID for each DataDefinition row, so
                    ' two definition rows that share an event both produce rows for it.
                    For Each datatablerow As DataRow In daTable.GetSampleDataGivenSampleEvent(My.Application.CurrentPELTALINDataInstance.DataSet.SampleEvent.FindBySampleEvent_GUID(datadefrow.SampleEvent_GUID))
                        ' A sample row with no attribute rows still gets a summary row, but only
                        ' if Visited is true; that row carries only the plot-level fields. The
                        ' Visited value must convert to Boolean for every sample row reached here.
                        If daTable.GetAttributeDataGivenSampleData(datatablerow).Length = 0 AndAlso CBool(datatablerow.Item("Visited")) = True Then
                            rowSummary = WorkingDataset.POPoints_Data.NewPOPoints_DataRow

                            With rowSummary

                                ' Each plot-level field is copied only when it is set in the
                                ' DataDefinition row, so a null there stays null in the summary
                                ' row instead of throwing on read.
                                If Not datadefrow.IsStrataNull Then rowSummary.Strata = datadefrow.Strata
                                If Not datadefrow.IsPlotCountNull Then rowSummary.PlotCount = datadefrow.PlotCount
                                If Not datadefrow.IsRegUnitNull Then rowSummary.RegUnit = datadefrow.RegUnit
                                If Not datadefrow.IsProjUnitNull Then rowSummary.ProjUnit = datadefrow.ProjUnit
                                If Not datadefrow.IsMacroplot_GUIDNull Then rowSummary.Macroplot_GUID = datadefrow.Macroplot_GUID
                                If Not datadefrow.IsMacroplotNull Then rowSummary.Macroplot = datadefrow.Macroplot
                                If Not datadefrow.IsMonStatusNull Then rowSummary.MonStatus = datadefrow.MonStatus
                                If Not datadefrow.IsMonStatusOrdNull Then rowSummary.MonStatusOrd = datadefrow.MonStatusOrd

                            End With

                            ' The placeholder row is attached before the attribute loop. For a
                            ' visited sample with no attributes, the loop below then runs zero
                            ' times.
                            WorkingDataset.POPoints_Data.AddPOPoints_DataRow(rowSummary)
                        End If

                        ' Each attribute row yields one summary row. With zero attribute rows and
                        ' Visited false, the sample contributes nothing.
                        For Each datatablesubrow As DataRow In daTable.GetAttributeDataGivenSampleData(datatablerow)
                            rowSummary = WorkingDataset.POPoints_Data.NewPOPoints_DataRow

                            With rowSummary

                                If Not datadefrow.IsStrataNull Then rowSummary.Strata = datadefrow.Strata
                                If Not datadefrow.IsPlotCountNull Then rowSummary.PlotCount = datadefrow.PlotCount
                                If Not datadefrow.IsRegUnitNull Then rowSummary.RegUnit = datadefrow.RegUnit
                                If Not datadefrow.IsProjUnitNull Then rowSummary.ProjUnit = datadefrow.ProjUnit
                                If Not datadefrow.IsMacroplot_GUIDNull Then rowSummary.Macroplot_GUID = datadefrow.Macroplot_GUID
                                If Not datadefrow.IsMacroplotNull Then rowSummary.Macroplot = datadefrow.Macroplot
                                If Not datadefrow.IsMonStatusNull Then rowSummary.MonStatus = datadefrow.MonStatus
                                If Not datadefrow.IsMonStatusOrdNull Then rowSummary.MonStatusOrd = datadefrow.MonStatusOrd


                                ' NumTran and NumPtsTran come from the parent sample row and
                                ' repeat on every point row of that sample, while Transect and
                                ' Point come from the attribute row itself.
                                If Not IsDBNull(datatablerow.Item("NumTran")) Then rowSummary.NumTran = CInt(datatablerow.Item("NumTran"))
                                If Not IsDBNull(datatablerow.Item("NumPtsTran")) Then rowSummary.NumPtsTran = CInt(datatablerow.Item("NumPtsTran"))
                                If Not IsDBNull(datatablesubrow.Item("Transect")) Then rowSummary.Transect = CInt(datatablesubrow.Item("Transect"))
                                If Not IsDBNull(datatablesubrow.Item("Point")) Then rowSummary.Point = CInt(datatablesubrow.Item("Point"))
                                ' Declared with an initializer inside the loop, so it is reset to
                                ' Nothing for each attribute row and a species from the previous
                                ' point cannot leak into this one.
                                Dim NoTaxonDefault As LocalSpeciesRow = Nothing
                                ' A null species GUID, an unknown species and a species without a
                                ' known life form all fall back to "None". For example, an unknown
                                ' species sets both Item and Lifeform to "None".
                                If IsDBNull(datatablesubrow.Item("Spp_GUID")) Then
                                    rowSummary.Item = "None"
                                    rowSummary.Lifeform = "None"

                                Else
                                    NoTaxonDefault = My.Application.CurrentPELTALINDataInstance.DataSet.LocalSpecies.FindByLocalSpecies_GUID(CType(datatablesubrow.Item("Spp_GUID"), Guid))
                                    If NoTaxonDefault Is Nothing Then
                                        rowSummary.Item = "None"
                                        rowSummary.Lifeform = "None"
                                    Else
                                        rowSummary.Item = NoTaxonDefault.LocalSpecies_Symbol
                                        ' The life form is found through the species' preferred
                                        ' life form GUID. Item can hold a real symbol while
                                        ' Lifeform is "None".
                                        Dim NoTaxonDefaultLifeForm As LU_LifeFormRow = My.Application.CurrentPELTALINDataInstance.DataSet.LU_LifeForm.FindByLU_LifeForm_GUID(NoTaxonDefault.LocalSpecies_PreferedLifeForm_GUID)
                                        If NoTaxonDefaultLifeForm Is Nothing Then
                                            rowSummary.Lifeform = "None"
                                        Else
                                            rowSummary.Lifeform = NoTaxonDefaultLifeForm.LU_LifeForm_Name
                                        End If
                                    End If
                                End If


                                'now determine notbiological
                                If Not NoTaxonDefault Is Nothing Then
                                    ' NotBiological takes the auxiliary species value when there
                                    ' is one, otherwise the master species value. If both are
                                    ' missing, or no species was found, the column is left unset.
                                    If NoTaxonDefault.AuxSpeciesRow Is Nothing Then
                                        If Not NoTaxonDefault.MasterSpeciesRow Is Nothing Then
                                            rowSummary.NotBiological = NoTaxonDefault.MasterSpeciesRow.MasterSpecies_NotBiological
                                        End If
                                    Else
                                        rowSummary.NotBiological = NoTaxonDefault.AuxSpeciesRow.AuxSpecies_NotBiological
                                    End If
                                End If


                                ' CanopyLayer and Status are copied as text only when present in
                                ' the attribute row.
                                If Not IsDBNull(datatablesubrow.Item("CanopyLayer")) Then rowSummary.CanopyLayer = CStr(datatablesubrow.Item("CanopyLayer"))
                                If Not IsDBNull(datatablesubrow.Item("Status")) Then rowSummary.Status = CStr(datatablesubrow.Item("Status"))
                                ' In this block Height is copied as stored, without scaling.
                                If Not IsDBNull(datatablesubrow.Item("Height")) Then rowSummary.Height = CDbl(datatablesubrow.Item("Height"))

                            End With

                            WorkingDataset.POPoints_Data.AddPOPoints_DataRow(rowSummary)
                        Next
                    Next
                Next
            Else

            End If


            ' The second method's rows go into the same POPoints_Data table after all of the first
            ' method's rows. It reuses the sample event list built above.
            curmethod = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.Method.FindByMethod_GUID(New Guid("7d7a6d92-6054-46d1-a7b3-a2a88b0de762"))
            If Not curmethod Is Nothing Then

                daTable = My.Application.CurrentPELTALINDataInstance.DataTableFactory.GetDataTableTableAdapter(My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance, curmethod, sampleeventlist, My.Application.CurrentPELTALINDataInstance)

                Dim rowSummary As PELTALINSummaryDataSet.POPoints_DataRow
                For Each datadefrow As PELTALINSummaryDataSet.DataDefinitionRow In WorkingDataset.DataDefinition.Rows
                    For Each datatablerow As DataRow In daTable.GetSampleDataGivenSampleEvent(My.Application.CurrentPELTALINDataInstance.DataSet.SampleEvent.FindBySampleEvent_GUID(datadefrow.SampleEvent_GUID))
                        ' Same rule as the first block: a visited sample with no attribute rows
                        ' still yields one plot-level row.
                        If daTable.GetAttributeDataGivenSampleData(datatablerow).Length = 0 AndAlso CBool(datatablerow.Item("Visited")) = True Then
                            rowSummary = WorkingDataset.POPoints_Data.NewPOPoints_DataRow

                            With rowSummary

                                If Not datadefrow.IsStrataNull Then rowSummary.Strata = datadefrow.Strata
                                If Not datadefrow.IsPlotCountNull Then rowSummary.PlotCount = datadefrow.PlotCount
                                If Not datadefrow.IsRegUnitNull Then rowSummary.RegUnit = datadefrow.RegUnit
                                If Not datadefrow.IsProjUnitNull Then rowSummary.ProjUnit = datadefrow.ProjUnit
                                If Not datadefrow.IsMacroplot_GUIDNull Then rowSummary.Macroplot_GUID = datadefrow.Macroplot_GUID
                                If Not datadefrow.IsMacroplotNull Then rowSummary.Macroplot = datadefrow.Macroplot
                                If Not datadefrow.IsMonStatusNull Then rowSummary.MonStatus = datadefrow.MonStatus
                                If Not datadefrow.IsMonStatusOrdNull Then rowSummary.MonStatusOrd = datadefrow.MonStatusOrd

                            End With

                            WorkingDataset.POPoints_Data.AddPOPoints_DataRow(rowSummary)
                        End If

                        For Each datatablesubrow As DataRow In daTable.GetAttributeDataGivenSampleData(datatablerow)
                            rowSummary = WorkingDataset.POPoints_Data.NewPOPoints_DataRow

                            With rowSummary

                                If Not datadefrow.IsStrataNull Then rowSummary.Strata = datadefrow.Strata
                                If Not datadefrow.IsPlotCountNull Then rowSummary.PlotCount = datadefrow.PlotCount
                                If Not datadefrow.IsRegUnitNull Then rowSummary.RegUnit = datadefrow.RegUnit
                                If Not datadefrow.IsProjUnitNull Then rowSummary.ProjUnit = datadefrow.ProjUnit
                                If Not datadefrow.IsMacroplot_GUIDNull Then rowSummary.Macroplot_GUID = datadefrow.Macroplot_GUID
                                If Not datadefrow.IsMacroplotNull Then rowSummary.Macroplot = datadefrow.Macroplot
                                If Not datadefrow.IsMonStatusNull Then rowSummary.MonStatus = datadefrow.MonStatus
                                If Not datadefrow.IsMonStatusOrdNull Then rowSummary.MonStatusOrd = datadefrow.MonStatusOrd

                                ' Fields and species handling below follow the first block, with
                                ' the only difference in how Height is stored.
                                If Not IsDBNull(datatablerow.Item("NumTran")) Then rowSummary.NumTran = CInt(datatablerow.Item("NumTran"))
                                If Not IsDBNull(datatablerow.Item("NumPtsTran")) Then rowSummary.NumPtsTran = CInt(datatablerow.Item("NumPtsTran"))
                                If Not IsDBNull(datatablesubrow.Item("Transect")) Then rowSummary.Transect = CInt(datatablesubrow.Item("Transect"))
                                If Not IsDBNull(datatablesubrow.Item("Point")) Then rowSummary.Point = CInt(datatablesubrow.Item("Point"))
                                Dim NoTaxonDefault As LocalSpeciesRow = Nothing
                                If IsDBNull(datatablesubrow.Item("Spp_GUID")) Then
                                    rowSummary.Item = "None"
                                    rowSummary.Lifeform = "None"

                                Else
                                    NoTaxonDefault = My.Application.CurrentPELTALINDataInstance.DataSet.LocalSpecies.FindByLocalSpecies_GUID(CType(datatablesubrow.Item("Spp_GUID"), Guid))
                                    If NoTaxonDefault Is Nothing Then
                                        rowSummary.Item = "None"
                                        rowSummary.Lifeform = "None"
                                    Else
                                        rowSummary.Item = NoTaxonDefault.LocalSpecies_Symbol
                                        Dim NoTaxonDefaultLifeForm As LU_LifeFormRow = My.Application.CurrentPELTALINDataInstance.DataSet.LU_LifeForm.FindByLU_LifeForm_GUID(NoTaxonDefault.LocalSpecies_PreferedLifeForm_GUID)
                                        If NoTaxonDefaultLifeForm Is Nothing Then
                                            rowSummary.Lifeform = "None"
                                        Else
                                            rowSummary.Lifeform = NoTaxonDefaultLifeForm.LU_LifeForm_Name
                                        End If
                                    End If
                                End If

                                'now determine notbiological
                                If Not NoTaxonDefault Is Nothing Then
                                    If NoTaxonDefault.AuxSpeciesRow Is Nothing Then
                                        If Not NoTaxonDefault.MasterSpeciesRow Is Nothing Then
                                            rowSummary.NotBiological = NoTaxonDefault.MasterSpeciesRow.MasterSpecies_NotBiological
                                        End If
                                    Else
                                        rowSummary.NotBiological = NoTaxonDefault.AuxSpeciesRow.AuxSpecies_NotBiological
                                    End If
                                End If

                                If Not IsDBNull(datatablesubrow.Item("CanopyLayer")) Then rowSummary.CanopyLayer = CStr(datatablesubrow.Item("CanopyLayer"))
                                If Not IsDBNull(datatablesubrow.Item("Status")) Then rowSummary.Status = CStr(datatablesubrow.Item("Status"))
                                ' Unlike the first block, Height from this method is multiplied by
                                ' 3.2808. For example, a stored 2 becomes 6.5616.
                                If Not IsDBNull(datatablesubrow.Item("Height")) Then rowSummary.Height = CDbl(datatablesubrow.Item("Height")) * 3.2808

                            End With

                            WorkingDataset.POPoints_Data.AddPOPoints_DataRow(rowSummary)
                        Next
                    Next
                Next
            Else

            End If

        Catch ex As Exception
            ' Errors are logged and passed on to the caller. Rows already added stay in
            ' POPoints_Data, and if the first block throws, the second method's rows are never added.
            ExceptionHandling.LogExceptionInFunction(ex, False)
            Throw
        End Try

    End Sub

    ''' <summary>
    ''' Fills the quadrat summary tables through three other members of the class in a fixed order,
    ''' then rescales three columns of DataSumDEQuad when the metric option is checked.
    ''' </summary>
    Private Sub FillDEQuadSummaryDataAnalysis(ByRef WorkingDataset As PELTALINSummaryDataSet)

        ' Column names passed to FillDEQuad_DataSum; built fresh for each call.
        Dim DEQuadMasterList As New List(Of String)

        Try
            ' The list takes its 16 names from the DEQuad_Data columns, so renaming a column in
            ' the dataset also changes the names passed on.
            DEQuadMasterList.Add(WorkingDataset.DEQuad_Data.StrataColumn.ColumnName)
            DEQuadMasterList.Add(WorkingDataset.DEQuad_Data.PlotCountColumn.ColumnName)
            DEQuadMasterList.Add(WorkingDataset.DEQuad_Data.RegUnitColumn.ColumnName)
            DEQuadMasterList.Add(WorkingDataset.DEQuad_Data.ProjUnitColumn.ColumnName)
            DEQuadMasterList.Add(WorkingDataset.DEQuad_Data.Macroplot_GUIDColumn.ColumnName)
            DEQuadMasterList.Add(WorkingDataset.DEQuad_Data.MacroplotColumn.ColumnName)
            DEQuadMasterList.Add(WorkingDataset.DEQuad_Data.MonStatusOrdColumn.ColumnName)
            DEQuadMasterList.Add(WorkingDataset.DEQuad_Data.MonStatusColumn.ColumnName)
            DEQuadMasterList.Add(WorkingDataset.DEQuad_Data.NumTranColumn.ColumnName)
            DEQuadMasterList.Add(WorkingDataset.DEQuad_Data.NumQuadTranColumn.ColumnName)
            DEQuadMasterList.Add(WorkingDataset.DEQuad_Data.TransectColumn.ColumnName)
            DEQuadMasterList.Add(WorkingDataset.DEQuad_Data.QuadratColumn.ColumnName)
            DEQuadMasterList.Add(WorkingDataset.DEQuad_Data.ItemColumn.ColumnName)
            DEQuadMasterList.Add(WorkingDataset.DEQuad_Data.StatusColumn.ColumnName)
            DEQuadMasterList.Add(WorkingDataset.DEQuad_Data.SizeClColumn.ColumnName)
            DEQuadMasterList.Add(WorkingDataset.DEQuad_Data.AgeClColumn.ColumnName)


            ' DataDefinition is filled first. The point routine in this file reads DataDefinition
            ' rows and adds nothing when that table is empty.
            FillDataDefinition(WorkingDataset)
            FillDEQuad_DataTableAnalysis(WorkingDataset)
            FillDEQuad_DataSum(WorkingDataset, DEQuadMasterList)

            ' The rescaling changes DataSumDEQuad rows in place. Running it twice on the same rows
            ' would scale them twice.
            If Me.radMetric.Checked Then

                For Each dataSumRow As PELTALINSummaryDataSet.DataSumDEQuadRow In WorkingDataset.DataSumDEQuad.Rows

                    If Not dataSumRow.IsHeightNull Then
                        ' A Height of 10 becomes 3.048; a null Height is left null.
                        dataSumRow.Height = dataSumRow.Height * 0.3048
                    End If

                    If Not dataSumRow.IsSqFtmNull Then
                        ' SqFtm is multiplied by 10.7639, so 2 becomes 21.5278.
                        dataSumRow.SqFtm = dataSumRow.SqFtm * 10.7639
                    End If

                    If Not dataSumRow.IsAcreHaNull Then
                        ' AcreHa is multiplied by 2.4711, so 100 becomes 247.11.
                        dataSumRow.AcreHa = dataSumRow.AcreHa * 2.4711

                    End If
                Next

            End If


        Catch ex As Exception
            ' Errors are logged and passed on to the caller. The conversion loop may have stopped
            ' partway, leaving some rows converted and others not.
            ExceptionHandling.LogExceptionInFunction(ex, False)
            Throw
        End Try

    End Sub


End Class
End Namespace
