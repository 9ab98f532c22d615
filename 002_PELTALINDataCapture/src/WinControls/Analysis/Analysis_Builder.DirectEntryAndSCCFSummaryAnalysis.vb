' Fills report and summary tables from data already loaded in the current application instance, as
' partial members of the analysis builder control. FillDirectEntry copies each FuelCalc summary
' row into a new DirectEntry row of the fuel report dataset. That row is keyed by strata or by
' plot, depending on the stratification combo box. FillSCSummaryDataAnalysis builds DataSumSC rows
' for two protocol methods found by fixed GUIDs: one row per attribute record, plus one per
' visited sample that has no attributes. FillCFSummaryDataAnalysis runs the CF fill steps with a
' list of grouping column names. The metric radio button drives a final height rescale in both
' summary fills.
Imports PELTALIN.DataAccessModule
Imports PELTALIN.DataAccessModule.PELTALINDataAccess
Imports PELTALIN.ClassLibrary.WinControls.ValidationControls
Imports PELTALIN.DataCapture.WinControls.Analysis
Imports PELTALIN.DataCapture.CustomTables
Imports PELTALIN.ErrorModule
Namespace WinControls.Analysis
Partial Public Class Analysis_Builder
    Inherits ClassLibrary.WinControls.AbstractBuilderControl

    ''' <summary>
    ''' Appends one DirectEntry row to FuelCalcDataset for every row already in
    ''' SummaryDataset.FuelCalc, in table order, without clearing DirectEntry first, so a second
    ''' call adds a second set of rows. Each target field is set only when its source column is not
    ''' null, so a null source leaves that column of the new row at its default. The stratification
    ''' choice is read once, before the loop, and applies to every row.
    ''' </summary>
    Private Sub FillDirectEntry(ByRef SummaryDataset As PELTALINSummaryDataSet, ByRef FuelCalcDataset As SummaryReports.FuelCalcDataSet)

        ' True for any selected item whose text is not exactly "No Stratification".
        Dim ByStrata As Boolean
        ' This read sits outside the Try. If no item is selected, SelectedItem is Nothing and
        ' ToString throws, and the exception reaches the caller without being logged here.
        If cboStratification.SelectedItem.ToString = "No Stratification" Then
            ByStrata = False
        Else
            ByStrata = True
        End If

        Try

            'add FuelCalc records to DirectEntry
            For Each FuelCalcrow As PELTALINSummaryDataSet.FuelCalcRow In SummaryDataset.FuelCalc.Rows
                ' NewDirectEntryRow only creates a detached row with the table's schema. The row
                ' is not part of DirectEntry until AddDirectEntryRow below, so an exception while
                ' filling it leaves the row out.
                Dim Directrow As SummaryReports.FuelCalcDataSet.DirectEntryRow = FuelCalcDataset.DirectEntry.NewDirectEntryRow
                With Directrow
                    ' With stratification on, the Strata value goes into PlotId, so report rows
                    ' are identified by stratum rather than by plot; a source row with Strata S
                    ' and PlotId P yields PlotId S when stratified and P otherwise.
                    If ByStrata Then
                        ' A null Strata is not replaced by the PlotId; the target PlotId simply
                        ' stays unset for that row.
                        If Not FuelCalcrow.IsStrataNull Then
                            .PlotId = FuelCalcrow.Strata
                        End If
                    Else
                        If Not FuelCalcrow.IsPlotIdNull Then
                            .PlotId = FuelCalcrow.PlotId
                        End If
                    End If

                    ' MonStatus and its ordering value are copied as they are; on the target the
                    ' ordering field is named MonStatusOrder.
                    If Not FuelCalcrow.IsMonStatusNull Then
                        .Monstatus = FuelCalcrow.MonStatus
                    End If

                    If Not FuelCalcrow.IsMonStatusOrdNull Then
                        .MonStatusOrder = FuelCalcrow.MonStatusOrd
                    End If
                    If Not FuelCalcrow.IsDuffLoadNull Then
                        .TotalDuffLoad = Convert.ToDouble(FuelCalcrow.DuffLoad)
                    End If
                    If Not FuelCalcrow.IsDuffDepthNull Then
                        .DuffDepth = FuelCalcrow.DuffDepth
                    End If
                    If Not FuelCalcrow.IsLitterLoadNull Then
                        .LitterLoad = Convert.ToDouble(FuelCalcrow.LitterLoad)
                    End If
                    If Not FuelCalcrow.IsOneHourNull Then
                        .OneHour = Convert.ToDouble(FuelCalcrow.OneHour)
                    End If
                    If Not FuelCalcrow.IsTenHourNull Then
                        .TenHour = Convert.ToDouble(FuelCalcrow.TenHour)
                    End If
                    If Not FuelCalcrow.IsHundredHourNull Then
                        .HundredHour = Convert.ToDouble(FuelCalcrow.HundredHour)
                    End If
                    ' The next 25 blocks copy a five-by-five grid of thousand-hour fields, Dc1 to
                    ' Dc5 each with Sz1 to Sz5, with one null check per cell; a null cell leaves
                    ' only that cell unset.
                    If Not FuelCalcrow.IsThousandHourDc1Sz1Null Then
                        .ThousandHourDc1Sz1 = Convert.ToDouble(FuelCalcrow.ThousandHourDc1Sz1)
                    End If
                    If Not FuelCalcrow.IsThousandHourDc1Sz2Null Then
                        .ThousandHourDC1Sz2 = Convert.ToDouble(FuelCalcrow.ThousandHourDc1Sz2)
                    End If
                    If Not FuelCalcrow.IsThousandHourDc1Sz3Null Then
                        .ThousandHourDC1Sz3 = Convert.ToDouble(FuelCalcrow.ThousandHourDc1Sz3)
                    End If
                    If Not FuelCalcrow.IsThousandHourDc1Sz4Null Then
                        .ThousandHourDC1Sz4 = Convert.ToDouble(FuelCalcrow.ThousandHourDc1Sz4)
                    End If
                    If Not FuelCalcrow.IsThousandHourDc1Sz5Null Then
                        .ThousandHourDC1Sz5 = Convert.ToDouble(FuelCalcrow.ThousandHourDc1Sz5)
                    End If
                    If Not FuelCalcrow.IsThousandHourDc2Sz1Null Then
                        .ThousandHourDc2Sz1 = Convert.ToDouble(FuelCalcrow.ThousandHourDc2Sz1)
                    End If
                    If Not FuelCalcrow.IsThousandHourDc2Sz2Null Then
                        .ThousandHourDc2Sz2 = Convert.ToDouble(FuelCalcrow.ThousandHourDc2Sz2)
                    End If
                    If Not FuelCalcrow.IsThousandHourDc2Sz3Null Then
                        .ThousandHourDc2Sz3 = Convert.ToDouble(FuelCalcrow.ThousandHourDc2Sz3)
                    End If
                    If Not FuelCalcrow.IsThousandHourDc2Sz4Null Then
                        .ThousandHourDc2Sz4 = Convert.ToDouble(FuelCalcrow.ThousandHourDc2Sz4)
                    End If
                    If Not FuelCalcrow.IsThousandHourDc2Sz5Null Then
                        .ThousandHourDc2Sz5 = Convert.ToDouble(FuelCalcrow.ThousandHourDc2Sz5)
                    End If
                    If Not FuelCalcrow.IsThousandHourDc3Sz1Null Then
                        .ThousandHourDc3Sz1 = Convert.ToDouble(FuelCalcrow.ThousandHourDc3Sz1)
                    End If
                    If Not FuelCalcrow.IsThousandHourDc3Sz2Null Then
                        .ThousandHourDc3Sz2 = Convert.ToDouble(FuelCalcrow.ThousandHourDc3Sz2)
                    End If
                    If Not FuelCalcrow.IsThousandHourDc3Sz3Null Then
                        .ThousandHourDc3Sz3 = Convert.ToDouble(FuelCalcrow.ThousandHourDc3Sz3)
                    End If
                    If Not FuelCalcrow.IsThousandHourDc3Sz4Null Then
                        .ThousandHourDc3Sz4 = Convert.ToDouble(FuelCalcrow.ThousandHourDc3Sz4)
                    End If
                    If Not FuelCalcrow.IsThousandHourDc3Sz5Null Then
                        .ThousandHourDc3Sz5 = Convert.ToDouble(FuelCalcrow.ThousandHourDc3Sz5)
                    End If
                    If Not FuelCalcrow.IsThousandHourDc4Sz1Null Then
                        .ThousandHourDc4Sz1 = Convert.ToDouble(FuelCalcrow.ThousandHourDc4Sz1)
                    End If
                    If Not FuelCalcrow.IsThousandHourDc4Sz2Null Then
                        .ThousandHourDc4Sz2 = Convert.ToDouble(FuelCalcrow.ThousandHourDc4Sz2)
                    End If
                    If Not FuelCalcrow.IsThousandHourDc4Sz3Null Then
                        .ThousandHourDc4Sz3 = Convert.ToDouble(FuelCalcrow.ThousandHourDc4Sz3)
                    End If
                    If Not FuelCalcrow.IsThousandHourDc4Sz4Null Then
                        .ThousandHourDc4Sz4 = Convert.ToDouble(FuelCalcrow.ThousandHourDc4Sz4)
                    End If
                    If Not FuelCalcrow.IsThousandHourDc4Sz5Null Then
                        .ThousandHourDc4Sz5 = Convert.ToDouble(FuelCalcrow.ThousandHourDc4Sz5)
                    End If
                    If Not FuelCalcrow.IsThousandHourDc5Sz1Null Then
                        .ThousandHourDc5Sz1 = Convert.ToDouble(FuelCalcrow.ThousandHourDc5Sz1)
                    End If
                    If Not FuelCalcrow.IsThousandHourDc5Sz2Null Then
                        .ThousandHourDc5Sz2 = Convert.ToDouble(FuelCalcrow.ThousandHourDc5Sz2)
                    End If
                    If Not FuelCalcrow.IsThousandHourDc5Sz3Null Then
                        .ThousandHourDc5Sz3 = Convert.ToDouble(FuelCalcrow.ThousandHourDc5Sz3)
                    End If
                    If Not FuelCalcrow.IsThousandHourDc5Sz4Null Then
                        .ThousandHourDc5Sz4 = Convert.ToDouble(FuelCalcrow.ThousandHourDc5Sz4)
                    End If
                    If Not FuelCalcrow.IsThousandHourDc5Sz5Null Then
                        .ThousandHourDc5Sz5 = Convert.ToDouble(FuelCalcrow.ThousandHourDc5Sz5)
                    End If
                    If Not FuelCalcrow.IsGrassLoadDeadNull Then
                        .GrassLoadDead = Convert.ToDouble(FuelCalcrow.GrassLoadDead)
                    End If
                    If Not FuelCalcrow.IsGrassLoadLiveNull Then
                        .GrassLoadLive = Convert.ToDouble(FuelCalcrow.GrassLoadLive)
                    End If
                    If Not FuelCalcrow.IsShrubLoadDeadNull Then
                        .ShrubLoadDead = FuelCalcrow.ShrubLoadDead
                    End If
                    If Not FuelCalcrow.IsShrubLoadLiveNull Then
                        .ShrubLoadLive = Convert.ToDouble(FuelCalcrow.ShrubLoadLive)
                    End If
                    If Not FuelCalcrow.IsLichenLoadNull Then
                        .LichenLoad = Convert.ToDouble(FuelCalcrow.LichenLoad)
                    End If
                    If Not FuelCalcrow.IsLiveMossLoadNull Then
                        .LiveMossLoad = Convert.ToDouble(FuelCalcrow.LiveMossLoad)
                    End If
                    If Not FuelCalcrow.IsDeadMossLoadNull Then
                        .DeadMossLoad = Convert.ToDouble(FuelCalcrow.DeadMossLoad)
                    End If
                    ' Both pile fields are likewise copied without conversion.
                    If Not FuelCalcrow.IsFractionGroundAreaPileCoveredNull Then
                        .FractionGroundAreaPileCovered = FuelCalcrow.FractionGroundAreaPileCovered
                    End If
                    If Not FuelCalcrow.IsPileLoadWholePlotNull Then
                        .PileLoadWholePlot = FuelCalcrow.PileLoadWholePlot
                    End If
                End With

                ' Rows are added one at a time, so if an add or a later row throws, the rows
                ' already added stay in DirectEntry.
                FuelCalcDataset.DirectEntry.AddDirectEntryRow(Directrow)
            Next

        Catch ex As Exception
            ' The exception is logged and raised again, so the caller can tell a partial fill from a
            ' complete one.
            ExceptionHandling.LogExceptionInHandler(ex, False)
            ' Throw without an argument rethrows the same exception object with its original stack
            ' trace.
            Throw
        End Try


    End Sub

    ''' <summary>
    ''' Builds DataSumSC rows in WorkingDataset from the sample and attribute records of up to two
    ''' protocol methods, each looked up by a fixed GUID in the current protocol dataset. Each
    ''' method is handled on its own: a method that is not found is skipped, and the other one still
    ''' runs. Rows are appended to DataSumSC without clearing it first.
    ''' </summary>
    Private Sub FillSCSummaryDataAnalysis(ByRef WorkingDataset As PELTALINSummaryDataSet)
        Try
            Dim SCAdpt As PELTALINDataAccess.DataTableTableAdapter
            Dim SCMethod As ProtocolManagerDataAccess.PMDataSet.MethodRow
            Dim SCRow As PELTALINSummaryDataSet.DataSumSCRow

            ' SampleList is built once and handed to both adapters, with one entry per
            ' DataDefinition row in table order.
            Dim SampleList As New List(Of PELTALINDataSet.SampleEventRow)
            ' FillDataDefinition runs first because both passes below read
            ' WorkingDataset.DataDefinition.
            FillDataDefinition(WorkingDataset)
            For Each Def As PELTALINSummaryDataSet.DataDefinitionRow In WorkingDataset.DataDefinition.Rows
                ' FindBySampleEvent_GUID returns Nothing when no SampleEvent matches the GUID, and
                ' that Nothing is still added to the list.
                SampleList.Add(My.Application.CurrentPELTALINDataInstance.DataSet.SampleEvent.FindBySampleEvent_GUID(Def.SampleEvent_GUID))
            Next

            'get SC SummaryData
            SCMethod = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.Method.FindByMethod_GUID(New Guid("61FD1A2F-DB31-4301-B040-E3316FFBB735"))
            ' If the protocol has no method with this GUID, the whole first pass is skipped and
            ' only the second method's rows are produced.
            If SCMethod IsNot Nothing Then
                ' The adapter is built from the protocol instance, the method and the collected
                ' sample events, and it supplies the sample and attribute rows read below.
                SCAdpt = My.Application.CurrentPELTALINDataInstance.DataTableFactory.GetDataTableTableAdapter(My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance,
                                                                                          SCMethod,
                                                                                          SampleList,
                                                                                          My.Application.CurrentPELTALINDataInstance)
                ' Rows are produced in DataDefinition order and, within each definition, in the
                ' order the adapter returns sample rows.
                For Each DataDefRow As PELTALINSummaryDataSet.DataDefinitionRow In WorkingDataset.DataDefinition.Rows
                    ' The sample event is looked up again by GUID for each definition row rather
                    ' than taken from SampleList.
                    For Each Row As DataRow In SCAdpt.GetSampleDataGivenSampleEvent(My.Application.CurrentPELTALINDataInstance.DataSet.SampleEvent.FindBySampleEvent_GUID(DataDefRow.SampleEvent_GUID))


                        ' A visited sample event with no attribute rows still gets one row
                        ' carrying only the definition fields, so the plot appears in the summary.
                        ' "AndAlso" reads Visited only when there are no attribute rows. A DBNull
                        ' Visited then makes CBool throw, and the outer Catch ends the whole fill.
                        ' The rows added so far are kept.
                        If SCAdpt.GetAttributeDataGivenSampleData(Row).Length = 0 AndAlso CBool(Row.Item("Visited")) = True Then
                            ' The placeholder row gets only the seven definition fields. Item,
                            ' Status, SizeCl, AgeCl, Cover and Height stay unset, so its Height is
                            ' null and the metric pass skips it.
                            SCRow = WorkingDataset.DataSumSC.NewDataSumSCRow
                            With SCRow
                                If Not DataDefRow.IsStrataNull Then
                                    SCRow.Strata = DataDefRow.Strata
                                End If
                                If Not DataDefRow.IsPlotCountNull Then
                                    SCRow.PlotCount = DataDefRow.PlotCount
                                End If
                                If Not DataDefRow.IsRegUnitNull Then
                                    SCRow.RegUnit = DataDefRow.RegUnit
                                End If
                                If Not DataDefRow.IsProjUnitNull Then
                                    SCRow.ProjUnit = DataDefRow.ProjUnit
                                End If
                                If Not DataDefRow.IsMacroplotNull Then
                                    SCRow.Macroplot = DataDefRow.Macroplot
                                End If
                                If Not DataDefRow.IsMonStatusNull Then
                                    SCRow.MonStatus = DataDefRow.MonStatus
                                End If
                                If Not DataDefRow.IsMonStatusOrdNull Then
                                    SCRow.MonStatusOrd = DataDefRow.MonStatusOrd
                                End If

                            End With
                            WorkingDataset.DataSumSC.AddDataSumSCRow(SCRow)
                        End If

                        ' Each attribute row of the sample becomes its own DataSumSC row; a sample
                        ' with three attribute rows yields three rows, each repeating the same
                        ' definition fields. GetAttributeDataGivenSampleData is called a second
                        ' time here for the same Row.
                        For Each AttrRow As DataRow In SCAdpt.GetAttributeDataGivenSampleData(Row)
                            SCRow = WorkingDataset.DataSumSC.NewDataSumSCRow
                            With SCRow
                                If Not DataDefRow.IsStrataNull Then
                                    SCRow.Strata = DataDefRow.Strata
                                End If
                                If Not DataDefRow.IsPlotCountNull Then
                                    SCRow.PlotCount = DataDefRow.PlotCount
                                End If
                                If Not DataDefRow.IsRegUnitNull Then
                                    SCRow.RegUnit = DataDefRow.RegUnit
                                End If
                                If Not DataDefRow.IsProjUnitNull Then
                                    SCRow.ProjUnit = DataDefRow.ProjUnit
                                End If
                                If Not DataDefRow.IsMacroplotNull Then
                                    SCRow.Macroplot = DataDefRow.Macroplot
                                End If
                                If Not DataDefRow.IsMonStatusNull Then
                                    SCRow.MonStatus = DataDefRow.MonStatus
                                End If
                                If Not DataDefRow.IsMonStatusOrdNull Then
                                    SCRow.MonStatusOrd = DataDefRow.MonStatusOrd
                                End If


                                'put attr row vlaues into here
                                If IsDBNull(AttrRow.Item("Spp_GUID")) Then
                                    ' A DBNull species GUID is reported as the text "None", the
                                    ' same value used for an unknown species below.
                                    .Item = "None"
                                Else
                                    ' The value is cast with CType, so a value that is not a Guid
                                    ' throws. A GUID with no LocalSpecies match gives Nothing and
                                    ' falls back to "None"; otherwise the species symbol is
                                    ' stored.
                                    Dim spprow As PELTALINDataSet.LocalSpeciesRow
                                    spprow = My.Application.CurrentPELTALINDataInstance.DataSet.LocalSpecies.FindByLocalSpecies_GUID(CType(AttrRow.Item("Spp_GUID"), Guid))
                                    If spprow Is Nothing Then
                                        .Item = "None"
                                    Else
                                        .Item = spprow.LocalSpecies_Symbol
                                    End If
                                End If

                                ' Each attribute column is copied only when it is not DBNull. CStr
                                ' and CDbl throw on values they cannot convert, which ends the
                                ' fill through the outer Catch.
                                If IsDBNull(AttrRow.Item("Status")) = False Then .Status = CStr(AttrRow.Item("Status"))
                                If IsDBNull(AttrRow.Item("SizeCl")) = False Then .SizeCl = CStr(AttrRow.Item("SizeCl"))
                                If IsDBNull(AttrRow.Item("AgeCl")) = False Then .AgeCl = CStr(AttrRow.Item("AgeCl"))
                                If IsDBNull(AttrRow.Item("Cover")) = False Then .Cover = CDbl(AttrRow.Item("Cover"))
                                ' Heights from this first method are stored unscaled; only the
                                ' metric pass at the end changes them.
                                If IsDBNull(AttrRow.Item("Height")) = False Then .Height = CDbl(AttrRow.Item("Height"))

                            End With
                            ' The row is added at once, so rows from earlier attribute rows
                            ' survive a later exception.
                            WorkingDataset.DataSumSC.AddDataSumSCRow(SCRow)
                        Next
                    Next
                Next
            Else

            End If
            ' This is the second method GUID, handled the same way as the first except for the
            ' height scaling.
            SCMethod = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.Method.FindByMethod_GUID(New Guid("4FF4F43F-B097-4EFC-9316-1E457734D385"))
            ' Rows for this method are appended after all of the first method's rows in the same
            ' DataSumSC table, using the same SampleList. If this method is missing, the first
            ' method's rows stand alone.
            If SCMethod IsNot Nothing Then
                SCAdpt = My.Application.CurrentPELTALINDataInstance.DataTableFactory.GetDataTableTableAdapter(My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance,
                                                                                          SCMethod,
                                                                                          SampleList,
                                                                                          My.Application.CurrentPELTALINDataInstance)
                For Each DataDefRow As PELTALINSummaryDataSet.DataDefinitionRow In WorkingDataset.DataDefinition.Rows
                    For Each Row As DataRow In SCAdpt.GetSampleDataGivenSampleEvent(My.Application.CurrentPELTALINDataInstance.DataSet.SampleEvent.FindBySampleEvent_GUID(DataDefRow.SampleEvent_GUID))


                        ' Same rule as the first method: visited plots with no attribute rows get
                        ' one row of definition fields only. A DBNull Visited on a plot with no
                        ' attribute rows throws and stops the fill.
                        If SCAdpt.GetAttributeDataGivenSampleData(Row).Length = 0 AndAlso CBool(Row.Item("Visited")) = True Then
                            ' The placeholder row again leaves every attribute column unset,
                            ' including Height.
                            SCRow = WorkingDataset.DataSumSC.NewDataSumSCRow
                            With SCRow
                                If Not DataDefRow.IsStrataNull Then
                                    SCRow.Strata = DataDefRow.Strata
                                End If
                                If Not DataDefRow.IsPlotCountNull Then
                                    SCRow.PlotCount = DataDefRow.PlotCount
                                End If
                                If Not DataDefRow.IsRegUnitNull Then
                                    SCRow.RegUnit = DataDefRow.RegUnit
                                End If
                                If Not DataDefRow.IsProjUnitNull Then
                                    SCRow.ProjUnit = DataDefRow.ProjUnit
                                End If
                                If Not DataDefRow.IsMacroplotNull Then
                                    SCRow.Macroplot = DataDefRow.Macroplot
                                End If
                                If Not DataDefRow.IsMonStatusNull Then
                                    SCRow.MonStatus = DataDefRow.MonStatus
                                End If
                                If Not DataDefRow.IsMonStatusOrdNull Then
                                    SCRow.MonStatusOrd = DataDefRow.MonStatusOrd
                                End If

                            End With
                            WorkingDataset.DataSumSC.AddDataSumSCRow(SCRow)
                        End If

                        ' As in the first method, there is one row per attribute row, and the
                        ' species and attribute columns are copied the same way.
                        For Each AttrRow As DataRow In SCAdpt.GetAttributeDataGivenSampleData(Row)
                            SCRow = WorkingDataset.DataSumSC.NewDataSumSCRow
                            With SCRow
                                If Not DataDefRow.IsStrataNull Then
                                    SCRow.Strata = DataDefRow.Strata
                                End If
                                If Not DataDefRow.IsPlotCountNull Then
                                    SCRow.PlotCount = DataDefRow.PlotCount
                                End If
                                If Not DataDefRow.IsRegUnitNull Then
                                    SCRow.RegUnit = DataDefRow.RegUnit
                                End If
                                If Not DataDefRow.IsProjUnitNull Then
                                    SCRow.ProjUnit = DataDefRow.ProjUnit
                                End If
                                If Not DataDefRow.IsMacroplotNull Then
                                    SCRow.Macroplot = DataDefRow.Macroplot
                                End If
                                If Not DataDefRow.IsMonStatusNull Then
                                    SCRow.MonStatus = DataDefRow.MonStatus
                                End If
                                If Not DataDefRow.IsMonStatusOrdNull Then
                                    SCRow.MonStatusOrd = DataDefRow.MonStatusOrd
                                End If

                                'put attr row vlaues into here
                                If IsDBNull(AttrRow.Item("Spp_GUID")) Then
                                    .Item = "None"
                                Else
                                    Dim spprow As PELTALINDataSet.LocalSpeciesRow
                                    spprow = My.Application.CurrentPELTALINDataInstance.DataSet.LocalSpecies.FindByLocalSpecies_GUID(CType(AttrRow.Item("Spp_GUID"), Guid))
                                    If spprow Is Nothing Then
                                        .Item = "None"
                                    Else
                                        .Item = spprow.LocalSpecies_Symbol
                                    End If
                                End If

                                If IsDBNull(AttrRow.Item("Status")) = False Then .Status = CStr(AttrRow.Item("Status"))
                                If IsDBNull(AttrRow.Item("SizeCl")) = False Then .SizeCl = CStr(AttrRow.Item("SizeCl"))
                                If IsDBNull(AttrRow.Item("AgeCl")) = False Then .AgeCl = CStr(AttrRow.Item("AgeCl"))
                                If IsDBNull(AttrRow.Item("Cover")) = False Then .Cover = CDbl(AttrRow.Item("Cover"))
                                ' Heights are multiplied by 3.2808 as they are read; a stored 2
                                ' becomes 6.5616. Only this method applies the factor.
                                If IsDBNull(AttrRow.Item("Height")) = False Then .Height = CDbl(AttrRow.Item("Height")) * 3.2808

                            End With
                            WorkingDataset.DataSumSC.AddDataSumSCRow(SCRow)
                        Next
                    Next
                Next
            Else

            End If
            ' The metric pass runs after both method blocks, whichever method is found. It
            ' converts every DataSumSC row, including rows from the first method and any rows
            ' already in the table. Example: 10 becomes 3.048.
            If radMetric.Checked = True Then
                For Each sumRow As PELTALINSummaryDataSet.DataSumSCRow In WorkingDataset.DataSumSC
                    If Not sumRow.IsHeightNull Then
                        ' The factor is also applied to second-method rows, so the two factors
                        ' combine: 2 × 3.2808 = 6.5616, then 6.5616 × 0.3048 ≈ 1.99998. A
                        ' first-method height of 2 becomes 0.6096.
                        sumRow.Height = sumRow.Height * 0.3048
                    End If
                Next
            End If
        Catch ex As Exception
            ' The exception is logged and not rethrown, unlike in FillDirectEntry, so the call
            ' returns normally with whatever rows were added before the failure, and the metric
            ' pass does not run.
            ExceptionHandling.LogExceptionInFunction(ex, False)
        End Try
    End Sub

    ''' <summary>
    ''' Fills the CF summary by running three steps on WorkingDataset in a fixed order, then
    ''' rescales DataSumCF heights when metric output is selected.
    ''' </summary>
    Private Sub FillCFSummaryDataAnalysis(ByRef WorkingDataset As PELTALINSummaryDataSet)
        Try
            ' CF_Key holds the names of 15 CF_Data columns, taken from the typed column objects so
            ' that the names follow the dataset schema. The list is passed to FillCF_DataSum in
            ' the order the names were added.
            Dim CF_Key As New List(Of String)
            CF_Key.Add(WorkingDataset.CF_Data.StrataColumn.ColumnName)
            CF_Key.Add(WorkingDataset.CF_Data.PlotCountColumn.ColumnName)
            CF_Key.Add(WorkingDataset.CF_Data.RegUnitColumn.ColumnName)
            CF_Key.Add(WorkingDataset.CF_Data.ProjUnitColumn.ColumnName)
            CF_Key.Add(WorkingDataset.CF_Data.Macroplot_GUIDColumn.ColumnName)
            CF_Key.Add(WorkingDataset.CF_Data.MacroplotColumn.ColumnName)
            CF_Key.Add(WorkingDataset.CF_Data.MonStatusOrdColumn.ColumnName)
            CF_Key.Add(WorkingDataset.CF_Data.MonStatusColumn.ColumnName)
            CF_Key.Add(WorkingDataset.CF_Data.NumTranColumn.ColumnName)
            CF_Key.Add(WorkingDataset.CF_Data.NumQuadTranColumn.ColumnName)
            CF_Key.Add(WorkingDataset.CF_Data.TransectColumn.ColumnName)
            CF_Key.Add(WorkingDataset.CF_Data.QuadratColumn.ColumnName)
            CF_Key.Add(WorkingDataset.CF_Data.ItemColumn.ColumnName)
            CF_Key.Add(WorkingDataset.CF_Data.StatusColumn.ColumnName)
            CF_Key.Add(WorkingDataset.CF_Data.TypeCovColumn.ColumnName)

            ' The three calls run in this order on the same dataset: definitions first, then the
            ' CF data table, then the summary with CF_Key.
            FillDataDefinition(WorkingDataset)
            FillCF_DataTableAnalysis(WorkingDataset)
            FillCF_DataSum(WorkingDataset, CF_Key)

            ' Only DataSumCF rows are converted, after FillCF_DataSum has produced them; a height
            ' of 5 becomes 1.524. Rows with a null height are skipped.
            If radMetric.Checked = True Then
                For Each sumRow As PELTALINSummaryDataSet.DataSumCFRow In WorkingDataset.DataSumCF.Rows
                    If Not sumRow.IsHeightNull Then
                        sumRow.Height = sumRow.Height * 0.3048
                    End If
                Next
            End If
        Catch ex As Exception
            ' If any step throws, the later steps and the metric pass do not run. The exception is
            ' logged without being rethrown, so the caller sees a normal return.
            ExceptionHandling.LogExceptionInFunction(ex, False)
        End Try
    End Sub

End Class
End Namespace
