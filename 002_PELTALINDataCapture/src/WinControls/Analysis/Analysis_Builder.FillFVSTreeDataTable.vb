Imports PELTALIN.DataAccessModule.PELTALINDataAccess
Imports PELTALIN.DataAccessModule.ProtocolManagerDataAccess
Imports PELTALIN.ErrorModule

Namespace WinControls.Analysis
Partial Public Class Analysis_Builder
    Inherits PELTALIN.ClassLibrary.WinControls.AbstractBuilderControl

    ''' <summary>
    ''' Fills WorkingDataset.FVS_Tree with one row per tree record or size-class record from the
    ''' eight tree methods: individual, BAF, diameter class and height class, each in imperial and
    ''' metric. Rows are built for every event in WorkingDataset.DataDefinition. Metric values are
    ''' converted to inches, feet and per-acre counts before they are written. The grouping radio
    ''' buttons decide two things: the stand and plot ids, and whether counts divide by each plot's
    ''' own size or by the area pooled per stratum and status. In one-stand mode the Strata of every
    ''' DataDefinition row is overwritten, and that change stays on the caller's rows after this sub
    ''' returns.
    ''' </summary>
    Private Sub FillFVSTree_DataTable(ByRef WorkingDataset As PELTALINSummaryDataSet)

        ' treeIndiv is the adapter for the imperial individual-tree method. Each of the eight
        ' methods has the same three locals: an adapter, the protocol method row it is built from,
        ' and the event list passed to the factory. The adapter stays Nothing unless the protocol
        ' holds the method, and every later use tests it for Nothing first.
        Dim treeIndiv As DataTableTableAdapter
        ' Holds the result of the GUID lookup in the protocol's Method table. A Nothing value here
        ' is the only thing that stops the individual-tree adapter from being built.
        Dim treeIndivMethod As PMDataSet.MethodRow
        ' Gets one SampleEvent row per DataDefinition row, in the same order as the table, before
        ' the adapter is built. The list is handed to the factory as it stands at that moment.
        Dim treeIndivEvents As New List(Of PELTALINDataSet.SampleEventRow)
        ' The imperial BAF adapter. Its counts come from each sample row's BAF and each tree's
        ' DBH, not from a plot area, so it adds nothing to the four pooled area totals.
        Dim treeBAF As DataTableTableAdapter
        ' Nothing here means the protocol has no BAF method, and both the BAF row block and its
        ' adapter are skipped.
        Dim treeBAFMethod As PMDataSet.MethodRow
        ' Filled with the same events, in the same order, as the other seven lists.
        Dim treeBAFEvents As New List(Of PELTALINDataSet.SampleEventRow)
        ' The imperial diameter size-class adapter. Its MacroPlotSize values feed
        ' fuelPlotsInStrata, and every row it yields gets the fixed Tree_ID 998.
        Dim treeSizeClDia As DataTableTableAdapter
        ' Nothing here skips every diameter-class step: the fuel-area sum and the row block.
        Dim treeSizeClDiaMethod As PMDataSet.MethodRow
        ' Event list for the diameter size-class adapter, built in the same loop as the others.
        Dim treeSizeClDiaEvents As New List(Of PELTALINDataSet.SampleEventRow)
        ' The imperial height size-class adapter. Its MicroPlotSize values feed
        ' microPlotsInStrata, and its rows get Tree_ID 999 and the fixed DBH 0.1.
        Dim treeSizeClHt As DataTableTableAdapter
        ' Nothing here skips both the microplot sum and the height-class rows.
        Dim treeSizeClHtMethod As PMDataSet.MethodRow
        ' Event list for the height size-class adapter.
        Dim treeSizeClHtEvents As New List(Of PELTALINDataSet.SampleEventRow)
        ' The metric individual-tree adapter. Its plot sizes are converted from hectares to acres
        ' in the area pass. Diameters are converted from centimetres and heights from metres when
        ' rows are written.
        Dim treeIndivMetric As DataTableTableAdapter
        ' Looked up by its own GUID, separate from the imperial individual-tree method, so a
        ' protocol may hold either one, both or neither.
        Dim treeIndivMetricMethod As PMDataSet.MethodRow
        ' Event list for the metric individual-tree adapter.
        Dim treeIndivMetricEvents As New List(Of PELTALINDataSet.SampleEventRow)
        ' The metric BAF adapter. Like the imperial BAF method it adds no plot area, and its count
        ' formula converts DBH to inches before squaring.
        Dim treeBAFMetric As DataTableTableAdapter
        ' Nothing here skips the metric BAF row block.
        Dim treeBAFMetricMethod As PMDataSet.MethodRow
        ' Event list for the metric BAF adapter.
        Dim treeBAFMetricEvents As New List(Of PELTALINDataSet.SampleEventRow)
        ' The metric diameter size-class adapter. Its macroplot sizes are added to
        ' fuelPlotsInStrata after conversion to acres, so imperial and metric diameter classes
        ' share one pooled total.
        Dim treeSizeClDiaMetric As DataTableTableAdapter
        ' Nothing here skips the metric diameter-class area sum and row block.
        Dim treeSizeClDiaMetricMethod As PMDataSet.MethodRow
        ' Event list for the metric diameter size-class adapter.
        Dim treeSizeClDiaMetricEvents As New List(Of PELTALINDataSet.SampleEventRow)
        ' The metric height size-class adapter. Its microplot sizes join microPlotsInStrata after
        ' conversion to acres.
        Dim treeSizeClHtMetric As DataTableTableAdapter
        ' Nothing here skips the metric height-class area sum and row block.
        Dim treeSizeClHtMetricMethod As PMDataSet.MethodRow
        ' Event list for the metric height size-class adapter.
        Dim treeSizeClHtMetricEvents As New List(Of PELTALINDataSet.SampleEventRow)

        ' One FVS_Tree row variable is reused by all eight blocks. It gets a fresh detached row
        ' from NewFVS_TreeRow for every attribute row, so no field value carries over from one
        ' tree to the next.
        Dim row As PELTALINSummaryDataSet.FVS_TreeRow

        ' The local species row matched to the tree's Spp_GUID. Species comes from its symbol, and
        ' its master or aux link leads to the scientific name. It is reassigned before each read.
        Dim spRow As PELTALINDataSet.LocalSpeciesRow
        ' Master species row reached through the local species' master link. It is read only in
        ' the same tree's lookup that assigned it.
        Dim mspRow As PELTALINDataSet.MasterSpeciesRow
        ' Aux species row, used only when the local species has no master link but does have an
        ' aux link.
        Dim auxRow As PELTALINDataSet.AuxSpeciesRow
        ' Starts at -1 before the event loop and rises by one for every attribute row of every
        ' method and event, including trees that are later excluded. It is not reset between
        ' events, so after n rows it holds n - 1.
        Dim plotNum As Integer
        ' Reset to 0 at the start of each event and raised once per attribute row across all eight
        ' method blocks of that event.
        Dim fuelNum As Integer
        ' Declared outside the event loop so its value carries from one event to the next; it is
        ' raised once per DataDefinition row.
        Dim plotpOneStandPlot As Integer
        ' Holds the Status text of the current tree in the individual-tree blocks. It is set only
        ' when Status is not null, so a tree with a null Status would see the previous tree's
        ' value; the crown-class check tests Status for DBNull with AndAlso before reading sp.
        Dim sp As String
        ' True means the built row is added to FVS_Tree. Only the two individual-tree blocks reset
        ' and clear it; the other six blocks add their rows without reading it.
        Dim isThereThreshold As Boolean

        ' Pooled macroplot area in acres for each stratum-and-status key, summed from both
        ' individual-tree methods. Outside per-plot mode it is the divisor for live
        ' individual-tree counts.
        Dim macPlotsInStrata As New Dictionary(Of String, Double)
        ' Pooled snag plot area in acres per key, also from the individual-tree methods. It is the
        ' divisor for dead ("D") individual trees outside per-plot mode.
        Dim snagPlotsInStrata As New Dictionary(Of String, Double)
        ' Pooled area per key built from the diameter-class methods' MacroPlotSize. It is the
        ' divisor for diameter-class counts outside per-plot mode.
        Dim fuelPlotsInStrata As New Dictionary(Of String, Double)
        ' Pooled microplot area per key built from the height-class methods. It is the divisor for
        ' height-class counts outside per-plot mode.
        Dim microPlotsInStrata As New Dictionary(Of String, Double)

        ' One Try covers the whole build, from event lookup to the last row, so the first
        ' exception stops every later method block and every later event.
        Try

            '/////////////////////////////////////////////////////
            '    Make lists of sample events for the different
            '    Methods we need to use
            '/////////////////////////////////////////////////////

            For Each myDDr As PELTALINSummaryDataSet.DataDefinitionRow In WorkingDataset.DataDefinition.Rows
                ' Each of the eight methods gets its own list holding the same sample events, one
                ' per data definition row, in the same order.
                treeIndivEvents.Add(My.Application.CurrentPELTALINDataInstance.DataSet.SampleEvent.FindBySampleEvent_GUID(myDDr.SampleEvent_GUID))
                ' The same lookup is repeated for each list, so all eight lists refer to the same
                ' SampleEvent row objects. A GUID with no matching SampleEvent row makes the typed
                ' FindBy return Nothing, and that Nothing is added as an entry.
                treeBAFEvents.Add(My.Application.CurrentPELTALINDataInstance.DataSet.SampleEvent.FindBySampleEvent_GUID(myDDr.SampleEvent_GUID))
                ' Diameter-class list entry for this DataDefinition row; its index matches the
                ' entry in the other seven lists.
                treeSizeClDiaEvents.Add(My.Application.CurrentPELTALINDataInstance.DataSet.SampleEvent.FindBySampleEvent_GUID(myDDr.SampleEvent_GUID))
                ' Height-class list entry, added in the same pass so every list keeps the
                ' DataDefinition row order.
                treeSizeClHtEvents.Add(My.Application.CurrentPELTALINDataInstance.DataSet.SampleEvent.FindBySampleEvent_GUID(myDDr.SampleEvent_GUID))
                ' Metric individual-tree list entry for the same event.
                treeIndivMetricEvents.Add(My.Application.CurrentPELTALINDataInstance.DataSet.SampleEvent.FindBySampleEvent_GUID(myDDr.SampleEvent_GUID))
                ' Metric BAF list entry for the same event.
                treeBAFMetricEvents.Add(My.Application.CurrentPELTALINDataInstance.DataSet.SampleEvent.FindBySampleEvent_GUID(myDDr.SampleEvent_GUID))
                ' Metric diameter-class list entry for the same event.
                treeSizeClDiaMetricEvents.Add(My.Application.CurrentPELTALINDataInstance.DataSet.SampleEvent.FindBySampleEvent_GUID(myDDr.SampleEvent_GUID))
                ' Metric height-class list entry; after the loop all eight lists have as many
                ' entries as DataDefinition has rows.
                treeSizeClHtMetricEvents.Add(My.Application.CurrentPELTALINDataInstance.DataSet.SampleEvent.FindBySampleEvent_GUID(myDDr.SampleEvent_GUID))
            Next

            '//////////////////////////////////////////////////////
            'For each method that exists in the protocol, make a
            'table adapter for the selected sample events
            '//////////////////////////////////////////////////////

            treeIndivMethod = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.Method.FindByMethod_GUID(New Guid("9e9edf7b-c2cf-4a61-9b81-caf8226a68ea"))
            ' Each method is looked up by its fixed GUID in the protocol. When the protocol lacks
            ' one, that adapter stays Nothing and every block for that method is skipped, both in
            ' the area passes and in the main loop.
            If Not treeIndivMethod Is Nothing Then
                ' The factory gets the protocol data instance, the method row, this method's event
                ' list and the current data instance. The adapter it returns is later asked for
                ' the sample rows of one event and for the attribute rows of one sample row.
                treeIndiv = My.Application.CurrentPELTALINDataInstance.DataTableFactory.GetDataTableTableAdapter(My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance, treeIndivMethod, treeIndivEvents, My.Application.CurrentPELTALINDataInstance)
            End If

            ' The BAF method is looked up the same way, by its own fixed GUID in the protocol's
            ' Method table.
            treeBAFMethod = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.Method.FindByMethod_GUID(New Guid("3875d0a0-727a-44e3-8e9c-bdf924028a05"))
            If Not treeBAFMethod Is Nothing Then
                ' Built only when the BAF method exists; otherwise treeBAF stays Nothing and its
                ' row block is skipped.
                treeBAF = My.Application.CurrentPELTALINDataInstance.DataTableFactory.GetDataTableTableAdapter(My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance, treeBAFMethod, treeBAFEvents, My.Application.CurrentPELTALINDataInstance)
            End If

            ' Lookup for the imperial diameter size-class method.
            treeSizeClDiaMethod = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.Method.FindByMethod_GUID(New Guid("fe1d28a4-dd87-47f3-9bea-7107399f9fd0"))
            If Not treeSizeClDiaMethod Is Nothing Then
                ' This adapter is read twice: once in the area pass for fuel-plot sizes and once
                ' in the main loop for its rows.
                treeSizeClDia = My.Application.CurrentPELTALINDataInstance.DataTableFactory.GetDataTableTableAdapter(My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance, treeSizeClDiaMethod, treeSizeClDiaEvents, My.Application.CurrentPELTALINDataInstance)
            End If

            ' Lookup for the imperial height size-class method.
            treeSizeClHtMethod = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.Method.FindByMethod_GUID(New Guid("ab15e440-9910-42f9-a337-9e3960812d9f"))
            If Not treeSizeClHtMethod Is Nothing Then
                ' Like the diameter-class adapter, this one is read in the area pass for microplot
                ' sizes and again in the main loop.
                treeSizeClHt = My.Application.CurrentPELTALINDataInstance.DataTableFactory.GetDataTableTableAdapter(My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance, treeSizeClHtMethod, treeSizeClHtEvents, My.Application.CurrentPELTALINDataInstance)
            End If

            ' Lookup for the metric individual-tree method, which is separate from the imperial
            ' one.
            treeIndivMetricMethod = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.Method.FindByMethod_GUID(New Guid("393a5918-21ab-4380-8150-3259f777409c"))
            If Not treeIndivMetricMethod Is Nothing Then
                ' Built with the metric event list. Its plot sizes, diameters and heights are
                ' converted to imperial units later, not here.
                treeIndivMetric = My.Application.CurrentPELTALINDataInstance.DataTableFactory.GetDataTableTableAdapter(My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance, treeIndivMetricMethod, treeIndivMetricEvents, My.Application.CurrentPELTALINDataInstance)
            End If

            ' Lookup for the metric BAF method.
            treeBAFMetricMethod = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.Method.FindByMethod_GUID(New Guid("ec941949-987c-4e28-bee7-33bcedb8370c"))
            If Not treeBAFMetricMethod Is Nothing Then
                ' Built only when the metric BAF method exists in the protocol.
                treeBAFMetric = My.Application.CurrentPELTALINDataInstance.DataTableFactory.GetDataTableTableAdapter(My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance, treeBAFMetricMethod, treeBAFMetricEvents, My.Application.CurrentPELTALINDataInstance)
            End If

            ' Lookup for the metric diameter size-class method.
            treeSizeClDiaMetricMethod = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.Method.FindByMethod_GUID(New Guid("39fb4864-8786-4ba1-845b-4954fbecc966"))
            If Not treeSizeClDiaMetricMethod Is Nothing Then
                ' Feeds fuelPlotsInStrata in the area pass and writes rows with Tree_ID 998 in the
                ' main loop.
                treeSizeClDiaMetric = My.Application.CurrentPELTALINDataInstance.DataTableFactory.GetDataTableTableAdapter(My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance, treeSizeClDiaMetricMethod, treeSizeClDiaMetricEvents, My.Application.CurrentPELTALINDataInstance)
            End If

            ' Lookup for the metric height size-class method.
            treeSizeClHtMetricMethod = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.Method.FindByMethod_GUID(New Guid("fabf4d68-9cc8-4255-86c9-3b44151874fb"))
            If Not treeSizeClHtMetricMethod Is Nothing Then
                ' Feeds microPlotsInStrata in the area pass and writes rows with Tree_ID 999 in
                ' the main loop.
                treeSizeClHtMetric = My.Application.CurrentPELTALINDataInstance.DataTableFactory.GetDataTableTableAdapter(My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance, treeSizeClHtMetricMethod, treeSizeClHtMetricEvents, My.Application.CurrentPELTALINDataInstance)
            End If

            '/////////////////////////////////////////////////////
            '    GET MACROPLOT, SNAGPLOT, Fuel MICROPLOT Size for each Strata
            '/////////////////////////////////////////////////////

            If radFVSOnePlotperStand.Checked = False Then

                ' These two passes run only when counts are not per plot. The strata and one-stand
                ' branches of the main loop divide by these pooled areas. The per-plot branches
                ' read each event's own plot size and never touch the dictionaries, which stay
                ' empty in that mode.
                For Each s As PELTALINSummaryDataSet.DataDefinitionRow In WorkingDataset.DataDefinition.Rows

                    ' This test runs inside the loop, so each row's Strata is rewritten before its
                    ' key is computed in the same pass. The second pass and the main loop then
                    ' compute StrataKey from the rewritten value. With no grouping option checked,
                    ' this block still runs and pooling uses the Strata values as recorded.
                    If radFVSOneStand.Checked = True Then
                        ' In one-stand mode every data definition row gets the stratum "OneStand".
                        ' That way all events with the same MonStatus pool into one total below,
                        ' and the strata branches of the main loop look up that same key. The
                        ' assignment changes the caller's DataDefinition rows, and the change
                        ' remains after this sub returns.
                        s.Strata = "OneStand"
                    End If

                    ' All four dictionaries get a zero entry for every stratum-and-status key
                    ' before the next loop adds to them. This order matters because dict(key) += x
                    ' reads the entry first, and reading a missing key throws. The key is the two
                    ' strings joined with no separator, so Strata "A" with MonStatus "B" gives
                    ' "AB".
                    If macPlotsInStrata.ContainsKey(StrataKey(s)) = False Then
                        ' The starting value 0 also serves as the "nothing recorded" marker that
                        ' the main loop tests before dividing. A key seen on several rows is added
                        ' only once because of the ContainsKey check.
                        macPlotsInStrata.Add(StrataKey(s), 0)
                    End If
                    ' The snag total gets its zero entry for the same key, whether or not the
                    ' event has any snag plot data.
                    If snagPlotsInStrata.ContainsKey(StrataKey(s)) = False Then
                        ' Zero start for the snag total; it stays 0 if no individual-tree sample
                        ' row in this key records a snag plot size.
                        snagPlotsInStrata.Add(StrataKey(s), 0)
                    End If
                    ' The fuel total is given its key here, so the diameter-class sums below can
                    ' use += without a lookup failure.
                    If fuelPlotsInStrata.ContainsKey(StrataKey(s)) = False Then
                        ' Zero start for the diameter-class area total.
                        fuelPlotsInStrata.Add(StrataKey(s), 0)
                    End If
                    ' The micro total is given its key here for the height-class sums.
                    If microPlotsInStrata.ContainsKey(StrataKey(s)) = False Then
                        ' Zero start for the microplot total; it stays 0 when no height-class
                        ' sizes exist, and the main loop then writes a count of 0.
                        microPlotsInStrata.Add(StrataKey(s), 0)
                    End If
                Next

                ' The second pass sums the plot sizes of every event in a stratum and status, so
                ' each tree later stands for SubFrac / total area. Macro and snag areas come only
                ' from the individual-tree methods. Fuel areas come from the diameter-class
                ' methods' MacroPlotSize, and micro areas from the height-class methods. The BAF
                ' methods add nothing.
                For Each s As PELTALINSummaryDataSet.DataDefinitionRow In WorkingDataset.DataDefinition.Rows

                    ' Only the imperial and metric individual-tree methods add to the macro and
                    ' snag totals. BAF adapters are never read in this pass.
                    If Not treeIndiv Is Nothing Then
                        ' Each sample-data row adds its plot size once, whatever number of trees
                        ' it holds. The event row is looked up again by GUID for each method.
                        For Each r As DataRow In treeIndiv.GetSampleDataGivenSampleEvent(My.Application.CurrentPELTALINDataInstance.DataSet.SampleEvent.FindBySampleEvent_GUID(s.SampleEvent_GUID))
                            ' Nothing inside this With block reads a member of row; the sums use r
                            ' and the dictionaries directly.
                            With row
                                ' Imperial sizes are added as recorded. The metric sizes below are
                                ' converted to acres before being added to the same totals, so
                                ' these are taken to be in acres. A null size adds nothing, and a
                                ' stratum with no sizes stays at 0, which later gives a count of
                                ' 0.
                                If Not IsDBNull(r("MacroPlotSize")) Then
                                    ' Example: two imperial events in stratum "North" with
                                    ' MonStatus "Pre", each with a 0.1 acre macroplot, leave
                                    ' "NorthPre" at 0.2. An event with three sample rows adds its
                                    ' size three times.
                                    macPlotsInStrata(StrataKey(s)) += CDbl(r("MacroPlotSize"))
                                End If
                                ' A missing snag size skips only this addition; the macroplot size
                                ' of the same row has already been added.
                                If Not IsDBNull(r("SnagPlotSize")) Then
                                    ' Snag sizes are summed the same way as macroplot sizes, one
                                    ' addition per sample row.
                                    snagPlotsInStrata(StrataKey(s)) += CDbl(r("SnagPlotSize"))
                                End If
                            End With
                        Next
                    Else
                    End If
                    ' Diameter-class sample rows supply their own MacroPlotSize, which is pooled
                    ' apart from the individual-tree macroplot total.
                    If Not treeSizeClDia Is Nothing Then
                        ' The event row is found again by GUID for this adapter, as it is for
                        ' every method in this pass.
                        For Each r As DataRow In treeSizeClDia.GetSampleDataGivenSampleEvent(My.Application.CurrentPELTALINDataInstance.DataSet.SampleEvent.FindBySampleEvent_GUID(s.SampleEvent_GUID))
                            With row
                                ' A null size adds nothing, so a key whose diameter-class rows all
                                ' lack a size stays at 0.
                                If Not IsDBNull(r("MacroPlotSize")) Then
                                    ' The diameter-class method's macroplot size goes into
                                    ' fuelPlotsInStrata, not macPlotsInStrata, so diameter-class
                                    ' counts are spread over their own total area.
                                    fuelPlotsInStrata(StrataKey(s)) += CDbl(r("MacroPlotSize"))
                                End If
                            End With
                        Next
                    Else
                    End If
                    ' Height-class sample rows contribute only MicroPlotSize; this block has no
                    ' With.
                    If Not treeSizeClHt Is Nothing Then
                        ' One addition per height-class sample row for this event.
                        For Each r As DataRow In treeSizeClHt.GetSampleDataGivenSampleEvent(My.Application.CurrentPELTALINDataInstance.DataSet.SampleEvent.FindBySampleEvent_GUID(s.SampleEvent_GUID))
                            ' A null microplot size is skipped, so it neither adds to the total
                            ' nor stops the other rows.
                            If Not IsDBNull(r("MicroPlotSize")) Then
                                ' Microplot sizes from the height-class method are pooled
                                ' separately and used only for height-class counts.
                                microPlotsInStrata(StrataKey(s)) += CDbl(r("MicroPlotSize"))
                            End If
                        Next
                    Else
                    End If

                    'Metric plot sizes are converted from hectares to acres
                    If Not treeIndivMetric Is Nothing Then
                        ' The metric rows are summed into the same dictionaries as the imperial
                        ' ones, so a mixed stratum yields one acre total. Example: a 0.1 acre
                        ' imperial event plus a 0.1 ha metric event gives 0.347105 acres.
                        For Each med As DataRow In treeIndivMetric.GetSampleDataGivenSampleEvent(My.Application.CurrentPELTALINDataInstance.DataSet.SampleEvent.FindBySampleEvent_GUID(s.SampleEvent_GUID))
                            With row
                                ' A null metric macroplot size adds nothing to the shared acre
                                ' total.
                                If Not IsDBNull(med("MacroPlotSize")) Then
                                    ' This converts hectares to acres: 0.1 ha adds 0.247105 to the
                                    ' total. Imperial and metric events in one stratum share this
                                    ' single acre total.
                                    macPlotsInStrata(StrataKey(s)) += CDbl(med("MacroPlotSize")) * 2.47105
                                End If
                                ' A null metric snag size skips only this addition.
                                If Not IsDBNull(med("SnagPlotSize")) Then
                                    ' Metric snag plot sizes are converted to acres the same way,
                                    ' so a 0.05 ha snag plot adds 0.1235525.
                                    snagPlotsInStrata(StrataKey(s)) += CDbl(med("SnagPlotSize")) * 2.47105
                                End If
                            End With
                        Next
                    Else
                    End If
                    ' Metric diameter-class sizes join the fuel-plot total that the imperial
                    ' diameter-class method also feeds.
                    If Not treeSizeClDiaMetric Is Nothing Then
                        For Each med As DataRow In treeSizeClDiaMetric.GetSampleDataGivenSampleEvent(My.Application.CurrentPELTALINDataInstance.DataSet.SampleEvent.FindBySampleEvent_GUID(s.SampleEvent_GUID))
                            With row
                                ' A null size in a metric diameter-class row is skipped.
                                If Not IsDBNull(med("MacroPlotSize")) Then
                                    ' Metric diameter-class macroplot sizes are converted to acres
                                    ' before joining the fuel-plot total.
                                    fuelPlotsInStrata(StrataKey(s)) += CDbl(med("MacroPlotSize")) * 2.47105
                                End If
                            End With
                        Next
                    Else
                    End If
                    ' Metric height-class microplot sizes join the same micro total as imperial
                    ' ones.
                    If Not treeSizeClHtMetric Is Nothing Then
                        For Each med As DataRow In treeSizeClHtMetric.GetSampleDataGivenSampleEvent(My.Application.CurrentPELTALINDataInstance.DataSet.SampleEvent.FindBySampleEvent_GUID(s.SampleEvent_GUID))
                            With row
                                ' A null metric microplot size adds nothing.
                                If Not IsDBNull(med("MicroPlotSize")) Then
                                    ' Metric microplot sizes are converted to acres: 0.001 ha adds
                                    ' 0.00247105 to the micro total.
                                    microPlotsInStrata(StrataKey(s)) += CDbl(med("MicroPlotSize")) * 2.47105
                                End If
                            End With
                        Next
                    Else
                    End If
                Next
            End If

            ' The counters start before the event loop. plotpOneStandPlot is raised at the top of
            ' each pass, so the first event gets Plot_ID 1.
            plotpOneStandPlot = 0
            ' Starting at -1 means the first tree built in the whole run makes plotNum 0.
            plotNum = -1

            ' There is one pass per data definition row. Within it the method blocks run in a
            ' fixed order, so an event's rows are added as individual, BAF, diameter class and
            ' height class, and then the same four metric blocks.
            For Each s As PELTALINSummaryDataSet.DataDefinitionRow In WorkingDataset.DataDefinition.Rows

                ' Reset for each event, so fuelNum counts only the rows built for the current
                ' DataDefinition row.
                fuelNum = 0
                ' plotpOneStandPlot counts data definition rows from 1 and becomes every row's
                ' Plot_ID. So all methods of one sample event share a Plot_ID, and an event with
                ' no trees still uses up a number.
                plotpOneStandPlot += 1

                ''/////////////////////////////////////////////////////////////////
                'Trees - individuals
                ''/////////////////////////////////////////////////////////////////
                If Not treeIndiv Is Nothing Then
                    ' The sample rows for this event come from the individual-tree adapter. Each
                    ' may carry its own MacroPlotSize and SnagPlotSize, which the per-plot branch
                    ' reads through ds, so trees of one event can use different sizes when an
                    ' event has several sample rows.
                    For Each ds As DataRow In treeIndiv.GetSampleDataGivenSampleEvent(My.Application.CurrentPELTALINDataInstance.DataSet.SampleEvent.FindBySampleEvent_GUID(s.SampleEvent_GUID))
                        ' Each attribute row of one sample row becomes one FVS_Tree row unless the
                        ' crown-class check excludes it.
                        For Each ax As DataRow In treeIndiv.GetAttributeDataGivenSampleData(ds)

                            ' Raised before the row is built, so excluded trees are counted too.
                            plotNum += 1
                            ' Raised together with plotNum for every tree, counting within this
                            ' event only.
                            fuelNum += 1
                            ' NewFVS_TreeRow gives a detached row. It joins FVS_Tree only at
                            ' AddFVS_TreeRow after End With, so every field is set before the row
                            ' is added.
                            row = WorkingDataset.FVS_Tree.NewFVS_TreeRow()
                            ' This flag is reset for every tree so that excluding one tree does
                            ' not carry over to the next.
                            isThereThreshold = True

                            ' Every field set below goes onto the detached row. Fields that no
                            ' branch sets stay null in the added row.
                            With row
                                ' Stand and plot ids follow the grouping choice: "OneStand" for
                                ' all rows, the macroplot name per plot, or the stratum name. In
                                ' per-plot mode a null Macroplot leaves all four fields unset, and
                                ' when none of the three grouping options is checked nothing is
                                ' set.
                                If radFVSOneStand.Checked Then
                                    ' One-stand mode writes the same constant to all four ID
                                    ' fields, so every tree in the output shares one stand and one
                                    ' stand-plot.
                                    .Stand_CN = "OneStand"
                                    ' Same constant as Stand_CN.
                                    .Stand_ID = "OneStand"
                                    ' Same constant, so stand and stand-plot IDs cannot differ in
                                    ' this mode.
                                    .StandPlot_CN = "OneStand"
                                    ' Last of the four identical assignments.
                                    .StandPlot_ID = "OneStand"
                                ElseIf radFVSOnePlotperStand.Checked Then
                                    ' A null Macroplot gives a row with no stand IDs, but the row
                                    ' is still built and added.
                                    If Not s.IsMacroplotNull Then
                                        ' radFVS is read for every tree, so a change to it between
                                        ' events would change the format partway through; within
                                        ' one run it is read, not cached.
                                        If radFVS.Checked Then
                                            ' With radFVS checked, spaces become underscores, so
                                            ' "Plot 1" is written as "Plot_1"; otherwise the name
                                            ' is copied unchanged.
                                            .Stand_CN = s.Macroplot.Replace(" ", "_")
                                            ' Each Replace call works on the same Macroplot value,
                                            ' so all four fields get the same result.
                                            .Stand_ID = s.Macroplot.Replace(" ", "_")
                                            ' Same converted value as Stand_ID.
                                            .StandPlot_CN = s.Macroplot.Replace(" ", "_")
                                            ' Same converted value again, keeping stand and
                                            ' stand-plot IDs equal.
                                            .StandPlot_ID = s.Macroplot.Replace(" ", "_")
                                        Else
                                            ' Without radFVS the name keeps its spaces, so "Plot
                                            ' 1" is written as is.
                                            .Stand_CN = s.Macroplot
                                            ' Same unconverted name.
                                            .Stand_ID = s.Macroplot
                                            ' Same unconverted name.
                                            .StandPlot_CN = s.Macroplot
                                            ' Same unconverted name; all four fields still match.
                                            .StandPlot_ID = s.Macroplot
                                        End If
                                    End If
                                Else
                                    ' These fields are set only when radFVSStrata is checked;
                                    ' otherwise they stay unset on this path.
                                    If radFVSStrata.Checked Then
                                        ' In strata mode the stratum name is used. That is the
                                        ' original Strata, since the one-stand rewrite happens
                                        ' only when radFVSOneStand is checked.
                                        If radFVS.Checked Then
                                            ' Stratum names get the same underscore rule as
                                            ' macroplot names.
                                            .Stand_CN = s.Strata.Replace(" ", "_")
                                            ' Same converted stratum name as Stand_CN.
                                            .Stand_ID = s.Strata.Replace(" ", "_")
                                            ' Same converted value, so all trees of a stratum
                                            ' share one stand-plot.
                                            .StandPlot_CN = s.Strata.Replace(" ", "_")
                                            ' Same converted value.
                                            .StandPlot_ID = s.Strata.Replace(" ", "_")
                                        Else
                                            ' Without radFVS the stratum name is copied with its
                                            ' spaces.
                                            .Stand_CN = s.Strata
                                            ' Same unconverted stratum name.
                                            .Stand_ID = s.Strata
                                            ' Same unconverted stratum name.
                                            .StandPlot_CN = s.Strata
                                            ' Same unconverted stratum name.
                                            .StandPlot_ID = s.Strata
                                        End If
                                    End If
                                End If

                                'DATE OF EVENT ---------------------------------
                                If Not s.IsSampleEventDateNull Then
                                    ' .Date drops the time of day, so every row of an event
                                    ' carries midnight of its date.
                                    .SampleEventDate = s.SampleEventDate.Date
                                End If
                                ' MonStatus is copied from the DataDefinition row when present;
                                ' the pooled divisors are keyed by this same status through
                                ' StrataKey.
                                If Not s.IsMonStatusNull Then
                                    ' Every tree of the event gets the event's MonStatus.
                                    .MonStatus = s.MonStatus
                                End If
                                ' DefaultMonStatus is copied only when present and is otherwise
                                ' left null.
                                If Not s.IsDefaultMonStatusNull Then
                                    ' Every tree of the event gets the event's DefaultMonStatus.
                                    .DefaultMonStatus = s.DefaultMonStatus
                                End If

                                ' TagNo becomes Tree_ID, and a tree without a tag leaves Tree_ID
                                ' unset.
                                If Not IsDBNull(ax("TagNo")) Then
                                    ' The tag value is assigned to the typed field, which converts
                                    ' it; the diameter and height-class blocks write fixed IDs
                                    ' instead.
                                    .Tree_ID = ax("TagNo")
                                End If

                                ' Every tree of this event, from every method, gets the same
                                ' Plot_ID.
                                .Plot_ID = plotpOneStandPlot

                                ' Per-plot mode divides by this event's own plot sizes, while the
                                ' Else branch divides by the totals pooled per stratum and status.
                                If radFVSOnePlotperStand.Checked Then

                                    '                        Transect  variable          Value  FVS variable          Note
                                    ' Axis  TagNo                  Atts!TagNo              Tree Tag            n/a
                                    '       Spp                    LS!LocalSpecies         Species             n/a
                                    '       DBH                    isNull(Atts!DBH,Atts!DRC)Diameter            1
                                    '       Ht                     Atts!Ht             height              n/a
                                    '       CrnRatio               Atts!CrwnRto        crratio             n/a
                                    '       CrwnCl                 Atts!CrwnCl         Crown class         n/a
                                    '       CrHt                   Atts!LiCrBHt        Cr Hgt              n/a
                                    '       DG                     Atts!GrwthRt        diam gr.            n/a
                                    '       Damage1-3              Atts!DamCd1-3       Damage 1-3          n/a
                                    '       Severity1-3            Atts!DamSev1-3      Severity 1-3        n/a
                                    '       HtTopK                 Atts!DamSev if DamCd = 96 or 97     HtTopK
                                    '       Aspect                 DDR!Aspect          Aspect              n/a
                                    '       SlopeHill              DDR!SlopeHill       SlopePct            n/a

                                    If Not IsDBNull(ax("Status")) Then

                                        ' The Status value is converted to text here. Both
                                        ' comparisons below are exact, so "d" in lower case counts
                                        ' as live.
                                        sp = ax("Status")

                                        ' Any status other than "D", including "X", is counted as
                                        ' live against the macroplot size and gets History 1.
                                        If sp <> "D" Then
                                            'if status isn't dead recalc the plot size into treeCount
                                            If Not IsDBNull(ds("MacroPlotSize")) Then
                                                ' A zero macroplot size gives a count of 0 instead
                                                ' of a division by zero.
                                                If CDbl(ds("MacroPlotSize")) = 0 Then
                                                    ' A zero macroplot size still leads to History 1
                                                    ' below; only the count is affected.
                                                    .Tree_Count = 0
                                                Else
                                                    ' The per-plot count is 1 / plot size / SubFrac. A
                                                    ' 0.1 acre macroplot with SubFrac 0.5 gives 1 / 0.1
                                                    ' / 0.5 = 20 trees per acre. A null plot size leaves
                                                    ' Tree_Count unset. Math.Round to 5 places uses
                                                    ' .NET's default rounding, which sends a midpoint to
                                                    ' the even digit.
                                                    .Tree_Count = Math.Round(1 / CDbl(ds("MacroPlotSize")) / CDbl(ax("SubFrac")), 5)
                                                End If
                                            End If

                                            ' History 1 is written whether or not a plot size was
                                            ' found, so a live tree with a null MacroPlotSize has
                                            ' History but no Tree_Count.
                                            .History = 1

                                        ElseIf sp = "D" Then
                                            'if status is dead

                                            If Not IsDBNull(ds("SnagPlotSize")) Then
                                                ' A zero snag plot size gives a count of 0; the
                                                ' decay-class history below is still written.
                                                If CDbl(ds("SnagPlotSize")) = 0 Then
                                                    ' Zero is written instead of dividing by a zero
                                                    ' size.
                                                    .Tree_Count = 0
                                                Else
                                                    ' Dead trees use the event's snag plot size instead
                                                    ' of its macroplot size. A 0.2 acre snag plot with
                                                    ' SubFrac 1 gives 5 trees per acre.
                                                    .Tree_Count = Math.Round(1 / CDbl(ds("SnagPlotSize")) / CDbl(ax("SubFrac")), 5)
                                                End If
                                            End If

                                            ' DecayCl "4" or "5", or no decay class at all, gives
                                            ' History 8, and any other recorded class gives 6. The
                                            ' comparison is on text, so only the exact strings "4"
                                            ' and "5" match.
                                            If Not IsDBNull(ax("DecayCl")) Then
                                                ' Or evaluates both comparisons, and CStr turns a
                                                ' numeric decay class into text first, so a stored 4
                                                ' matches "4".
                                                If CStr(ax("DecayCl")) = "4" Or CStr(ax("DecayCl")) = "5" Then
                                                    ' History 8 is used for the two highest decay
                                                    ' classes and for a missing decay class.
                                                    .History = 8
                                                Else
                                                    ' Any recorded decay class other than "4" or "5",
                                                    ' such as "1" or "3", gives History 6.
                                                    .History = 6
                                                End If
                                            Else
                                                ' A dead tree with no decay class gets 8, the same
                                                ' as classes 4 and 5.
                                                .History = 8
                                            End If
                                        End If
                                    End If
                                Else
                                    ' This branch serves both the strata choice and the one-stand
                                    ' choice. In one-stand mode each Strata was rewritten to
                                    ' "OneStand" above, so the pooled totals cover all events with
                                    ' the same MonStatus.
                                    If Not IsDBNull(ax("Status")) Then
                                        ' The pooled branch reads Status the same way; a null
                                        ' Status leaves Tree_Count and History unset.
                                        sp = ax("Status")

                                        ' Any status other than exactly "D" is counted against the
                                        ' pooled macroplot area.
                                        If sp <> "D" Then
                                            ' A pooled area of zero means no macroplot size was
                                            ' recorded for this stratum and status. The count is
                                            ' then set to 0 instead of dividing by zero.
                                            If macPlotsInStrata(StrataKey(s)) = 0 Then
                                                ' Zero also results when the key exists but only
                                                ' null sizes were recorded for it.
                                                .Tree_Count = 0
                                            Else
                                                ' The count per tree is 1 / (pooled area / SubFrac).
                                                ' Three events of 0.1 acre give 0.3, and with
                                                ' SubFrac 1 each live tree counts as 1 / 0.3 =
                                                ' 3.33333 trees per acre. SubFrac is read with no
                                                ' null check, so it must hold a number.
                                                .Tree_Count = Math.Round(1 / (macPlotsInStrata(StrataKey(s)) / CDbl(ax("SubFrac"))), 5)
                                            End If

                                            ' History 1 is set for every non-"D" tree, whether or
                                            ' not the pooled area was zero.
                                            .History = 1
                                        ElseIf sp = "D" Then
                                            'if status is dead

                                            If snagPlotsInStrata(StrataKey(s)) = 0 Then
                                                ' A dead tree in a key with no recorded snag area
                                                ' gets 0.
                                                .Tree_Count = 0
                                            Else
                                                ' Dead trees are spread over the pooled snag area
                                                ' instead of the macroplot area. A snag total of 0.5
                                                ' acres with SubFrac 1 gives 2 trees per acre.
                                                .Tree_Count = Math.Round(1 / (snagPlotsInStrata(StrataKey(s)) / CDbl(ax("SubFrac"))), 5)
                                            End If

                                            ' The pooled branch uses the same decay-class rule as
                                            ' the per-plot branch.
                                            If Not IsDBNull(ax("DecayCl")) Then
                                                ' The strings are compared exactly, so "4.0" would
                                                ' not match and would give History 6.
                                                If CStr(ax("DecayCl")) = "4" Or CStr(ax("DecayCl")) = "5" Then
                                                    ' Classes "4" and "5" give 8.
                                                    .History = 8
                                                Else
                                                    ' Other recorded classes give 6.
                                                    .History = 6
                                                End If
                                            Else
                                                ' A missing class gives 8.
                                                .History = 8
                                            End If
                                        End If
                                    End If
                                End If

                                ' A null Spp_GUID is tested first, so no lookup is tried for it.
                                If IsDBNull(ax("Spp_GUID")) Then
                                    ' With no species GUID only Species is set, and SciName stays
                                    ' null on this path.
                                    .Species = "None"
                                Else
                                    ' The GUID object from the attribute row is passed to the
                                    ' typed FindBy, which returns Nothing when no local species
                                    ' has that key.
                                    spRow = My.Application.CurrentPELTALINDataInstance.DataSet.LocalSpecies.FindByLocalSpecies_GUID(ax("Spp_GUID"))
                                    ' A GUID with no matching local species row gives "None" for
                                    ' both names.
                                    If spRow Is Nothing Then
                                        ' No local species found: both names become "None".
                                        .Species = "None"
                                        ' SciName is set here too, unlike the null-GUID path
                                        ' above.
                                        .SciName = "None"
                                    Else
                                        ' Species comes from the local symbol. The scientific name
                                        ' comes from the master species when one is linked,
                                        ' otherwise from the aux species, otherwise it is "None".
                                        ' The untyped indexer copies a null symbol or name as
                                        ' DBNull, and the checks below replace that with "None".
                                        .Item("Species") = spRow("LocalSpecies_Symbol")
                                        ' When both a master and an aux GUID are set, the master
                                        ' species wins.
                                        If spRow.IsLocalSpecies_MasterSpeciesGUIDNull() = False Then
                                            'Found a matching master species
                                            mspRow = My.Application.CurrentPELTALINDataInstance.DataSet.MasterSpecies.FindByMasterSpecies_GUID(spRow.LocalSpecies_MasterSpeciesGUID)
                                            ' A master GUID that matches no master species leaves
                                            ' SciName unset here; the check further down then
                                            ' writes "None".
                                            If Not mspRow Is Nothing Then
                                                ' The untyped indexer copies the scientific name, or
                                                ' DBNull if it is null.
                                                .Item("SciName") = mspRow("MasterSpecies_ScientificName")
                                            End If
                                        ElseIf spRow.IsLocalSpecies_AuxSpeciesGUIDNull() = False Then
                                            'Found a matching aux species
                                            auxRow = My.Application.CurrentPELTALINDataInstance.DataSet.AuxSpecies.FindByAuxSpecies_GUID(spRow.LocalSpecies_AuxSpeciesGUID)
                                            ' A missing aux species row leaves SciName unset until
                                            ' the check below.
                                            If Not auxRow Is Nothing Then
                                                ' The aux scientific name is copied the same untyped
                                                ' way.
                                                .Item("SciName") = auxRow("AuxSpecies_ScientificName")
                                            End If
                                        Else
                                            ' A local species with neither link gets "None"
                                            ' directly.
                                            .SciName = "None"
                                        End If
                                        ' These checks also cover a linked master or aux GUID
                                        ' whose row is missing, which would otherwise leave
                                        ' SciName unset.
                                        If .IsSpeciesNull() = True Then
                                            ' This replaces a DBNull that came from a null
                                            ' LocalSpecies_Symbol.
                                            .Species = "None"
                                        End If
                                        If .IsSciNameNull() = True Then
                                            ' This replaces a DBNull name copied from the master
                                            ' or aux row, or a SciName that no branch set.
                                            .SciName = "None"
                                        End If
                                    End If
                                End If

                                ' DBH is preferred, and the diameter at root collar is used only
                                ' when DBH is null. Either one is rounded to 3 decimals.
                                If Not IsDBNull(ax(e_DBH)) Then
                                    ' DBH is read through e_DBH and rounded to 3 places, so
                                    ' 12.34567 becomes 12.346.
                                    .DBH = Math.Round(CDbl(ax(e_DBH)), 3)
                                ElseIf Not IsDBNull(ax(e_DRC)) Then
                                    ' The root-collar diameter goes into the same DBH field, and
                                    ' nothing in the row marks which one was used.
                                    .DBH = Math.Round(CDbl(ax(e_DRC)), 3)
                                End If
                                ' A null Ht leaves Ht unset and also makes all three top-kill
                                ' passes skip, since each one requires Ht.
                                If Not IsDBNull(ax("Ht")) Then
                                    ' Height is kept to 4 decimals.
                                    .Ht = Math.Round(CDbl(ax("Ht")), 4)
                                End If

                                ' A null crown ratio leaves CrRatio unset.
                                If Not IsDBNull(ax("CrwnRto")) Then
                                    ' Crown ratios below 10 are put into two buckets, and CInt
                                    ' rounds first. So 4.4 becomes 4 and gives 0, while 4.6
                                    ' becomes 5 and gives 10. Values of 10 and over are copied as
                                    ' recorded.
                                    If CInt(ax("CrwnRto")) < 10 Then
                                        ' The bucket test uses the rounded value again, so 4.5
                                        ' rounds to 4, since CInt rounds a midpoint to even, and
                                        ' gives 0.
                                        If CInt(ax("CrwnRto")) < 5 Then
                                            ' Crown ratios that round to 0 through 4 become 0.
                                            .CrRatio = 0
                                        Else
                                            ' Crown ratios that round to 5 through 9 become 10.
                                            .CrRatio = 10
                                        End If
                                    Else
                                        ' The recorded value, not the rounded one, is assigned. So
                                        ' 9.6, which rounds to 10, is copied as 9.6 rather than
                                        ' bucketed.
                                        .CrRatio = ax("CrwnRto")
                                    End If
                                End If
                                ' A null crown class leaves CrwnCl unset and skips the exclusion
                                ' check, so such a tree is always added.
                                If Not IsDBNull(ax("CrwnCl")) Then
                                    ' The crown class is stored first, and the check below
                                    ' compares the stored field, not the attribute value.
                                    .CrwnCl = ax("CrwnCl")

                                    ' Trees with status "D" or "X" and crown class "CUS" or "DD"
                                    ' are built but never added to FVS_Tree; see the check after
                                    ' End With. sp is the Status read above. Only the two
                                    ' individual-tree methods apply this rule; BAF and size-class
                                    ' rows are always added.
                                    If Not IsDBNull(ax("Status")) AndAlso (sp = "D" Or sp = "X") And (.CrwnCl = "CUS" Or .CrwnCl = "DD") Then
                                        ' Clearing the flag has effect only at the add step after
                                        ' End With; the row is still filled with all its fields
                                        ' first.
                                        isThereThreshold = False
                                    End If
                                End If

                                ' A null live crown base height leaves LiCrBHt unset.
                                If Not IsDBNull(ax("LiCrBHt")) Then
                                    ' Rounded to 4 places, in the units recorded.
                                    .LiCrBHt = Math.Round(CDbl(ax("LiCrBHt")), 4)
                                End If
                                ' A null growth rate leaves DG unset.
                                If Not IsDBNull(ax("GrwthRt")) Then
                                    ' Growth rate is rounded to 3 places.
                                    .DG = Math.Round(CDbl(ax("GrwthRt")), 3)
                                End If

                                'If there is no DamCd Recorded then leave it null
                                'If there is DamCd Recorded copy them
                                If Not IsDBNull(ax("DamCd1")) And IsNumeric(ax("DamCd1")) Then
                                    ' Damage codes and severities are copied only when numeric, so
                                    ' a blank or text entry leaves the field null.
                                    .Damage1 = ax("DamCd1")
                                End If
                                ' Severity 1 is copied only when numeric; the top-kill passes
                                ' below read the attribute again rather than this field.
                                If Not IsDBNull(ax("DamSev1")) And IsNumeric(ax("DamSev1")) Then
                                    ' The value is assigned as recorded, so "25" becomes 25 in the
                                    ' field.
                                    .Severity1 = ax("DamSev1")
                                End If
                                ' Damage code 2 follows the same numeric test.
                                If Not IsDBNull(ax("DamCd2")) And IsNumeric(ax("DamCd2")) Then
                                    ' Copied as recorded when numeric.
                                    .Damage2 = ax("DamCd2")
                                End If
                                ' Severity 2 follows the same numeric test.
                                If Not IsDBNull(ax("DamSev2")) And IsNumeric(ax("DamSev2")) Then
                                    ' Copied as recorded when numeric.
                                    .Severity2 = ax("DamSev2")
                                End If
                                ' Damage code 3 follows the same numeric test.
                                If Not IsDBNull(ax("DamCd3")) And IsNumeric(ax("DamCd3")) Then
                                    ' Copied as recorded when numeric.
                                    .Damage3 = ax("DamCd3")
                                End If
                                ' Severity 3 follows the same numeric test.
                                If Not IsDBNull(ax("DamSev3")) And IsNumeric(ax("DamSev3")) Then
                                    ' Copied as recorded when numeric.
                                    .Severity3 = ax("DamSev3")
                                End If

                                ' Top-kill height is computed from damage slot 3 first, then slot
                                ' 2, then slot 1, and each pass overwrites the one before. So when
                                ' more than one slot holds code 96 or 97, the slot 1 value is the
                                ' one kept, and reordering the three passes changes which slot
                                ' wins. HtTopK is set only when the code is 96 or 97, Ht is
                                ' present and the matching severity is numeric.
                                If Not IsDBNull(ax("DamCd3")) And IsNumeric(ax("DamCd3")) Then
                                    ' CInt rounds the code first, so a stored 96.4 counts as 96.
                                    ' Codes other than 96 and 97 skip this slot entirely.
                                    If CInt(ax("DamCd3")) = 96 Or CInt(ax("DamCd3")) = 97 Then
                                        ' And evaluates all three tests, and a non-numeric
                                        ' severity skips the slot without error.
                                        If Not IsDBNull(ax("Ht")) And Not IsDBNull(ax("DamSev3")) And IsNumeric(ax("DamSev3")) Then
                                            ' The test is on the rounded severity, so 100.4 rounds
                                            ' to 100 and takes the percent path, giving 0.
                                            If Not CInt(ax("DamSev3")) > 100 Then
                                                ' A severity from 0 to 100 is read as the percent of
                                                ' height removed. VB's / is floating-point division,
                                                ' so 25 / 100 is 0.25, not 0. CInt rounds the height
                                                ' to a whole number first: Ht 40.6 becomes 41, and
                                                ' severity 25 gives 41 - 41 * 0.25 = 30.75. Severity
                                                ' 0 keeps the full height, 100 gives 0, and negative
                                                ' severities also take this path.
                                                .HtTopK = CInt(ax(e_HT)) - CInt(ax(e_HT)) * (CInt(ax("DamSev3")) / 100)
                                            Else
                                                ' Severities above 100 are recognised only as the
                                                ' codes 900 to 909, and each removes a fixed share.
                                                ' Code 900 removes 5%, 901 removes 15%, and each
                                                ' code after that adds 10 points, up to 909, which
                                                ' removes 95%. With Ht 40 and code 903, HtTopK is 40
                                                ' - 40 * 0.35 = 26. Any other value above 100, such
                                                ' as 150 or 910, sets nothing here, so HtTopK keeps
                                                ' whatever an earlier pass left, or stays null.
                                                If CInt(ax("DamSev3")) = 900 Then
                                                    ' Code 900 with Ht 60 gives 60 - 3 = 57.
                                                    .HtTopK = CInt(ax(e_HT)) - CInt(ax(e_HT)) * 0.05
                                                ElseIf CInt(ax("DamSev3")) = 901 Then
                                                    ' Code 901 with Ht 40 gives 40 - 6 = 34.
                                                    .HtTopK = CInt(ax(e_HT)) - CInt(ax(e_HT)) * 0.15
                                                ElseIf CInt(ax("DamSev3")) = 902 Then
                                                    ' Code 902 with Ht 40 gives 40 - 10 = 30.
                                                    .HtTopK = CInt(ax(e_HT)) - CInt(ax(e_HT)) * 0.25
                                                ElseIf CInt(ax("DamSev3")) = 903 Then
                                                    ' Code 903 with Ht 20 gives 20 - 7 = 13.
                                                    .HtTopK = CInt(ax(e_HT)) - CInt(ax(e_HT)) * 0.35
                                                ElseIf CInt(ax("DamSev3")) = 904 Then
                                                    ' Code 904 with Ht 20 gives 20 - 9 = 11.
                                                    .HtTopK = CInt(ax(e_HT)) - CInt(ax(e_HT)) * 0.45
                                                ElseIf CInt(ax("DamSev3")) = 905 Then
                                                    ' Code 905 with Ht 20 gives 20 - 11 = 9.
                                                    .HtTopK = CInt(ax(e_HT)) - CInt(ax(e_HT)) * 0.55
                                                ElseIf CInt(ax("DamSev3")) = 906 Then
                                                    ' Code 906 with Ht 20 gives 20 - 13 = 7.
                                                    .HtTopK = CInt(ax(e_HT)) - CInt(ax(e_HT)) * 0.65
                                                ElseIf CInt(ax("DamSev3")) = 907 Then
                                                    ' Code 907 with Ht 20 gives 20 - 15 = 5.
                                                    .HtTopK = CInt(ax(e_HT)) - CInt(ax(e_HT)) * 0.75
                                                ElseIf CInt(ax("DamSev3")) = 908 Then
                                                    ' Code 908 with Ht 20 gives 20 - 17 = 3.
                                                    .HtTopK = CInt(ax(e_HT)) - CInt(ax(e_HT)) * 0.85
                                                ElseIf CInt(ax("DamSev3")) = 909 Then
                                                    ' Code 909 with Ht 20 gives 20 - 19 = 1, the
                                                    ' smallest share kept among the fixed codes.
                                                    .HtTopK = CInt(ax(e_HT)) - CInt(ax(e_HT)) * 0.95
                                                End If
                                            End If
                                        End If
                                    End If
                                End If

                                ' The second top-kill pass overwrites a value set from slot 3 and
                                ' is itself overwritten by slot 1 below.
                                If Not IsDBNull(ax("DamCd2")) And IsNumeric(ax("DamCd2")) Then
                                    ' Slot 2 uses the same code test; when both slot 3 and slot 2
                                    ' hold 96 or 97, this pass replaces the slot 3 result.
                                    If CInt(ax("DamCd2")) = 96 Or CInt(ax("DamCd2")) = 97 Then
                                        ' All three conditions are needed; a slot 2 code with a
                                        ' missing severity leaves the earlier value in place.
                                        If Not IsDBNull(ax("Ht")) And Not IsDBNull(ax("DamSev2")) And IsNumeric(ax("DamSev2")) Then
                                            ' Severity 100 or less takes the percent path.
                                            If Not CInt(ax("DamSev2")) > 100 Then
                                                ' Example: Ht 30 with severity 10 gives 30 - 3 = 27.
                                                .HtTopK = CInt(ax(e_HT)) - CInt(ax(e_HT)) * (CInt(ax("DamSev2")) / 100)
                                            Else
                                                ' Code 900 with Ht 30 gives 28.5.
                                                If CInt(ax("DamSev2")) = 900 Then
                                                    ' 30 - 1.5 = 28.5.
                                                    .HtTopK = CInt(ax(e_HT)) - CInt(ax(e_HT)) * 0.05
                                                ElseIf CInt(ax("DamSev2")) = 901 Then
                                                    ' Code 901 with Ht 30 gives 30 - 4.5 = 25.5.
                                                    .HtTopK = CInt(ax(e_HT)) - CInt(ax(e_HT)) * 0.15
                                                ElseIf CInt(ax("DamSev2")) = 902 Then
                                                    ' Code 902 with Ht 30 gives 22.5.
                                                    .HtTopK = CInt(ax(e_HT)) - CInt(ax(e_HT)) * 0.25
                                                ElseIf CInt(ax("DamSev2")) = 903 Then
                                                    ' Code 903 with Ht 30 gives 19.5.
                                                    .HtTopK = CInt(ax(e_HT)) - CInt(ax(e_HT)) * 0.35
                                                ElseIf CInt(ax("DamSev2")) = 904 Then
                                                    ' Code 904 with Ht 30 gives 16.5.
                                                    .HtTopK = CInt(ax(e_HT)) - CInt(ax(e_HT)) * 0.45
                                                ElseIf CInt(ax("DamSev2")) = 905 Then
                                                    ' Code 905 with Ht 30 gives 13.5.
                                                    .HtTopK = CInt(ax(e_HT)) - CInt(ax(e_HT)) * 0.55
                                                ElseIf CInt(ax("DamSev2")) = 906 Then
                                                    ' Code 906 with Ht 30 gives 10.5.
                                                    .HtTopK = CInt(ax(e_HT)) - CInt(ax(e_HT)) * 0.65
                                                ElseIf CInt(ax("DamSev2")) = 907 Then
                                                    ' Code 907 with Ht 30 gives 7.5.
                                                    .HtTopK = CInt(ax(e_HT)) - CInt(ax(e_HT)) * 0.75
                                                ElseIf CInt(ax("DamSev2")) = 908 Then
                                                    ' Code 908 with Ht 30 gives 4.5.
                                                    .HtTopK = CInt(ax(e_HT)) - CInt(ax(e_HT)) * 0.85
                                                ElseIf CInt(ax("DamSev2")) = 909 Then
                                                    ' Code 909 with Ht 30 gives 1.5.
                                                    .HtTopK = CInt(ax(e_HT)) - CInt(ax(e_HT)) * 0.95
                                                End If
                                            End If
                                        End If
                                    End If
                                End If

                                ' This is the last of the three top-kill passes. It runs after the
                                ' slot 3 and slot 2 passes, so whatever it sets replaces their
                                ' result.
                                If Not IsDBNull(ax("DamCd1")) And IsNumeric(ax("DamCd1")) Then
                                    ' A slot 1 code of 96 or 97 with a usable severity makes this
                                    ' pass decide the final HtTopK.
                                    If CInt(ax("DamCd1")) = 96 Or CInt(ax("DamCd1")) = 97 Then
                                        ' If slot 1 has the code but no numeric severity, the
                                        ' value from slot 2 or 3 stays.
                                        If Not IsDBNull(ax("Ht")) And Not IsDBNull(ax("DamSev1")) And IsNumeric(ax("DamSev1")) Then
                                            ' Severities of 0 to 100 and negative ones take the
                                            ' percent path.
                                            If Not CInt(ax("DamSev1")) > 100 Then
                                                ' Example: Ht 50 with severity 30 gives 50 - 15 =
                                                ' 35.
                                                .HtTopK = CInt(ax(e_HT)) - CInt(ax(e_HT)) * (CInt(ax("DamSev1")) / 100)
                                            Else
                                                ' Code 900 with Ht 50 gives 47.5.
                                                If CInt(ax("DamSev1")) = 900 Then
                                                    ' 50 - 2.5 = 47.5.
                                                    .HtTopK = CInt(ax(e_HT)) - CInt(ax(e_HT)) * 0.05
                                                ElseIf CInt(ax("DamSev1")) = 901 Then
                                                    ' Code 901 with Ht 50 gives 42.5.
                                                    .HtTopK = CInt(ax(e_HT)) - CInt(ax(e_HT)) * 0.15
                                                ElseIf CInt(ax("DamSev1")) = 902 Then
                                                    ' Code 902 with Ht 50 gives 37.5.
                                                    .HtTopK = CInt(ax(e_HT)) - CInt(ax(e_HT)) * 0.25
                                                ElseIf CInt(ax("DamSev1")) = 903 Then
                                                    ' Code 903 with Ht 50 gives 32.5.
                                                    .HtTopK = CInt(ax(e_HT)) - CInt(ax(e_HT)) * 0.35
                                                ElseIf CInt(ax("DamSev1")) = 904 Then
                                                    ' Code 904 with Ht 50 gives 27.5.
                                                    .HtTopK = CInt(ax(e_HT)) - CInt(ax(e_HT)) * 0.45
                                                ElseIf CInt(ax("DamSev1")) = 905 Then
                                                    ' Code 905 with Ht 50 gives 22.5.
                                                    .HtTopK = CInt(ax(e_HT)) - CInt(ax(e_HT)) * 0.55
                                                ElseIf CInt(ax("DamSev1")) = 906 Then
                                                    ' Code 906 with Ht 50 gives 17.5.
                                                    .HtTopK = CInt(ax(e_HT)) - CInt(ax(e_HT)) * 0.65
                                                ElseIf CInt(ax("DamSev1")) = 907 Then
                                                    ' Code 907 with Ht 50 gives 12.5.
                                                    .HtTopK = CInt(ax(e_HT)) - CInt(ax(e_HT)) * 0.75
                                                ElseIf CInt(ax("DamSev1")) = 908 Then
                                                    ' Code 908 with Ht 50 gives 7.5.
                                                    .HtTopK = CInt(ax(e_HT)) - CInt(ax(e_HT)) * 0.85
                                                ElseIf CInt(ax("DamSev1")) = 909 Then
                                                    ' Code 909 with Ht 50 gives 2.5.
                                                    .HtTopK = CInt(ax(e_HT)) - CInt(ax(e_HT)) * 0.95
                                                End If
                                            End If
                                        End If
                                    End If
                                End If

                                ' Aspect and slope come from the data definition row, so every
                                ' tree of an event shares them.
                                If Not IsDBNull(s("Aspect")) Then
                                    ' Aspect is copied unrounded from the DataDefinition row.
                                    .Aspect = s("Aspect")
                                End If
                                If Not IsDBNull(s("SlopeHill")) Then
                                    ' SlopeHill goes into the Slope field unrounded.
                                    .Slope = s("SlopeHill")
                                End If
                            End With

                            ' An excluded tree's row is never added, so it is simply dropped and
                            ' never reaches the table.
                            If isThereThreshold Then
                                ' Only rows that pass the crown-class check reach FVS_Tree. An
                                ' excluded tree still used up plotNum and fuelNum values.
                                WorkingDataset.FVS_Tree.AddFVS_TreeRow(row)
                            End If
                        Next
                    Next
                Else
                End If

                ''/////////////////////////////////////////////////////////////////
                'Trees - basal area factor
                ''/////////////////////////////////////////////////////////////////
                If Not treeBAF Is Nothing Then
                    ' The BAF sample rows carry the BAF value read through ds in the count
                    ' formula.
                    For Each ds As DataRow In treeBAF.GetSampleDataGivenSampleEvent(My.Application.CurrentPELTALINDataInstance.DataSet.SampleEvent.FindBySampleEvent_GUID(s.SampleEvent_GUID))
                        ' Each BAF attribute row becomes one FVS_Tree row; this block has no
                        ' exclusion flag.
                        For Each ax As DataRow In treeBAF.GetAttributeDataGivenSampleData(ds)
                            ' Counts BAF rows into the same run-wide counter as the other methods.
                            plotNum += 1
                            ' Counts BAF rows into this event's count.
                            fuelNum += 1
                            ' A new detached row for this BAF tree.
                            row = WorkingDataset.FVS_Tree.NewFVS_TreeRow()
                            ' Fields not set below, such as CrRatio when CrwnRto is null, stay
                            ' null.
                            With row
                                ' The stand IDs follow the same three-way choice as the
                                ' individual-tree block.
                                If radFVSOneStand.Checked Then
                                    ' All four IDs get "OneStand".
                                    .Stand_CN = "OneStand"
                                    ' Same constant.
                                    .Stand_ID = "OneStand"
                                    ' Same constant.
                                    .StandPlot_CN = "OneStand"
                                    ' Same constant.
                                    .StandPlot_ID = "OneStand"
                                ElseIf radFVSOnePlotperStand.Checked Then
                                    ' A null Macroplot leaves the IDs unset on BAF rows too.
                                    If Not s.IsMacroplotNull Then
                                        ' radFVS controls the space-to-underscore conversion here
                                        ' as well.
                                        If radFVS.Checked Then
                                            ' Spaces become underscores.
                                            .Stand_CN = s.Macroplot.Replace(" ", "_")
                                            ' Same converted name.
                                            .Stand_ID = s.Macroplot.Replace(" ", "_")
                                            ' Same converted name.
                                            .StandPlot_CN = s.Macroplot.Replace(" ", "_")
                                            ' Same converted name.
                                            .StandPlot_ID = s.Macroplot.Replace(" ", "_")
                                        Else
                                            ' Name copied unchanged.
                                            .Stand_CN = s.Macroplot
                                            ' Same unchanged name.
                                            .Stand_ID = s.Macroplot
                                            ' Same unchanged name.
                                            .StandPlot_CN = s.Macroplot
                                            ' Same unchanged name.
                                            .StandPlot_ID = s.Macroplot
                                        End If
                                    End If
                                Else
                                    ' Only the strata option sets IDs on this path.
                                    If radFVSStrata.Checked Then
                                        ' radFVS decides whether stratum names are converted.
                                        If radFVS.Checked Then
                                            ' Stratum name with underscores.
                                            .Stand_CN = s.Strata.Replace(" ", "_")
                                            ' Same converted stratum name.
                                            .Stand_ID = s.Strata.Replace(" ", "_")
                                            ' Same converted stratum name.
                                            .StandPlot_CN = s.Strata.Replace(" ", "_")
                                            ' Same converted stratum name.
                                            .StandPlot_ID = s.Strata.Replace(" ", "_")
                                        Else
                                            ' Stratum name copied as is.
                                            .Stand_CN = s.Strata
                                            ' Same stratum name.
                                            .Stand_ID = s.Strata
                                            ' Same stratum name.
                                            .StandPlot_CN = s.Strata
                                            ' Same stratum name.
                                            .StandPlot_ID = s.Strata
                                        End If
                                    End If
                                End If

                                'DATE OF EVENT ---------------------------------
                                If Not s.IsSampleEventDateNull Then
                                    ' The time of day is dropped, as in the other blocks.
                                    .SampleEventDate = s.SampleEventDate.Date
                                End If
                                ' MonStatus is copied only when present.
                                If Not s.IsMonStatusNull Then
                                    ' Same event status for every BAF tree.
                                    .MonStatus = s.MonStatus
                                End If
                                ' DefaultMonStatus is copied only when present.
                                If Not s.IsDefaultMonStatusNull Then
                                    ' Same default status for every BAF tree.
                                    .DefaultMonStatus = s.DefaultMonStatus
                                End If

                                ' BAF trees keep their tag as Tree_ID, unlike size-class rows.
                                If Not IsDBNull(ax("TagNo")) Then
                                    ' A null tag leaves Tree_ID unset.
                                    .Tree_ID = ax("TagNo")
                                End If

                                ' BAF rows share the event's Plot_ID with every other method's
                                ' rows.
                                .Plot_ID = plotpOneStandPlot

                                'Tree count = BAF / (DBH^2 * 0.00545415)
                                If Not IsDBNull(ax("Status")) Then
                                    ' A null Status leaves both Tree_Count and History unset for a
                                    ' BAF tree.
                                    If CStr(ax("Status")) <> "D" Then
                                        ' The BAF count ignores the grouping mode; no pooled
                                        ' dictionary is read here.
                                        If Not IsDBNull(ds("BAF")) Then
                                            ' A zero BAF gives 0 instead of a count, and a null
                                            ' BAF leaves Tree_Count unset.
                                            If CDbl(ds("BAF")) = 0 Then
                                                ' Zero BAF gives 0, and History is still written
                                                ' below.
                                                .Tree_Count = 0
                                            Else
                                                ' The live-tree count is BAF / (DBH² × 0.00545415),
                                                ' where DBH² × 0.00545415 is a tree's basal area in
                                                ' square feet from a DBH in inches. BAF 10 with DBH
                                                ' 10 gives 10 / 0.545415 ≈ 18.33466 trees per acre.
                                                ' DBH is read through e_DBH with no null check, so a
                                                ' counted BAF tree must have one.
                                                .Tree_Count = Math.Round(CDbl(ds("BAF")) / (CDbl(ax(e_DBH)) ^ 2 * 0.00545415), 5)
                                            End If
                                        End If
                                        ' History 1 for any status other than "D"; BAF trees get
                                        ' no decay-class split.
                                        .History = 1
                                    ElseIf CStr(ax("Status")) = "D" Then
                                        ' Dead BAF trees need a BAF value too.
                                        If Not IsDBNull(ds("BAF")) Then
                                            ' A zero BAF gives 0 for a dead tree as well.
                                            If CDbl(ds("BAF")) = 0 Then
                                                ' Zero is written rather than dividing.
                                                .Tree_Count = 0
                                            Else
                                                ' Dead BAF trees use the same formula as live ones;
                                                ' only History differs, 8 instead of 1.
                                                .Tree_Count = Math.Round(CDbl(ds("BAF")) / (CDbl(ax(e_DBH)) ^ 2 * 0.00545415), 5)
                                            End If
                                        End If
                                        ' Every dead BAF tree gets History 8, whatever its decay
                                        ' class.
                                        .History = 8
                                    End If
                                End If

                                ' Species lookup is the same as for individual trees.
                                If IsDBNull(ax("Spp_GUID")) Then
                                    ' A null GUID sets only Species.
                                    .Species = "None"
                                Else
                                    ' Typed FindBy returns Nothing for an unknown GUID.
                                    spRow = My.Application.CurrentPELTALINDataInstance.DataSet.LocalSpecies.FindByLocalSpecies_GUID(ax("Spp_GUID"))
                                    ' Unknown species: both names "None".
                                    If spRow Is Nothing Then
                                        ' Species "None".
                                        .Species = "None"
                                        ' SciName "None".
                                        .SciName = "None"
                                    Else
                                        ' Local symbol copied untyped, DBNull if null.
                                        .Item("Species") = spRow("LocalSpecies_Symbol")
                                        ' A master link is tried before an aux link.
                                        If spRow.IsLocalSpecies_MasterSpeciesGUIDNull() = False Then
                                            'Found a matching master species
                                            mspRow = My.Application.CurrentPELTALINDataInstance.DataSet.MasterSpecies.FindByMasterSpecies_GUID(spRow.LocalSpecies_MasterSpeciesGUID)
                                            ' A missing master row leaves SciName for the check
                                            ' below.
                                            If Not mspRow Is Nothing Then
                                                ' Master scientific name copied untyped.
                                                .Item("SciName") = mspRow("MasterSpecies_ScientificName")
                                            End If
                                        ElseIf spRow.IsLocalSpecies_AuxSpeciesGUIDNull() = False Then
                                            'Found a matching aux species
                                            auxRow = My.Application.CurrentPELTALINDataInstance.DataSet.AuxSpecies.FindByAuxSpecies_GUID(spRow.LocalSpecies_AuxSpeciesGUID)
                                            ' A missing aux row leaves SciName for the check
                                            ' below.
                                            If Not auxRow Is Nothing Then
                                                ' Aux scientific name copied untyped.
                                                .Item("SciName") = auxRow("AuxSpecies_ScientificName")
                                            End If
                                        Else
                                            ' No link at all gives "None".
                                            .SciName = "None"
                                        End If
                                        ' Replaces a null symbol.
                                        If .IsSpeciesNull() = True Then
                                            ' Species "None".
                                            .Species = "None"
                                        End If
                                        ' Replaces a missing or null scientific name.
                                        If .IsSciNameNull() = True Then
                                            ' SciName "None".
                                            .SciName = "None"
                                        End If
                                    End If
                                End If

                                ' The DBH written here may come from the root-collar diameter, but
                                ' the count formula above always reads e_DBH.
                                If Not IsDBNull(ax(e_DBH)) Then
                                    ' Rounded to 3 places.
                                    .DBH = Math.Round(CDbl(ax(e_DBH)), 3)
                                ElseIf Not IsDBNull(ax(e_DRC)) Then
                                    ' Root-collar fallback, rounded to 3 places.
                                    .DBH = Math.Round(CDbl(ax(e_DRC)), 3)
                                End If
                                ' A null height leaves Ht unset and disables top-kill for this
                                ' tree.
                                If Not IsDBNull(ax("Ht")) Then
                                    ' Rounded to 4 places.
                                    .Ht = Math.Round(CDbl(ax("Ht")), 4)
                                End If

                                ' Same crown-ratio buckets as individual trees.
                                If Not IsDBNull(ax("CrwnRto")) Then
                                    ' The rounded value is tested against 10.
                                    If CInt(ax("CrwnRto")) < 10 Then
                                        ' Rounded values below 5 give 0.
                                        If CInt(ax("CrwnRto")) < 5 Then
                                            ' 0 bucket.
                                            .CrRatio = 0
                                        Else
                                            ' 10 bucket.
                                            .CrRatio = 10
                                        End If
                                    Else
                                        ' Values rounding to 10 or more are copied as recorded.
                                        .CrRatio = ax("CrwnRto")
                                    End If
                                End If
                                ' Crown class is copied but not checked; a dead "CUS" BAF tree is
                                ' still added.
                                If Not IsDBNull(ax("CrwnCl")) Then
                                    ' Copied as recorded.
                                    .CrwnCl = ax("CrwnCl")
                                End If

                                ' Rounded to 4 places.
                                If Not IsDBNull(ax("LiCrBHt")) Then
                                    ' Live crown base height as recorded.
                                    .LiCrBHt = Math.Round(CDbl(ax("LiCrBHt")), 4)
                                End If
                                ' Rounded to 3 places.
                                If Not IsDBNull(ax("GrwthRt")) Then
                                    ' Growth rate as recorded.
                                    .DG = Math.Round(CDbl(ax("GrwthRt")), 3)
                                End If

                                'If there is no DamCd Recorded then leave it null
                                'If there is DamCd Recorded copy them
                                If Not IsDBNull(ax("DamCd1")) And IsNumeric(ax("DamCd1")) Then
                                    ' Copied only when numeric.
                                    .Damage1 = ax("DamCd1")
                                End If
                                If Not IsDBNull(ax("DamSev1")) And IsNumeric(ax("DamSev1")) Then
                                    ' Copied only when numeric.
                                    .Severity1 = ax("DamSev1")
                                End If
                                If Not IsDBNull(ax("DamCd2")) And IsNumeric(ax("DamCd2")) Then
                                    ' Copied only when numeric.
                                    .Damage2 = ax("DamCd2")
                                End If
                                If Not IsDBNull(ax("DamSev2")) And IsNumeric(ax("DamSev2")) Then
                                    ' Copied only when numeric.
                                    .Severity2 = ax("DamSev2")
                                End If
                                If Not IsDBNull(ax("DamCd3")) And IsNumeric(ax("DamCd3")) Then
                                    ' Copied only when numeric.
                                    .Damage3 = ax("DamCd3")
                                End If
                                If Not IsDBNull(ax("DamSev3")) And IsNumeric(ax("DamSev3")) Then
                                    ' Copied only when numeric.
                                    .Severity3 = ax("DamSev3")
                                End If

                                ' BAF trees use the same three top-kill passes as individual
                                ' trees, with slot 3 first and slot 1 last, so slot 1 wins.
                                If Not IsDBNull(ax("DamCd3")) And IsNumeric(ax("DamCd3")) Then
                                    ' Slot 3 code must round to 96 or 97.
                                    If CInt(ax("DamCd3")) = 96 Or CInt(ax("DamCd3")) = 97 Then
                                        ' Height and a numeric severity are both needed.
                                        If Not IsDBNull(ax("Ht")) And Not IsDBNull(ax("DamSev3")) And IsNumeric(ax("DamSev3")) Then
                                            If Not CInt(ax("DamSev3")) > 100 Then
                                                ' Severity 40 on Ht 50 gives 50 - 50 * 0.4 = 30. The
                                                ' height is rounded by CInt first.
                                                .HtTopK = CInt(ax(e_HT)) - CInt(ax(e_HT)) * (CInt(ax("DamSev3")) / 100)
                                            Else
                                                ' The same 900 to 909 codes apply: 900 removes 5%
                                                ' and 909 removes 95%.
                                                If CInt(ax("DamSev3")) = 900 Then
                                                    ' Code 900 with Ht 80 gives 80 - 4 = 76.
                                                    .HtTopK = CInt(ax(e_HT)) - CInt(ax(e_HT)) * 0.05
                                                ElseIf CInt(ax("DamSev3")) = 901 Then
                                                    ' Code 901 with Ht 80 gives 80 - 12 = 68.
                                                    .HtTopK = CInt(ax(e_HT)) - CInt(ax(e_HT)) * 0.15
                                                ElseIf CInt(ax("DamSev3")) = 902 Then
                                                    ' Code 902 with Ht 80 gives 60.
                                                    .HtTopK = CInt(ax(e_HT)) - CInt(ax(e_HT)) * 0.25
                                                ElseIf CInt(ax("DamSev3")) = 903 Then
                                                    ' Code 903 with Ht 80 gives 52.
                                                    .HtTopK = CInt(ax(e_HT)) - CInt(ax(e_HT)) * 0.35
                                                ElseIf CInt(ax("DamSev3")) = 904 Then
                                                    ' Code 904 with Ht 80 gives 44.
                                                    .HtTopK = CInt(ax(e_HT)) - CInt(ax(e_HT)) * 0.45
                                                ElseIf CInt(ax("DamSev3")) = 905 Then
                                                    ' Code 905 with Ht 80 gives 36.
                                                    .HtTopK = CInt(ax(e_HT)) - CInt(ax(e_HT)) * 0.55
                                                ElseIf CInt(ax("DamSev3")) = 906 Then
                                                    ' Code 906 with Ht 80 gives 28.
                                                    .HtTopK = CInt(ax(e_HT)) - CInt(ax(e_HT)) * 0.65
                                                ElseIf CInt(ax("DamSev3")) = 907 Then
                                                    ' Code 907 with Ht 80 gives 20.
                                                    .HtTopK = CInt(ax(e_HT)) - CInt(ax(e_HT)) * 0.75
                                                ElseIf CInt(ax("DamSev3")) = 908 Then
                                                    ' Code 908 with Ht 80 gives 12.
                                                    .HtTopK = CInt(ax(e_HT)) - CInt(ax(e_HT)) * 0.85
                                                ElseIf CInt(ax("DamSev3")) = 909 Then
                                                    ' Code 909 with Ht 80 gives 4.
                                                    .HtTopK = CInt(ax(e_HT)) - CInt(ax(e_HT)) * 0.95
                                                End If
                                            End If
                                        End If
                                    End If
                                End If

                                ' This pass runs second, so it is overwritten by a slot 1
                                ' top-kill.
                                If Not IsDBNull(ax("DamCd2")) And IsNumeric(ax("DamCd2")) Then
                                    ' Slot 2 code test, same as for individual trees.
                                    If CInt(ax("DamCd2")) = 96 Or CInt(ax("DamCd2")) = 97 Then
                                        ' Height and numeric severity needed, or the slot 3 value
                                        ' stays.
                                        If Not IsDBNull(ax("Ht")) And Not IsDBNull(ax("DamSev2")) And IsNumeric(ax("DamSev2")) Then
                                            ' Severity up to 100 takes the percent path.
                                            If Not CInt(ax("DamSev2")) > 100 Then
                                                ' Ht 60 with severity 50 gives 30.
                                                .HtTopK = CInt(ax(e_HT)) - CInt(ax(e_HT)) * (CInt(ax("DamSev2")) / 100)
                                            Else
                                                ' Fixed codes 900 to 909 follow.
                                                If CInt(ax("DamSev2")) = 900 Then
                                                    ' 5% removed.
                                                    .HtTopK = CInt(ax(e_HT)) - CInt(ax(e_HT)) * 0.05
                                                ElseIf CInt(ax("DamSev2")) = 901 Then
                                                    ' 15% removed.
                                                    .HtTopK = CInt(ax(e_HT)) - CInt(ax(e_HT)) * 0.15
                                                ElseIf CInt(ax("DamSev2")) = 902 Then
                                                    ' 25% removed.
                                                    .HtTopK = CInt(ax(e_HT)) - CInt(ax(e_HT)) * 0.25
                                                ElseIf CInt(ax("DamSev2")) = 903 Then
                                                    ' 35% removed.
                                                    .HtTopK = CInt(ax(e_HT)) - CInt(ax(e_HT)) * 0.35
                                                ElseIf CInt(ax("DamSev2")) = 904 Then
                                                    ' 45% removed.
                                                    .HtTopK = CInt(ax(e_HT)) - CInt(ax(e_HT)) * 0.45
                                                ElseIf CInt(ax("DamSev2")) = 905 Then
                                                    ' 55% removed.
                                                    .HtTopK = CInt(ax(e_HT)) - CInt(ax(e_HT)) * 0.55
                                                ElseIf CInt(ax("DamSev2")) = 906 Then
                                                    ' 65% removed.
                                                    .HtTopK = CInt(ax(e_HT)) - CInt(ax(e_HT)) * 0.65
                                                ElseIf CInt(ax("DamSev2")) = 907 Then
                                                    ' 75% removed.
                                                    .HtTopK = CInt(ax(e_HT)) - CInt(ax(e_HT)) * 0.75
                                                ElseIf CInt(ax("DamSev2")) = 908 Then
                                                    ' 85% removed.
                                                    .HtTopK = CInt(ax(e_HT)) - CInt(ax(e_HT)) * 0.85
                                                ElseIf CInt(ax("DamSev2")) = 909 Then
                                                    ' 95% removed.
                                                    .HtTopK = CInt(ax(e_HT)) - CInt(ax(e_HT)) * 0.95
                                                End If
                                            End If
                                        End If
                                    End If
                                End If

                                ' This pass runs last, so any slot 1 top-kill replaces the results
                                ' from slots 2 and 3.
                                If Not IsDBNull(ax("DamCd1")) And IsNumeric(ax("DamCd1")) Then
                                    ' Slot 1 code test; a match here decides the final value.
                                    If CInt(ax("DamCd1")) = 96 Or CInt(ax("DamCd1")) = 97 Then
                                        ' Height and numeric severity are needed.
                                        If Not IsDBNull(ax("Ht")) And Not IsDBNull(ax("DamSev1")) And IsNumeric(ax("DamSev1")) Then
                                            ' Severity up to 100 takes the percent path.
                                            If Not CInt(ax("DamSev1")) > 100 Then
                                                ' Ht 25 with severity 20 gives 20.
                                                .HtTopK = CInt(ax(e_HT)) - CInt(ax(e_HT)) * (CInt(ax("DamSev1")) / 100)
                                            Else
                                                ' Fixed codes follow.
                                                If CInt(ax("DamSev1")) = 900 Then
                                                    ' Ht 25 gives 23.75.
                                                    .HtTopK = CInt(ax(e_HT)) - CInt(ax(e_HT)) * 0.05
                                                ElseIf CInt(ax("DamSev1")) = 901 Then
                                                    ' Ht 25 gives 21.25.
                                                    .HtTopK = CInt(ax(e_HT)) - CInt(ax(e_HT)) * 0.15
                                                ElseIf CInt(ax("DamSev1")) = 902 Then
                                                    ' Ht 25 gives 18.75.
                                                    .HtTopK = CInt(ax(e_HT)) - CInt(ax(e_HT)) * 0.25
                                                ElseIf CInt(ax("DamSev1")) = 903 Then
                                                    ' Ht 25 gives 16.25.
                                                    .HtTopK = CInt(ax(e_HT)) - CInt(ax(e_HT)) * 0.35
                                                ElseIf CInt(ax("DamSev1")) = 904 Then
                                                    ' Ht 25 gives 13.75.
                                                    .HtTopK = CInt(ax(e_HT)) - CInt(ax(e_HT)) * 0.45
                                                ElseIf CInt(ax("DamSev1")) = 905 Then
                                                    ' Ht 25 gives 11.25.
                                                    .HtTopK = CInt(ax(e_HT)) - CInt(ax(e_HT)) * 0.55
                                                ElseIf CInt(ax("DamSev1")) = 906 Then
                                                    ' Ht 25 gives 8.75.
                                                    .HtTopK = CInt(ax(e_HT)) - CInt(ax(e_HT)) * 0.65
                                                ElseIf CInt(ax("DamSev1")) = 907 Then
                                                    ' Ht 25 gives 6.25.
                                                    .HtTopK = CInt(ax(e_HT)) - CInt(ax(e_HT)) * 0.75
                                                ElseIf CInt(ax("DamSev1")) = 908 Then
                                                    ' Ht 25 gives 3.75.
                                                    .HtTopK = CInt(ax(e_HT)) - CInt(ax(e_HT)) * 0.85
                                                ElseIf CInt(ax("DamSev1")) = 909 Then
                                                    ' Ht 25 gives 1.25.
                                                    .HtTopK = CInt(ax(e_HT)) - CInt(ax(e_HT)) * 0.95
                                                End If
                                            End If
                                        End If
                                    End If
                                End If

                                ' Aspect comes from the event.
                                If Not IsDBNull(s("Aspect")) Then
                                    ' Copied unrounded.
                                    .Aspect = s("Aspect")
                                End If
                                ' Slope comes from the event.
                                If Not IsDBNull(s("SlopeHill")) Then
                                    ' Copied unrounded.
                                    .Slope = s("SlopeHill")
                                End If
                            End With

                            ' BAF rows have no crown-class exclusion and are always added.
                            WorkingDataset.FVS_Tree.AddFVS_TreeRow(row)
                        Next
                    Next
                Else
                End If

                ''/////////////////////////////////////////////////////////////////
                'Trees - diameter size class counts
                ''/////////////////////////////////////////////////////////////////
                If Not treeSizeClDia Is Nothing Then
                    ' Diameter-class sample rows for this event; in per-plot mode their
                    ' MacroPlotSize is the divisor.
                    For Each ds As DataRow In treeSizeClDia.GetSampleDataGivenSampleEvent(My.Application.CurrentPELTALINDataInstance.DataSet.SampleEvent.FindBySampleEvent_GUID(s.SampleEvent_GUID))
                        ' Each attribute row is one size class with a Count, and becomes one
                        ' FVS_Tree row.
                        For Each ax As DataRow In treeSizeClDia.GetAttributeDataGivenSampleData(ds)
                            ' Size-class rows raise the run-wide counter too.
                            plotNum += 1
                            ' Size-class rows raise the per-event counter too.
                            fuelNum += 1
                            ' Fresh detached row for this size class.
                            row = WorkingDataset.FVS_Tree.NewFVS_TreeRow()
                            ' Fields not set below, such as CrwnCl or DG, stay null on size-class
                            ' rows.
                            With row
                                ' Same stand-ID choice as the tree blocks.
                                If radFVSOneStand.Checked Then
                                    ' All four IDs get "OneStand".
                                    .Stand_CN = "OneStand"
                                    ' Same constant.
                                    .Stand_ID = "OneStand"
                                    ' Same constant.
                                    .StandPlot_CN = "OneStand"
                                    ' Same constant.
                                    .StandPlot_ID = "OneStand"
                                ElseIf radFVSOnePlotperStand.Checked Then
                                    ' A null Macroplot leaves the IDs unset.
                                    If Not s.IsMacroplotNull Then
                                        ' radFVS decides underscore conversion.
                                        If radFVS.Checked Then
                                            ' Converted macroplot name.
                                            .Stand_CN = s.Macroplot.Replace(" ", "_")
                                            ' Same converted name.
                                            .Stand_ID = s.Macroplot.Replace(" ", "_")
                                            ' Same converted name.
                                            .StandPlot_CN = s.Macroplot.Replace(" ", "_")
                                            ' Same converted name.
                                            .StandPlot_ID = s.Macroplot.Replace(" ", "_")
                                        Else
                                            ' Unconverted name.
                                            .Stand_CN = s.Macroplot
                                            ' Same name.
                                            .Stand_ID = s.Macroplot
                                            ' Same name.
                                            .StandPlot_CN = s.Macroplot
                                            ' Same name.
                                            .StandPlot_ID = s.Macroplot
                                        End If
                                    End If
                                Else
                                    ' Strata option sets the IDs.
                                    If radFVSStrata.Checked Then
                                        ' radFVS decides conversion.
                                        If radFVS.Checked Then
                                            ' Converted stratum name.
                                            .Stand_CN = s.Strata.Replace(" ", "_")
                                            ' Same converted name.
                                            .Stand_ID = s.Strata.Replace(" ", "_")
                                            ' Same converted name.
                                            .StandPlot_CN = s.Strata.Replace(" ", "_")
                                            ' Same converted name.
                                            .StandPlot_ID = s.Strata.Replace(" ", "_")
                                        Else
                                            ' Unconverted stratum name.
                                            .Stand_CN = s.Strata
                                            ' Same name.
                                            .Stand_ID = s.Strata
                                            ' Same name.
                                            .StandPlot_CN = s.Strata
                                            ' Same name.
                                            .StandPlot_ID = s.Strata
                                        End If
                                    End If
                                End If

                                'DATE OF EVENT ---------------------------------
                                If Not s.IsSampleEventDateNull Then
                                    ' Midnight of the event date.
                                    .SampleEventDate = s.SampleEventDate.Date
                                End If
                                ' MonStatus copied when present.
                                If Not s.IsMonStatusNull Then
                                    ' Event status.
                                    .MonStatus = s.MonStatus
                                End If
                                ' DefaultMonStatus copied when present.
                                If Not s.IsDefaultMonStatusNull Then
                                    ' Event default status.
                                    .DefaultMonStatus = s.DefaultMonStatus
                                End If

                                ' Every diameter size-class row gets the same Tree_ID, 998, and
                                ' height-class rows get 999 below. No TagNo is read for these
                                ' rows.
                                .Tree_ID = 998
                                ' The event's shared Plot_ID.
                                .Plot_ID = plotpOneStandPlot

                                ' Per-plot counts divide by this sample row's own size.
                                If radFVSOnePlotperStand.Checked Then
                                    ' A null Count leaves Tree_Count unset; History is still
                                    ' written below.
                                    If Not IsDBNull(ax("Count")) Then
                                        ' A null size leaves Tree_Count unset.
                                        If Not IsDBNull(ds("MacroPlotSize")) Then
                                            ' Zero size gives 0.
                                            If CDbl(ds("MacroPlotSize")) = 0 Then
                                                ' No division on a zero size.
                                                .Tree_Count = 0
                                            Else
                                                ' Each size-class row stands for Count trees. A
                                                ' 0.025 acre plot with SubFrac 1 and Count 3 gives 1
                                                ' / 0.025 × 3 = 120 trees per acre. A null Count or
                                                ' plot size leaves Tree_Count unset, and CInt rounds
                                                ' Count to a whole number.
                                                .Tree_Count = Math.Round(1 / CDbl(ds("MacroPlotSize")) / CDbl(ax("SubFrac")) * CInt(ax("Count")), 5)
                                            End If
                                        End If
                                    End If

                                    ' Status "D" gives History 8 and any other status gives 1. A
                                    ' null status leaves History unset.
                                    If Not IsDBNull(ax("Status")) Then
                                        ' Only "D" gives 8; size classes get no decay-class split.
                                        If CStr(ax("Status")) = "D" Then
                                            ' Dead class.
                                            .History = 8
                                        Else
                                            ' Any other status.
                                            .History = 1
                                        End If
                                    End If
                                Else
                                    ' The pooled branch also needs a Count.
                                    If Not IsDBNull(ax("Count")) Then
                                        ' A stratum with no diameter-class plot size recorded
                                        ' gives a count of 0.
                                        If fuelPlotsInStrata(StrataKey(s)) = 0 Then
                                            ' No pooled area gives 0.
                                            .Tree_Count = 0
                                        Else
                                            ' In the pooled version, a fuel-plot total of 0.25
                                            ' acres with SubFrac 1 and Count 4 gives 16 trees per
                                            ' acre.
                                            .Tree_Count = Math.Round(1 / fuelPlotsInStrata(StrataKey(s)) / CDbl(ax("SubFrac")) * CInt(ax("Count")), 5)
                                        End If
                                    End If

                                    ' Same history rule in the pooled branch.
                                    If Not IsDBNull(ax("Status")) Then
                                        ' Exact "D" match.
                                        If CStr(ax("Status")) = "D" Then
                                            ' Dead.
                                            .History = 8
                                        Else
                                            ' Live.
                                            .History = 1
                                        End If
                                    End If
                                End If

                                ' Same species lookup as for trees.
                                If IsDBNull(ax("Spp_GUID")) Then
                                    ' Null GUID: Species only.
                                    .Species = "None"
                                Else
                                    ' Lookup by GUID.
                                    spRow = My.Application.CurrentPELTALINDataInstance.DataSet.LocalSpecies.FindByLocalSpecies_GUID(ax("Spp_GUID"))
                                    ' No match.
                                    If spRow Is Nothing Then
                                        ' Species "None".
                                        .Species = "None"
                                        ' SciName "None".
                                        .SciName = "None"
                                    Else
                                        ' Local symbol copied untyped.
                                        .Item("Species") = spRow("LocalSpecies_Symbol")
                                        ' Master link first.
                                        If spRow.IsLocalSpecies_MasterSpeciesGUIDNull() = False Then
                                            'Found a matching master species
                                            mspRow = My.Application.CurrentPELTALINDataInstance.DataSet.MasterSpecies.FindByMasterSpecies_GUID(spRow.LocalSpecies_MasterSpeciesGUID)
                                            ' Missing master row leaves SciName for the check
                                            ' below.
                                            If Not mspRow Is Nothing Then
                                                ' Master name copied.
                                                .Item("SciName") = mspRow("MasterSpecies_ScientificName")
                                            End If
                                        ElseIf spRow.IsLocalSpecies_AuxSpeciesGUIDNull() = False Then
                                            'Found a matching aux species
                                            auxRow = My.Application.CurrentPELTALINDataInstance.DataSet.AuxSpecies.FindByAuxSpecies_GUID(spRow.LocalSpecies_AuxSpeciesGUID)
                                            ' Missing aux row leaves SciName for the check below.
                                            If Not auxRow Is Nothing Then
                                                ' Aux name copied.
                                                .Item("SciName") = auxRow("AuxSpecies_ScientificName")
                                            End If
                                        Else
                                            ' No link: "None".
                                            .SciName = "None"
                                        End If
                                        ' Null symbol replaced.
                                        If .IsSpeciesNull() = True Then
                                            ' "None".
                                            .Species = "None"
                                        End If
                                        ' Null name replaced.
                                        If .IsSciNameNull() = True Then
                                            ' "None".
                                            .SciName = "None"
                                        End If
                                    End If
                                End If

                                ' The size-class diameter is written to DBH and the class's AvgHt
                                ' to Ht, rounded the same way as for individual trees.
                                If Not IsDBNull(ax("SizeClDia")) Then
                                    ' Class diameter 7.25 is written as 7.25; a null class
                                    ' diameter leaves DBH unset.
                                    .DBH = Math.Round(CDbl(ax("SizeClDia")), 3)
                                End If
                                If Not IsDBNull(ax("AvgHt")) Then
                                    ' A null AvgHt leaves Ht unset.
                                    .Ht = Math.Round(CDbl(ax("AvgHt")), 4)
                                End If

                                ' Average crown ratios use the same buckets as individual trees:
                                ' after CInt, below 5 gives 0 and 5 to 9 gives 10.
                                If Not IsDBNull(ax("AvgCrwnRto")) Then
                                    ' Rounded value below 10 is bucketed.
                                    If CInt(ax("AvgCrwnRto")) < 10 Then
                                        ' Rounded below 5 gives 0.
                                        If CInt(ax("AvgCrwnRto")) < 5 Then
                                            ' 0 bucket.
                                            .CrRatio = 0
                                        Else
                                            ' 10 bucket.
                                            .CrRatio = 10
                                        End If
                                    Else
                                        ' Recorded value copied.
                                        .CrRatio = ax("AvgCrwnRto")
                                    End If
                                End If
                                ' Event aspect.
                                If Not IsDBNull(s("Aspect")) Then
                                    ' Copied unrounded.
                                    .Aspect = s("Aspect")
                                End If
                                ' Event slope.
                                If Not IsDBNull(s("SlopeHill")) Then
                                    ' Copied unrounded.
                                    .Slope = s("SlopeHill")
                                End If
                            End With

                            ' Diameter-class rows are always added.
                            WorkingDataset.FVS_Tree.AddFVS_TreeRow(row)
                        Next
                    Next
                Else
                End If

                ''/////////////////////////////////////////////////////////////////
                'Trees - height size class counts
                ''/////////////////////////////////////////////////////////////////
                If Not treeSizeClHt Is Nothing Then
                    ' Height-class sample rows; in per-plot mode their MicroPlotSize is the
                    ' divisor.
                    For Each ds As DataRow In treeSizeClHt.GetSampleDataGivenSampleEvent(My.Application.CurrentPELTALINDataInstance.DataSet.SampleEvent.FindBySampleEvent_GUID(s.SampleEvent_GUID))
                        ' Each attribute row is one height class with a Count.
                        For Each ax As DataRow In treeSizeClHt.GetAttributeDataGivenSampleData(ds)
                            ' Raises the run-wide counter.
                            plotNum += 1
                            ' Raises the per-event counter.
                            fuelNum += 1
                            ' Fresh detached row.
                            row = WorkingDataset.FVS_Tree.NewFVS_TreeRow()
                            ' Fields not set below stay null.
                            With row
                                ' Same stand-ID choice.
                                If radFVSOneStand.Checked Then
                                    ' "OneStand".
                                    .Stand_CN = "OneStand"
                                    ' Same constant.
                                    .Stand_ID = "OneStand"
                                    ' Same constant.
                                    .StandPlot_CN = "OneStand"
                                    ' Same constant.
                                    .StandPlot_ID = "OneStand"
                                ElseIf radFVSOnePlotperStand.Checked Then
                                    ' A null Macroplot leaves the IDs unset.
                                    If Not s.IsMacroplotNull Then
                                        ' radFVS decides conversion.
                                        If radFVS.Checked Then
                                            ' Converted name.
                                            .Stand_CN = s.Macroplot.Replace(" ", "_")
                                            ' Same.
                                            .Stand_ID = s.Macroplot.Replace(" ", "_")
                                            ' Same.
                                            .StandPlot_CN = s.Macroplot.Replace(" ", "_")
                                            ' Same.
                                            .StandPlot_ID = s.Macroplot.Replace(" ", "_")
                                        Else
                                            ' Unconverted name.
                                            .Stand_CN = s.Macroplot
                                            ' Same.
                                            .Stand_ID = s.Macroplot
                                            ' Same.
                                            .StandPlot_CN = s.Macroplot
                                            ' Same.
                                            .StandPlot_ID = s.Macroplot
                                        End If
                                    End If
                                Else
                                    ' Strata option.
                                    If radFVSStrata.Checked Then
                                        ' radFVS decides conversion.
                                        If radFVS.Checked Then
                                            ' Converted stratum.
                                            .Stand_CN = s.Strata.Replace(" ", "_")
                                            ' Same.
                                            .Stand_ID = s.Strata.Replace(" ", "_")
                                            ' Same.
                                            .StandPlot_CN = s.Strata.Replace(" ", "_")
                                            ' Same.
                                            .StandPlot_ID = s.Strata.Replace(" ", "_")
                                        Else
                                            ' Unconverted stratum.
                                            .Stand_CN = s.Strata
                                            ' Same.
                                            .Stand_ID = s.Strata
                                            ' Same.
                                            .StandPlot_CN = s.Strata
                                            ' Same.
                                            .StandPlot_ID = s.Strata
                                        End If
                                    End If
                                End If

                                'DATE OF EVENT ---------------------------------
                                If Not s.IsSampleEventDateNull Then
                                    ' Date only.
                                    .SampleEventDate = s.SampleEventDate.Date
                                End If
                                ' MonStatus when present.
                                If Not s.IsMonStatusNull Then
                                    ' Event status.
                                    .MonStatus = s.MonStatus
                                End If
                                ' DefaultMonStatus when present.
                                If Not s.IsDefaultMonStatusNull Then
                                    ' Event default status.
                                    .DefaultMonStatus = s.DefaultMonStatus
                                End If

                                ' Every height-class row shares this fixed Tree_ID.
                                .Tree_ID = 999
                                ' Shared event Plot_ID.
                                .Plot_ID = plotpOneStandPlot

                                ' Per-plot height-class counts use this sample row's microplot.
                                If radFVSOnePlotperStand.Checked Then
                                    ' A null Count leaves Tree_Count unset.
                                    If Not IsDBNull(ax("Count")) Then
                                        ' A null microplot size leaves Tree_Count unset.
                                        If Not IsDBNull(ds("MicroPlotSize")) Then
                                            ' Zero gives 0.
                                            If CDbl(ds("MicroPlotSize")) = 0 Then
                                                ' No division on zero.
                                                .Tree_Count = 0
                                            Else
                                                ' Height classes use the microplot size instead of
                                                ' the macroplot size. 0.01 acre with SubFrac 1 and
                                                ' Count 2 gives 200 trees per acre.
                                                .Tree_Count = Math.Round(1 / CDbl(ds("MicroPlotSize")) / CDbl(ax("SubFrac")) * CInt(ax("Count")), 5)
                                            End If
                                        End If
                                    End If

                                    'History
                                    If Not IsDBNull(ax("Status")) Then
                                        ' The history rule for height classes is the same as for
                                        ' diameter classes.
                                        If CStr(ax("Status")) = "D" Then
                                            ' Dead.
                                            .History = 8
                                        Else
                                            ' Any other status.
                                            .History = 1
                                        End If
                                    End If
                                Else
                                    ' The pooled branch needs a Count too.
                                    If Not IsDBNull(ax("Count")) Then
                                        ' A stratum with no microplot size recorded gives a count
                                        ' of 0.
                                        If microPlotsInStrata(StrataKey(s)) = 0 Then
                                            ' No pooled microplot area gives 0.
                                            .Tree_Count = 0
                                        Else
                                            ' Pooled height-class counts divide by the micro
                                            ' total: 0.05 acres with SubFrac 1 and Count 1 gives
                                            ' 20.
                                            .Tree_Count = Math.Round(1 / microPlotsInStrata(StrataKey(s)) / CDbl(ax("SubFrac")) * CInt(ax("Count")), 5)
                                        End If
                                    End If

                                    'History
                                    If Not IsDBNull(ax("Status")) Then
                                        ' Same history rule.
                                        If CStr(ax("Status")) = "D" Then
                                            ' Dead.
                                            .History = 8
                                        Else
                                            ' Live.
                                            .History = 1
                                        End If
                                    End If
                                End If

                                ' Same species lookup.
                                If IsDBNull(ax("Spp_GUID")) Then
                                    ' Species only.
                                    .Species = "None"
                                Else
                                    ' Lookup by GUID.
                                    spRow = My.Application.CurrentPELTALINDataInstance.DataSet.LocalSpecies.FindByLocalSpecies_GUID(ax("Spp_GUID"))
                                    ' No match.
                                    If spRow Is Nothing Then
                                        ' "None".
                                        .Species = "None"
                                        ' "None".
                                        .SciName = "None"
                                    Else
                                        ' Symbol copied untyped.
                                        .Item("Species") = spRow("LocalSpecies_Symbol")
                                        ' Master link first.
                                        If spRow.IsLocalSpecies_MasterSpeciesGUIDNull() = False Then
                                            'Found a matching master species
                                            mspRow = My.Application.CurrentPELTALINDataInstance.DataSet.MasterSpecies.FindByMasterSpecies_GUID(spRow.LocalSpecies_MasterSpeciesGUID)
                                            ' Missing master row handled below.
                                            If Not mspRow Is Nothing Then
                                                ' Master name.
                                                .Item("SciName") = mspRow("MasterSpecies_ScientificName")
                                            End If
                                        ElseIf spRow.IsLocalSpecies_AuxSpeciesGUIDNull() = False Then
                                            'Found a matching aux species
                                            auxRow = My.Application.CurrentPELTALINDataInstance.DataSet.AuxSpecies.FindByAuxSpecies_GUID(spRow.LocalSpecies_AuxSpeciesGUID)
                                            ' Missing aux row handled below.
                                            If Not auxRow Is Nothing Then
                                                ' Aux name.
                                                .Item("SciName") = auxRow("AuxSpecies_ScientificName")
                                            End If
                                        Else
                                            ' No link: "None".
                                            .SciName = "None"
                                        End If
                                        ' Null symbol replaced.
                                        If .IsSpeciesNull() = True Then
                                            ' "None".
                                            .Species = "None"
                                        End If
                                        ' Null name replaced.
                                        If .IsSciNameNull() = True Then
                                            ' "None".
                                            .SciName = "None"
                                        End If
                                    End If
                                End If

                                ' The height-class method reads no diameter, so every such row
                                ' gets the fixed DBH 0.1.
                                .DBH = 0.1

                                ' The height class is written to Ht; a null class leaves Ht unset.
                                If Not IsDBNull(ax("SizeClHt")) Then
                                    ' Rounded to 4 places.
                                    .Ht = Math.Round(CDbl(ax("SizeClHt")), 4)
                                End If

                                ' Same crown-ratio buckets.
                                If Not IsDBNull(ax("AvgCrwnRto")) Then
                                    ' Rounded below 10.
                                    If CInt(ax("AvgCrwnRto")) < 10 Then
                                        ' Rounded below 5.
                                        If CInt(ax("AvgCrwnRto")) < 5 Then
                                            ' 0 bucket.
                                            .CrRatio = 0
                                        Else
                                            ' 10 bucket.
                                            .CrRatio = 10
                                        End If
                                    Else
                                        ' Recorded value.
                                        .CrRatio = ax("AvgCrwnRto")
                                    End If
                                End If
                                ' Event aspect.
                                If Not IsDBNull(s("Aspect")) Then
                                    ' Copied unrounded.
                                    .Aspect = s("Aspect")
                                End If
                                ' Event slope.
                                If Not IsDBNull(s("SlopeHill")) Then
                                    ' Copied unrounded.
                                    .Slope = s("SlopeHill")
                                End If
                            End With

                            ' Height-class rows are always added.
                            WorkingDataset.FVS_Tree.AddFVS_TreeRow(row)
                        Next
                    Next
                Else
                End If

                ''/////////////////////////////////////////////////////////////////
                'Trees - individuals (metric, converted to imperial)
                ''/////////////////////////////////////////////////////////////////
                If Not treeIndivMetric Is Nothing Then
                    ' Metric individual-tree sample rows; their sizes are in hectares when read
                    ' here in per-plot mode.
                    For Each ds As DataRow In treeIndivMetric.GetSampleDataGivenSampleEvent(My.Application.CurrentPELTALINDataInstance.DataSet.SampleEvent.FindBySampleEvent_GUID(s.SampleEvent_GUID))
                        ' Each metric attribute row becomes one FVS_Tree row unless excluded.
                        For Each ax As DataRow In treeIndivMetric.GetAttributeDataGivenSampleData(ds)
                            ' Raises the run-wide counter.
                            plotNum += 1
                            ' Raises the per-event counter.
                            fuelNum += 1
                            ' Fresh detached row.
                            row = WorkingDataset.FVS_Tree.NewFVS_TreeRow()
                            ' The flag is reset for each metric tree so an earlier exclusion does
                            ' not carry over.
                            isThereThreshold = True
                            ' Fields not set below stay null.
                            With row
                                ' Same stand-ID choice.
                                If radFVSOneStand.Checked Then
                                    ' "OneStand".
                                    .Stand_CN = "OneStand"
                                    ' Same.
                                    .Stand_ID = "OneStand"
                                    ' Same.
                                    .StandPlot_CN = "OneStand"
                                    ' Same.
                                    .StandPlot_ID = "OneStand"
                                ElseIf radFVSOnePlotperStand.Checked Then
                                    ' A null Macroplot leaves the IDs unset.
                                    If Not s.IsMacroplotNull Then
                                        ' radFVS decides conversion.
                                        If radFVS.Checked Then
                                            ' Converted name.
                                            .Stand_CN = s.Macroplot.Replace(" ", "_")
                                            ' Same.
                                            .Stand_ID = s.Macroplot.Replace(" ", "_")
                                            ' Same.
                                            .StandPlot_CN = s.Macroplot.Replace(" ", "_")
                                            ' Same.
                                            .StandPlot_ID = s.Macroplot.Replace(" ", "_")
                                        Else
                                            ' Unconverted.
                                            .Stand_CN = s.Macroplot
                                            ' Same.
                                            .Stand_ID = s.Macroplot
                                            ' Same.
                                            .StandPlot_CN = s.Macroplot
                                            ' Same.
                                            .StandPlot_ID = s.Macroplot
                                        End If
                                    End If
                                Else
                                    ' Strata option.
                                    If radFVSStrata.Checked Then
                                        ' radFVS decides conversion.
                                        If radFVS.Checked Then
                                            ' Converted stratum.
                                            .Stand_CN = s.Strata.Replace(" ", "_")
                                            ' Same.
                                            .Stand_ID = s.Strata.Replace(" ", "_")
                                            ' Same.
                                            .StandPlot_CN = s.Strata.Replace(" ", "_")
                                            ' Same.
                                            .StandPlot_ID = s.Strata.Replace(" ", "_")
                                        Else
                                            ' Unconverted stratum.
                                            .Stand_CN = s.Strata
                                            ' Same.
                                            .Stand_ID = s.Strata
                                            ' Same.
                                            .StandPlot_CN = s.Strata
                                            ' Same.
                                            .StandPlot_ID = s.Strata
                                        End If
                                    End If
                                End If

                                'DATE OF EVENT ---------------------------------
                                If Not s.IsSampleEventDateNull Then
                                    ' Date only.
                                    .SampleEventDate = s.SampleEventDate.Date
                                End If
                                ' MonStatus when present.
                                If Not s.IsMonStatusNull Then
                                    ' Event status.
                                    .MonStatus = s.MonStatus
                                End If
                                ' DefaultMonStatus when present.
                                If Not s.IsDefaultMonStatusNull Then
                                    ' Event default status.
                                    .DefaultMonStatus = s.DefaultMonStatus
                                End If

                                ' Metric trees keep their tag as Tree_ID.
                                If Not IsDBNull(ax("TagNo")) Then
                                    ' Null tag leaves it unset.
                                    .Tree_ID = ax("TagNo")
                                End If

                                ' Shared event Plot_ID.
                                .Plot_ID = plotpOneStandPlot

                                ' Per-plot mode uses this event's metric plot sizes and converts
                                ' each count to per acre.
                                If radFVSOnePlotperStand.Checked Then
                                    ' A null Status leaves Tree_Count and History unset and leaves
                                    ' sp unchanged.
                                    If Not IsDBNull(ax("Status")) Then
                                        ' sp is set for the crown-class check below.
                                        sp = ax("Status")

                                        ' Any status other than "D" is live and uses the macroplot
                                        ' size.
                                        If sp <> "D" Then
                                            ' A null size leaves Tree_Count unset.
                                            If Not IsDBNull(ds("MacroPlotSize")) Then
                                                ' Zero gives 0.
                                                If CDbl(ds("MacroPlotSize")) = 0 Then
                                                    ' No division on zero.
                                                    .Tree_Count = 0
                                                Else
                                                    ' The metric per-plot count is 1 / hectares /
                                                    ' SubFrac, which gives trees per hectare;
                                                    ' multiplying by 0.4047, the hectares in one acre,
                                                    ' gives trees per acre. A 0.04 ha plot with SubFrac
                                                    ' 1 gives 25 × 0.4047 = 10.1175.
                                                    .Tree_Count = Math.Round(1 / CDbl(ds("MacroPlotSize")) / CDbl(ax("SubFrac")) * 0.4047, 5)
                                                End If
                                            End If

                                            ' History 1 even if no size was found.
                                            .History = 1
                                        ElseIf sp = "D" Then
                                            ' Dead trees need a snag size.
                                            If Not IsDBNull(ds("SnagPlotSize")) Then
                                                ' Zero gives 0.
                                                If CDbl(ds("SnagPlotSize")) = 0 Then
                                                    ' No division on zero.
                                                    .Tree_Count = 0
                                                Else
                                                    ' The snag plot size in hectares is converted to a
                                                    ' per-acre count the same way. A 0.1 ha snag plot
                                                    ' with SubFrac 1 gives 10 × 0.4047 = 4.047.
                                                    .Tree_Count = Math.Round(1 / CDbl(ds("SnagPlotSize")) / CDbl(ax("SubFrac")) * 0.4047, 5)
                                                End If
                                            End If

                                            ' The decay-class rule is the same as for imperial
                                            ' trees: "4", "5" or no class gives 8, and any other
                                            ' class gives 6.
                                            If Not IsDBNull(ax("DecayCl")) Then
                                                ' Text comparison with "4" and "5".
                                                If CStr(ax("DecayCl")) = "4" Or CStr(ax("DecayCl")) = "5" Then
                                                    ' History 8.
                                                    .History = 8
                                                Else
                                                    ' History 6.
                                                    .History = 6
                                                End If
                                            Else
                                                ' No class gives 8.
                                                .History = 8
                                            End If
                                        End If
                                    End If
                                Else
                                    ' This branch serves both strata and one-stand mode through
                                    ' the pooled, already-acre totals.
                                    If Not IsDBNull(ax("Status")) Then
                                        ' sp is set here too, for the crown-class check.
                                        sp = ax("Status")

                                        ' Non-"D" uses the pooled macroplot acres.
                                        If sp <> "D" Then
                                            ' A zero pooled total gives a count of 0.
                                            If macPlotsInStrata(StrataKey(s)) = 0 Then
                                                ' No pooled area gives 0.
                                                .Tree_Count = 0
                                            Else
                                                ' The pooled macroplot total already holds this
                                                ' method's sizes converted to acres, so the count
                                                ' needs no 0.4047 factor, unlike the per-plot branch
                                                ' above.
                                                .Tree_Count = Math.Round(1 / (macPlotsInStrata(StrataKey(s)) / CDbl(ax("SubFrac"))), 5)
                                            End If

                                            ' History 1.
                                            .History = 1
                                        ElseIf sp = "D" Then
                                            ' Zero pooled snag area gives 0.
                                            If snagPlotsInStrata(StrataKey(s)) = 0 Then
                                                ' No division on zero.
                                                .Tree_Count = 0
                                            Else
                                                ' The pooled snag total is also already in acres, so
                                                ' no per-hectare factor is applied here.
                                                .Tree_Count = Math.Round(1 / (snagPlotsInStrata(StrataKey(s)) / CDbl(ax("SubFrac"))), 5)
                                            End If

                                            ' Same decay-class rule.
                                            If Not IsDBNull(ax("DecayCl")) Then
                                                ' Text comparison.
                                                If CStr(ax("DecayCl")) = "4" Or CStr(ax("DecayCl")) = "5" Then
                                                    ' History 8.
                                                    .History = 8
                                                Else
                                                    ' History 6.
                                                    .History = 6
                                                End If
                                            Else
                                                ' No class gives 8.
                                                .History = 8
                                            End If
                                        End If
                                    End If
                                End If

                                ' Same species lookup.
                                If IsDBNull(ax("Spp_GUID")) Then
                                    ' Species only.
                                    .Species = "None"
                                Else
                                    ' Lookup by GUID.
                                    spRow = My.Application.CurrentPELTALINDataInstance.DataSet.LocalSpecies.FindByLocalSpecies_GUID(ax("Spp_GUID"))
                                    ' No match.
                                    If spRow Is Nothing Then
                                        ' "None".
                                        .Species = "None"
                                        ' "None".
                                        .SciName = "None"
                                    Else
                                        ' Symbol copied untyped.
                                        .Item("Species") = spRow("LocalSpecies_Symbol")
                                        ' Master link first.
                                        If spRow.IsLocalSpecies_MasterSpeciesGUIDNull() = False Then
                                            'Found a matching master species
                                            mspRow = My.Application.CurrentPELTALINDataInstance.DataSet.MasterSpecies.FindByMasterSpecies_GUID(spRow.LocalSpecies_MasterSpeciesGUID)
                                            ' Missing master row handled below.
                                            If Not mspRow Is Nothing Then
                                                ' Master name.
                                                .Item("SciName") = mspRow("MasterSpecies_ScientificName")
                                            End If
                                        ElseIf spRow.IsLocalSpecies_AuxSpeciesGUIDNull() = False Then
                                            'Found a matching aux species
                                            auxRow = My.Application.CurrentPELTALINDataInstance.DataSet.AuxSpecies.FindByAuxSpecies_GUID(spRow.LocalSpecies_AuxSpeciesGUID)
                                            ' Missing aux row handled below.
                                            If Not auxRow Is Nothing Then
                                                ' Aux name.
                                                .Item("SciName") = auxRow("AuxSpecies_ScientificName")
                                            End If
                                        Else
                                            ' No link: "None".
                                            .SciName = "None"
                                        End If
                                        ' Null symbol replaced.
                                        If .IsSpeciesNull() = True Then
                                            ' "None".
                                            .Species = "None"
                                        End If
                                        ' Null name replaced.
                                        If .IsSciNameNull() = True Then
                                            ' "None".
                                            .SciName = "None"
                                        End If
                                    End If
                                End If

                                ' Unlike imperial rows, the diameter is scaled before rounding, so
                                ' rounding applies to inches.
                                If Not IsDBNull(ax(e_DBH)) Then
                                    ' This converts centimetres to inches: 25 cm gives 9.843 after
                                    ' rounding.
                                    .DBH = Math.Round(CDbl(ax(e_DBH)) * 0.3937, 3)
                                ElseIf Not IsDBNull(ax(e_DRC)) Then
                                    ' The root-collar fallback gets the same centimetre-to-inch
                                    ' factor: 10 cm gives 3.937.
                                    .DBH = Math.Round(CDbl(ax(e_DRC)) * 0.3937, 3)
                                End If
                                ' A null height leaves Ht unset and disables top-kill.
                                If Not IsDBNull(ax("Ht")) Then
                                    ' This converts metres to feet: 20 m gives 65.616.
                                    .Ht = Math.Round(CDbl(ax("Ht")) * 3.2808, 4)
                                End If

                                ' Crown ratio is a ratio and gets no unit conversion.
                                If Not IsDBNull(ax("CrwnRto")) Then
                                    ' Rounded below 10.
                                    If CInt(ax("CrwnRto")) < 10 Then
                                        ' Rounded below 5.
                                        If CInt(ax("CrwnRto")) < 5 Then
                                            ' 0 bucket.
                                            .CrRatio = 0
                                        Else
                                            ' 10 bucket.
                                            .CrRatio = 10
                                        End If
                                    Else
                                        ' Recorded value.
                                        .CrRatio = ax("CrwnRto")
                                    End If
                                End If
                                ' A null crown class skips the exclusion check.
                                If Not IsDBNull(ax("CrwnCl")) Then
                                    ' Stored first; the check reads the field.
                                    .CrwnCl = ax("CrwnCl")
                                    ' Metric individual trees follow the same exclusion: "D" or
                                    ' "X" with crown class "CUS" or "DD" is not added.
                                    If Not IsDBNull(ax("Status")) AndAlso (sp = "D" Or sp = "X") And (.CrwnCl = "CUS" Or .CrwnCl = "DD") Then
                                        ' The row is still filled but not added.
                                        isThereThreshold = False
                                    End If
                                End If

                                ' A null value leaves LiCrBHt unset.
                                If Not IsDBNull(ax("LiCrBHt")) Then
                                    ' Metres to feet: 3 m gives 9.8424.
                                    .LiCrBHt = Math.Round(CDbl(ax("LiCrBHt")) * 3.2808, 4)
                                End If
                                ' A null growth rate leaves DG unset.
                                If Not IsDBNull(ax("GrwthRt")) Then
                                    ' Scaled by 0.3937 like diameter: 2 gives 0.787 after
                                    ' rounding.
                                    .DG = Math.Round(CDbl(ax("GrwthRt")) * 0.3937, 3)
                                End If

                                'If there is no DamCd Recorded then leave it null
                                'If there is DamCd Recorded copy them
                                If Not IsDBNull(ax("DamCd1")) And IsNumeric(ax("DamCd1")) Then
                                    ' Damage codes are not unit values and are copied unconverted.
                                    .Damage1 = ax("DamCd1")
                                End If
                                If Not IsDBNull(ax("DamSev1")) And IsNumeric(ax("DamSev1")) Then
                                    ' Copied when numeric.
                                    .Severity1 = ax("DamSev1")
                                End If
                                If Not IsDBNull(ax("DamCd2")) And IsNumeric(ax("DamCd2")) Then
                                    ' Copied when numeric.
                                    .Damage2 = ax("DamCd2")
                                End If
                                If Not IsDBNull(ax("DamSev2")) And IsNumeric(ax("DamSev2")) Then
                                    ' Copied when numeric.
                                    .Severity2 = ax("DamSev2")
                                End If
                                If Not IsDBNull(ax("DamCd3")) And IsNumeric(ax("DamCd3")) Then
                                    ' Copied when numeric.
                                    .Damage3 = ax("DamCd3")
                                End If
                                If Not IsDBNull(ax("DamSev3")) And IsNumeric(ax("DamSev3")) Then
                                    ' Copied when numeric.
                                    .Severity3 = ax("DamSev3")
                                End If

                                ' Metric top-kill runs in the same order, slots 3, 2 and then 1,
                                ' so slot 1 wins.
                                If Not IsDBNull(ax("DamCd3")) And IsNumeric(ax("DamCd3")) Then
                                    ' Slot 3 code test.
                                    If CInt(ax("DamCd3")) = 96 Or CInt(ax("DamCd3")) = 97 Then
                                        ' Height and numeric severity needed.
                                        If Not IsDBNull(ax("Ht")) And Not IsDBNull(ax("DamSev3")) And IsNumeric(ax("DamSev3")) Then
                                            ' Severity up to 100 takes the percent path.
                                            If Not CInt(ax("DamSev3")) > 100 Then
                                                ' Metric top-kill is computed in metres and then
                                                ' converted to feet. Ht 12 with severity 25 gives
                                                ' (12 - 3) × 3.2808 = 29.5272. The result is not
                                                ' rounded, unlike Ht.
                                                .HtTopK = (CInt(ax(e_HT)) - CInt(ax(e_HT)) * (CInt(ax("DamSev3")) / 100)) * 3.2808
                                            Else
                                                If CInt(ax("DamSev3")) = 900 Then
                                                    ' For codes 900 to 909 the reduced height is worked
                                                    ' out in metres first. Ht 10 with code 900 gives 9.5
                                                    ' × 3.2808 = 31.1676 feet.
                                                    .HtTopK = (CInt(ax(e_HT)) - CInt(ax(e_HT)) * 0.05) * 3.2808
                                                ElseIf CInt(ax("DamSev3")) = 901 Then
                                                    ' Code 901 with Ht 10 gives 8.5 × 3.2808 = 27.8868.
                                                    .HtTopK = (CInt(ax(e_HT)) - CInt(ax(e_HT)) * 0.15) * 3.2808
                                                ElseIf CInt(ax("DamSev3")) = 902 Then
                                                    ' Code 902 with Ht 10 gives 7.5 × 3.2808 = 24.606.
                                                    .HtTopK = (CInt(ax(e_HT)) - CInt(ax(e_HT)) * 0.25) * 3.2808
                                                ElseIf CInt(ax("DamSev3")) = 903 Then
                                                    ' Code 903 with Ht 10 gives 6.5 × 3.2808 = 21.3252.
                                                    .HtTopK = (CInt(ax(e_HT)) - CInt(ax(e_HT)) * 0.35) * 3.2808
                                                ElseIf CInt(ax("DamSev3")) = 904 Then
                                                    ' Code 904 with Ht 10 gives 5.5 × 3.2808 = 18.0444.
                                                    .HtTopK = (CInt(ax(e_HT)) - CInt(ax(e_HT)) * 0.45) * 3.2808
                                                ElseIf CInt(ax("DamSev3")) = 905 Then
                                                    ' Code 905 with Ht 10 gives 4.5 × 3.2808 = 14.7636.
                                                    .HtTopK = (CInt(ax(e_HT)) - CInt(ax(e_HT)) * 0.55) * 3.2808
                                                ElseIf CInt(ax("DamSev3")) = 906 Then
                                                    ' Code 906 with Ht 10 gives 3.5 × 3.2808 = 11.4828.
                                                    .HtTopK = (CInt(ax(e_HT)) - CInt(ax(e_HT)) * 0.65) * 3.2808
                                                ElseIf CInt(ax("DamSev3")) = 907 Then
                                                    ' Code 907 with Ht 10 gives 2.5 × 3.2808 = 8.202.
                                                    .HtTopK = (CInt(ax(e_HT)) - CInt(ax(e_HT)) * 0.75) * 3.2808
                                                ElseIf CInt(ax("DamSev3")) = 908 Then
                                                    ' Code 908 with Ht 10 gives 1.5 × 3.2808 = 4.9212.
                                                    .HtTopK = (CInt(ax(e_HT)) - CInt(ax(e_HT)) * 0.85) * 3.2808
                                                ElseIf CInt(ax("DamSev3")) = 909 Then
                                                    ' Code 909 with Ht 10 gives 0.5 × 3.2808 = 1.6404.
                                                    .HtTopK = (CInt(ax(e_HT)) - CInt(ax(e_HT)) * 0.95) * 3.2808
                                                End If
                                            End If
                                        End If
                                    End If
                                End If

                                ' This pass runs second and is overwritten by a slot 1 top-kill.
                                If Not IsDBNull(ax("DamCd2")) And IsNumeric(ax("DamCd2")) Then
                                    ' Slot 2 code test.
                                    If CInt(ax("DamCd2")) = 96 Or CInt(ax("DamCd2")) = 97 Then
                                        ' Height and numeric severity needed.
                                        If Not IsDBNull(ax("Ht")) And Not IsDBNull(ax("DamSev2")) And IsNumeric(ax("DamSev2")) Then
                                            ' Percent path.
                                            If Not CInt(ax("DamSev2")) > 100 Then
                                                ' Ht 20 with severity 50 gives 10 × 3.2808 = 32.808.
                                                .HtTopK = (CInt(ax(e_HT)) - CInt(ax(e_HT)) * (CInt(ax("DamSev2")) / 100)) * 3.2808
                                            Else
                                                ' Fixed codes follow.
                                                If CInt(ax("DamSev2")) = 900 Then
                                                    ' 5% removed, then converted.
                                                    .HtTopK = (CInt(ax(e_HT)) - CInt(ax(e_HT)) * 0.05) * 3.2808
                                                ElseIf CInt(ax("DamSev2")) = 901 Then
                                                    ' 15% removed.
                                                    .HtTopK = (CInt(ax(e_HT)) - CInt(ax(e_HT)) * 0.15) * 3.2808
                                                ElseIf CInt(ax("DamSev2")) = 902 Then
                                                    ' 25% removed.
                                                    .HtTopK = (CInt(ax(e_HT)) - CInt(ax(e_HT)) * 0.25) * 3.2808
                                                ElseIf CInt(ax("DamSev2")) = 903 Then
                                                    ' 35% removed.
                                                    .HtTopK = (CInt(ax(e_HT)) - CInt(ax(e_HT)) * 0.35) * 3.2808
                                                ElseIf CInt(ax("DamSev2")) = 904 Then
                                                    ' 45% removed.
                                                    .HtTopK = (CInt(ax(e_HT)) - CInt(ax(e_HT)) * 0.45) * 3.2808
                                                ElseIf CInt(ax("DamSev2")) = 905 Then
                                                    ' 55% removed.
                                                    .HtTopK = (CInt(ax(e_HT)) - CInt(ax(e_HT)) * 0.55) * 3.2808
                                                ElseIf CInt(ax("DamSev2")) = 906 Then
                                                    ' 65% removed.
                                                    .HtTopK = (CInt(ax(e_HT)) - CInt(ax(e_HT)) * 0.65) * 3.2808
                                                ElseIf CInt(ax("DamSev2")) = 907 Then
                                                    ' 75% removed.
                                                    .HtTopK = (CInt(ax(e_HT)) - CInt(ax(e_HT)) * 0.75) * 3.2808
                                                ElseIf CInt(ax("DamSev2")) = 908 Then
                                                    ' 85% removed.
                                                    .HtTopK = (CInt(ax(e_HT)) - CInt(ax(e_HT)) * 0.85) * 3.2808
                                                ElseIf CInt(ax("DamSev2")) = 909 Then
                                                    ' 95% removed.
                                                    .HtTopK = (CInt(ax(e_HT)) - CInt(ax(e_HT)) * 0.95) * 3.2808
                                                End If
                                            End If
                                        End If
                                    End If
                                End If

                                ' This pass runs last, so slot 1 decides the final metric HtTopK.
                                If Not IsDBNull(ax("DamCd1")) And IsNumeric(ax("DamCd1")) Then
                                    ' Slot 1 code test.
                                    If CInt(ax("DamCd1")) = 96 Or CInt(ax("DamCd1")) = 97 Then
                                        ' Height and numeric severity needed.
                                        If Not IsDBNull(ax("Ht")) And Not IsDBNull(ax("DamSev1")) And IsNumeric(ax("DamSev1")) Then
                                            ' Percent path.
                                            If Not CInt(ax("DamSev1")) > 100 Then
                                                ' Ht 15 with severity 20 gives 12 × 3.2808 =
                                                ' 39.3696.
                                                .HtTopK = (CInt(ax(e_HT)) - CInt(ax(e_HT)) * (CInt(ax("DamSev1")) / 100)) * 3.2808
                                            Else
                                                ' Fixed codes follow.
                                                If CInt(ax("DamSev1")) = 900 Then
                                                    ' 5% removed.
                                                    .HtTopK = (CInt(ax(e_HT)) - CInt(ax(e_HT)) * 0.05) * 3.2808
                                                ElseIf CInt(ax("DamSev1")) = 901 Then
                                                    ' 15% removed.
                                                    .HtTopK = (CInt(ax(e_HT)) - CInt(ax(e_HT)) * 0.15) * 3.2808
                                                ElseIf CInt(ax("DamSev1")) = 902 Then
                                                    ' 25% removed.
                                                    .HtTopK = (CInt(ax(e_HT)) - CInt(ax(e_HT)) * 0.25) * 3.2808
                                                ElseIf CInt(ax("DamSev1")) = 903 Then
                                                    ' 35% removed.
                                                    .HtTopK = (CInt(ax(e_HT)) - CInt(ax(e_HT)) * 0.35) * 3.2808
                                                ElseIf CInt(ax("DamSev1")) = 904 Then
                                                    ' 45% removed.
                                                    .HtTopK = (CInt(ax(e_HT)) - CInt(ax(e_HT)) * 0.45) * 3.2808
                                                ElseIf CInt(ax("DamSev1")) = 905 Then
                                                    ' 55% removed.
                                                    .HtTopK = (CInt(ax(e_HT)) - CInt(ax(e_HT)) * 0.55) * 3.2808
                                                ElseIf CInt(ax("DamSev1")) = 906 Then
                                                    ' 65% removed.
                                                    .HtTopK = (CInt(ax(e_HT)) - CInt(ax(e_HT)) * 0.65) * 3.2808
                                                ElseIf CInt(ax("DamSev1")) = 907 Then
                                                    ' 75% removed.
                                                    .HtTopK = (CInt(ax(e_HT)) - CInt(ax(e_HT)) * 0.75) * 3.2808
                                                ElseIf CInt(ax("DamSev1")) = 908 Then
                                                    ' 85% removed.
                                                    .HtTopK = (CInt(ax(e_HT)) - CInt(ax(e_HT)) * 0.85) * 3.2808
                                                ElseIf CInt(ax("DamSev1")) = 909 Then
                                                    ' 95% removed.
                                                    .HtTopK = (CInt(ax(e_HT)) - CInt(ax(e_HT)) * 0.95) * 3.2808
                                                End If
                                            End If
                                        End If
                                    End If
                                End If

                                ' Aspect is in degrees and is not converted.
                                If Not IsDBNull(s("Aspect")) Then
                                    ' Copied unrounded.
                                    .Aspect = s("Aspect")
                                End If
                                ' Slope is copied without conversion.
                                If Not IsDBNull(s("SlopeHill")) Then
                                    ' Copied unrounded.
                                    .Slope = s("SlopeHill")
                                End If
                            End With

                            ' An excluded metric tree's detached row is dropped without being
                            ' added.
                            If isThereThreshold Then
                                ' Only kept metric trees reach FVS_Tree.
                                WorkingDataset.FVS_Tree.AddFVS_TreeRow(row)
                            End If
                        Next
                    Next
                Else
                End If

                ''/////////////////////////////////////////////////////////////////
                'Trees - basal area factor (metric, converted to imperial)
                ''/////////////////////////////////////////////////////////////////
                If Not treeBAFMetric Is Nothing Then
                    ' Metric BAF sample rows, each with its own BAF value.
                    For Each ds As DataRow In treeBAFMetric.GetSampleDataGivenSampleEvent(My.Application.CurrentPELTALINDataInstance.DataSet.SampleEvent.FindBySampleEvent_GUID(s.SampleEvent_GUID))
                        ' Each metric BAF attribute row becomes one row, with no exclusion flag.
                        For Each ax As DataRow In treeBAFMetric.GetAttributeDataGivenSampleData(ds)
                            ' Raises the run-wide counter.
                            plotNum += 1
                            ' Raises the per-event counter.
                            fuelNum += 1
                            ' Fresh detached row.
                            row = WorkingDataset.FVS_Tree.NewFVS_TreeRow()
                            ' Fields not set below stay null.
                            With row
                                ' Same stand-ID choice.
                                If radFVSOneStand.Checked Then
                                    ' "OneStand".
                                    .Stand_CN = "OneStand"
                                    ' Same.
                                    .Stand_ID = "OneStand"
                                    ' Same.
                                    .StandPlot_CN = "OneStand"
                                    ' Same.
                                    .StandPlot_ID = "OneStand"
                                ElseIf radFVSOnePlotperStand.Checked Then
                                    ' A null Macroplot leaves the IDs unset.
                                    If Not s.IsMacroplotNull Then
                                        ' radFVS decides conversion.
                                        If radFVS.Checked Then
                                            ' Converted.
                                            .Stand_CN = s.Macroplot.Replace(" ", "_")
                                            ' Same.
                                            .Stand_ID = s.Macroplot.Replace(" ", "_")
                                            ' Same.
                                            .StandPlot_CN = s.Macroplot.Replace(" ", "_")
                                            ' Same.
                                            .StandPlot_ID = s.Macroplot.Replace(" ", "_")
                                        Else
                                            ' Unconverted.
                                            .Stand_CN = s.Macroplot
                                            ' Same.
                                            .Stand_ID = s.Macroplot
                                            ' Same.
                                            .StandPlot_CN = s.Macroplot
                                            ' Same.
                                            .StandPlot_ID = s.Macroplot
                                        End If
                                    End If
                                Else
                                    ' Strata option.
                                    If radFVSStrata.Checked Then
                                        ' radFVS decides conversion.
                                        If radFVS.Checked Then
                                            ' Converted stratum.
                                            .Stand_CN = s.Strata.Replace(" ", "_")
                                            ' Same.
                                            .Stand_ID = s.Strata.Replace(" ", "_")
                                            ' Same.
                                            .StandPlot_CN = s.Strata.Replace(" ", "_")
                                            ' Same.
                                            .StandPlot_ID = s.Strata.Replace(" ", "_")
                                        Else
                                            ' Unconverted.
                                            .Stand_CN = s.Strata
                                            ' Same.
                                            .Stand_ID = s.Strata
                                            ' Same.
                                            .StandPlot_CN = s.Strata
                                            ' Same.
                                            .StandPlot_ID = s.Strata
                                        End If
                                    End If
                                End If

                                'DATE OF EVENT ---------------------------------
                                If Not s.IsSampleEventDateNull Then
                                    ' Date only.
                                    .SampleEventDate = s.SampleEventDate.Date
                                End If
                                ' MonStatus when present.
                                If Not s.IsMonStatusNull Then
                                    ' Event status.
                                    .MonStatus = s.MonStatus
                                End If
                                ' DefaultMonStatus when present.
                                If Not s.IsDefaultMonStatusNull Then
                                    ' Event default status.
                                    .DefaultMonStatus = s.DefaultMonStatus
                                End If

                                ' Tag becomes Tree_ID.
                                If Not IsDBNull(ax("TagNo")) Then
                                    ' Null tag leaves it unset.
                                    .Tree_ID = ax("TagNo")
                                End If

                                ' Shared event Plot_ID.
                                .Plot_ID = plotpOneStandPlot

                                ' A null Status leaves Tree_Count and History unset.
                                If Not IsDBNull(ax("Status")) Then
                                    ' Any status other than "D" is live.
                                    If CStr(ax("Status")) <> "D" Then
                                        ' The BAF value is used unconverted, and only DBH is
                                        ' scaled.
                                        If Not IsDBNull(ds("BAF")) Then
                                            ' Zero BAF gives 0.
                                            If CDbl(ds("BAF")) = 0 Then
                                                ' No division on zero.
                                                .Tree_Count = 0
                                            Else
                                                ' Metric DBH is converted from centimetres to inches
                                                ' before squaring. 25 cm × 0.3937 = 9.8425 in, whose
                                                ' basal area is 9.8425² × 0.00545415 ≈ 0.52837, so
                                                ' BAF 10 gives about 18.926.
                                                .Tree_Count = Math.Round(CDbl(ds("BAF")) / ((CDbl(ax(e_DBH)) * 0.3937) ^ 2 * 0.00545415), 5)
                                            End If
                                        End If
                                        ' History 1.
                                        .History = 1
                                    ElseIf CStr(ax("Status")) = "D" Then
                                        ' Dead trees need a BAF too.
                                        If Not IsDBNull(ds("BAF")) Then
                                            ' Zero BAF gives 0.
                                            If CDbl(ds("BAF")) = 0 Then
                                                ' No division on zero.
                                                .Tree_Count = 0
                                            Else
                                                ' Dead metric BAF trees use the same
                                                ' converted-diameter formula, and only History
                                                ' differs.
                                                .Tree_Count = Math.Round(CDbl(ds("BAF")) / ((CDbl(ax(e_DBH)) * 0.3937) ^ 2 * 0.00545415), 5)
                                            End If
                                        End If
                                        ' Dead metric BAF trees always get History 8.
                                        .History = 8
                                    End If
                                End If

                                ' Same species lookup.
                                If IsDBNull(ax("Spp_GUID")) Then
                                    ' Species only.
                                    .Species = "None"
                                Else
                                    ' Lookup by GUID.
                                    spRow = My.Application.CurrentPELTALINDataInstance.DataSet.LocalSpecies.FindByLocalSpecies_GUID(ax("Spp_GUID"))
                                    ' No match.
                                    If spRow Is Nothing Then
                                        ' "None".
                                        .Species = "None"
                                        ' "None".
                                        .SciName = "None"
                                    Else
                                        ' Symbol copied untyped.
                                        .Item("Species") = spRow("LocalSpecies_Symbol")
                                        ' Master link first.
                                        If spRow.IsLocalSpecies_MasterSpeciesGUIDNull() = False Then
                                            'Found a matching master species
                                            mspRow = My.Application.CurrentPELTALINDataInstance.DataSet.MasterSpecies.FindByMasterSpecies_GUID(spRow.LocalSpecies_MasterSpeciesGUID)
                                            ' Missing master row handled below.
                                            If Not mspRow Is Nothing Then
                                                ' Master name.
                                                .Item("SciName") = mspRow("MasterSpecies_ScientificName")
                                            End If
                                        ElseIf spRow.IsLocalSpecies_AuxSpeciesGUIDNull() = False Then
                                            'Found a matching aux species
                                            auxRow = My.Application.CurrentPELTALINDataInstance.DataSet.AuxSpecies.FindByAuxSpecies_GUID(spRow.LocalSpecies_AuxSpeciesGUID)
                                            ' Missing aux row handled below.
                                            If Not auxRow Is Nothing Then
                                                ' Aux name.
                                                .Item("SciName") = auxRow("AuxSpecies_ScientificName")
                                            End If
                                        Else
                                            ' No link: "None".
                                            .SciName = "None"
                                        End If
                                        ' Null symbol replaced.
                                        If .IsSpeciesNull() = True Then
                                            ' "None".
                                            .Species = "None"
                                        End If
                                        ' Null name replaced.
                                        If .IsSciNameNull() = True Then
                                            ' "None".
                                            .SciName = "None"
                                        End If
                                    End If
                                End If

                                ' As for metric individual trees, DBH is preferred over the
                                ' diameter at root collar, and either is converted to inches.
                                If Not IsDBNull(ax(e_DBH)) Then
                                    ' 30 cm gives 11.811.
                                    .DBH = Math.Round(CDbl(ax(e_DBH)) * 0.3937, 3)
                                ElseIf Not IsDBNull(ax(e_DRC)) Then
                                    ' Root-collar fallback in inches.
                                    .DBH = Math.Round(CDbl(ax(e_DRC)) * 0.3937, 3)
                                End If
                                ' A null height disables top-kill.
                                If Not IsDBNull(ax("Ht")) Then
                                    ' Metres to feet, rounded to 4 places.
                                    .Ht = Math.Round(CDbl(ax("Ht")) * 3.2808, 4)
                                End If

                                ' Crown-ratio buckets as elsewhere.
                                If Not IsDBNull(ax("CrwnRto")) Then
                                    ' Rounded below 10.
                                    If CInt(ax("CrwnRto")) < 10 Then
                                        ' Rounded below 5.
                                        If CInt(ax("CrwnRto")) < 5 Then
                                            ' 0 bucket.
                                            .CrRatio = 0
                                        Else
                                            ' 10 bucket.
                                            .CrRatio = 10
                                        End If
                                    Else
                                        ' Recorded value.
                                        .CrRatio = ax("CrwnRto")
                                    End If
                                End If
                                ' Crown class copied, with no exclusion check for BAF rows.
                                If Not IsDBNull(ax("CrwnCl")) Then
                                    ' Copied as recorded.
                                    .CrwnCl = ax("CrwnCl")
                                End If

                                ' A null value leaves it unset.
                                If Not IsDBNull(ax("LiCrBHt")) Then
                                    ' Live crown base height is converted from metres to feet: 5 m
                                    ' gives 16.404.
                                    .LiCrBHt = Math.Round(CDbl(ax("LiCrBHt")) * 3.2808, 4)
                                End If
                                ' A null growth rate leaves DG unset.
                                If Not IsDBNull(ax("GrwthRt")) Then
                                    ' Scaled by 0.3937 and rounded to 3 places.
                                    .DG = Math.Round(CDbl(ax("GrwthRt")) * 0.3937, 3)
                                End If

                                'If there is no DamCd Recorded then leave it null
                                'If there is DamCd Recorded copy them
                                If Not IsDBNull(ax("DamCd1")) And IsNumeric(ax("DamCd1")) Then
                                    ' Copied when numeric.
                                    .Damage1 = ax("DamCd1")
                                End If
                                If Not IsDBNull(ax("DamSev1")) And IsNumeric(ax("DamSev1")) Then
                                    ' Copied when numeric.
                                    .Severity1 = ax("DamSev1")
                                End If
                                If Not IsDBNull(ax("DamCd2")) And IsNumeric(ax("DamCd2")) Then
                                    ' Copied when numeric.
                                    .Damage2 = ax("DamCd2")
                                End If
                                If Not IsDBNull(ax("DamSev2")) And IsNumeric(ax("DamSev2")) Then
                                    ' Copied when numeric.
                                    .Severity2 = ax("DamSev2")
                                End If
                                If Not IsDBNull(ax("DamCd3")) And IsNumeric(ax("DamCd3")) Then
                                    ' Copied when numeric.
                                    .Damage3 = ax("DamCd3")
                                End If
                                If Not IsDBNull(ax("DamSev3")) And IsNumeric(ax("DamSev3")) Then
                                    ' Copied when numeric.
                                    .Severity3 = ax("DamSev3")
                                End If

                                ' Metric BAF top-kill uses the same pass order and the same
                                ' metre-to-foot conversion as metric individual trees.
                                If Not IsDBNull(ax("DamCd3")) And IsNumeric(ax("DamCd3")) Then
                                    ' Slot 3 code test.
                                    If CInt(ax("DamCd3")) = 96 Or CInt(ax("DamCd3")) = 97 Then
                                        ' Height and numeric severity needed.
                                        If Not IsDBNull(ax("Ht")) And Not IsDBNull(ax("DamSev3")) And IsNumeric(ax("DamSev3")) Then
                                            ' Percent path.
                                            If Not CInt(ax("DamSev3")) > 100 Then
                                                ' Ht 12 with severity 25 gives 9 × 3.2808 = 29.5272.
                                                .HtTopK = (CInt(ax(e_HT)) - CInt(ax(e_HT)) * (CInt(ax("DamSev3")) / 100)) * 3.2808
                                            Else
                                                ' Fixed codes follow.
                                                If CInt(ax("DamSev3")) = 900 Then
                                                    ' 5% removed, then converted.
                                                    .HtTopK = (CInt(ax(e_HT)) - CInt(ax(e_HT)) * 0.05) * 3.2808
                                                ElseIf CInt(ax("DamSev3")) = 901 Then
                                                    ' 15% removed.
                                                    .HtTopK = (CInt(ax(e_HT)) - CInt(ax(e_HT)) * 0.15) * 3.2808
                                                ElseIf CInt(ax("DamSev3")) = 902 Then
                                                    ' 25% removed.
                                                    .HtTopK = (CInt(ax(e_HT)) - CInt(ax(e_HT)) * 0.25) * 3.2808
                                                ElseIf CInt(ax("DamSev3")) = 903 Then
                                                    ' 35% removed.
                                                    .HtTopK = (CInt(ax(e_HT)) - CInt(ax(e_HT)) * 0.35) * 3.2808
                                                ElseIf CInt(ax("DamSev3")) = 904 Then
                                                    ' 45% removed.
                                                    .HtTopK = (CInt(ax(e_HT)) - CInt(ax(e_HT)) * 0.45) * 3.2808
                                                ElseIf CInt(ax("DamSev3")) = 905 Then
                                                    ' 55% removed.
                                                    .HtTopK = (CInt(ax(e_HT)) - CInt(ax(e_HT)) * 0.55) * 3.2808
                                                ElseIf CInt(ax("DamSev3")) = 906 Then
                                                    ' 65% removed.
                                                    .HtTopK = (CInt(ax(e_HT)) - CInt(ax(e_HT)) * 0.65) * 3.2808
                                                ElseIf CInt(ax("DamSev3")) = 907 Then
                                                    ' 75% removed.
                                                    .HtTopK = (CInt(ax(e_HT)) - CInt(ax(e_HT)) * 0.75) * 3.2808
                                                ElseIf CInt(ax("DamSev3")) = 908 Then
                                                    ' 85% removed.
                                                    .HtTopK = (CInt(ax(e_HT)) - CInt(ax(e_HT)) * 0.85) * 3.2808
                                                ElseIf CInt(ax("DamSev3")) = 909 Then
                                                    ' 95% removed.
                                                    .HtTopK = (CInt(ax(e_HT)) - CInt(ax(e_HT)) * 0.95) * 3.2808
                                                End If
                                            End If
                                        End If
                                    End If
                                End If

                                ' This pass runs second and is overwritten by slot 1.
                                If Not IsDBNull(ax("DamCd2")) And IsNumeric(ax("DamCd2")) Then
                                    ' Slot 2 code test.
                                    If CInt(ax("DamCd2")) = 96 Or CInt(ax("DamCd2")) = 97 Then
                                        ' Height and numeric severity needed.
                                        If Not IsDBNull(ax("Ht")) And Not IsDBNull(ax("DamSev2")) And IsNumeric(ax("DamSev2")) Then
                                            ' Percent path.
                                            If Not CInt(ax("DamSev2")) > 100 Then
                                                ' Ht 20 with severity 50 gives 32.808.
                                                .HtTopK = (CInt(ax(e_HT)) - CInt(ax(e_HT)) * (CInt(ax("DamSev2")) / 100)) * 3.2808
                                            Else
                                                ' Fixed codes follow.
                                                If CInt(ax("DamSev2")) = 900 Then
                                                    ' 5% removed.
                                                    .HtTopK = (CInt(ax(e_HT)) - CInt(ax(e_HT)) * 0.05) * 3.2808
                                                ElseIf CInt(ax("DamSev2")) = 901 Then
                                                    ' 15% removed.
                                                    .HtTopK = (CInt(ax(e_HT)) - CInt(ax(e_HT)) * 0.15) * 3.2808
                                                ElseIf CInt(ax("DamSev2")) = 902 Then
                                                    ' 25% removed.
                                                    .HtTopK = (CInt(ax(e_HT)) - CInt(ax(e_HT)) * 0.25) * 3.2808
                                                ElseIf CInt(ax("DamSev2")) = 903 Then
                                                    ' 35% removed.
                                                    .HtTopK = (CInt(ax(e_HT)) - CInt(ax(e_HT)) * 0.35) * 3.2808
                                                ElseIf CInt(ax("DamSev2")) = 904 Then
                                                    ' 45% removed.
                                                    .HtTopK = (CInt(ax(e_HT)) - CInt(ax(e_HT)) * 0.45) * 3.2808
                                                ElseIf CInt(ax("DamSev2")) = 905 Then
                                                    ' 55% removed.
                                                    .HtTopK = (CInt(ax(e_HT)) - CInt(ax(e_HT)) * 0.55) * 3.2808
                                                ElseIf CInt(ax("DamSev2")) = 906 Then
                                                    ' 65% removed.
                                                    .HtTopK = (CInt(ax(e_HT)) - CInt(ax(e_HT)) * 0.65) * 3.2808
                                                ElseIf CInt(ax("DamSev2")) = 907 Then
                                                    ' 75% removed.
                                                    .HtTopK = (CInt(ax(e_HT)) - CInt(ax(e_HT)) * 0.75) * 3.2808
                                                ElseIf CInt(ax("DamSev2")) = 908 Then
                                                    ' 85% removed.
                                                    .HtTopK = (CInt(ax(e_HT)) - CInt(ax(e_HT)) * 0.85) * 3.2808
                                                ElseIf CInt(ax("DamSev2")) = 909 Then
                                                    ' 95% removed.
                                                    .HtTopK = (CInt(ax(e_HT)) - CInt(ax(e_HT)) * 0.95) * 3.2808
                                                End If
                                            End If
                                        End If
                                    End If
                                End If

                                ' This pass runs last, so slot 1 wins when several slots hold 96
                                ' or 97.
                                If Not IsDBNull(ax("DamCd1")) And IsNumeric(ax("DamCd1")) Then
                                    ' Slot 1 code test.
                                    If CInt(ax("DamCd1")) = 96 Or CInt(ax("DamCd1")) = 97 Then
                                        ' Height and numeric severity needed.
                                        If Not IsDBNull(ax("Ht")) And Not IsDBNull(ax("DamSev1")) And IsNumeric(ax("DamSev1")) Then
                                            ' Percent path.
                                            If Not CInt(ax("DamSev1")) > 100 Then
                                                ' Ht 15 with severity 20 gives 39.3696.
                                                .HtTopK = (CInt(ax(e_HT)) - CInt(ax(e_HT)) * (CInt(ax("DamSev1")) / 100)) * 3.2808
                                            Else
                                                ' Fixed codes follow.
                                                If CInt(ax("DamSev1")) = 900 Then
                                                    ' 5% removed.
                                                    .HtTopK = (CInt(ax(e_HT)) - CInt(ax(e_HT)) * 0.05) * 3.2808
                                                ElseIf CInt(ax("DamSev1")) = 901 Then
                                                    ' 15% removed.
                                                    .HtTopK = (CInt(ax(e_HT)) - CInt(ax(e_HT)) * 0.15) * 3.2808
                                                ElseIf CInt(ax("DamSev1")) = 902 Then
                                                    ' 25% removed.
                                                    .HtTopK = (CInt(ax(e_HT)) - CInt(ax(e_HT)) * 0.25) * 3.2808
                                                ElseIf CInt(ax("DamSev1")) = 903 Then
                                                    ' 35% removed.
                                                    .HtTopK = (CInt(ax(e_HT)) - CInt(ax(e_HT)) * 0.35) * 3.2808
                                                ElseIf CInt(ax("DamSev1")) = 904 Then
                                                    ' 45% removed.
                                                    .HtTopK = (CInt(ax(e_HT)) - CInt(ax(e_HT)) * 0.45) * 3.2808
                                                ElseIf CInt(ax("DamSev1")) = 905 Then
                                                    ' 55% removed.
                                                    .HtTopK = (CInt(ax(e_HT)) - CInt(ax(e_HT)) * 0.55) * 3.2808
                                                ElseIf CInt(ax("DamSev1")) = 906 Then
                                                    ' 65% removed.
                                                    .HtTopK = (CInt(ax(e_HT)) - CInt(ax(e_HT)) * 0.65) * 3.2808
                                                ElseIf CInt(ax("DamSev1")) = 907 Then
                                                    ' 75% removed.
                                                    .HtTopK = (CInt(ax(e_HT)) - CInt(ax(e_HT)) * 0.75) * 3.2808
                                                ElseIf CInt(ax("DamSev1")) = 908 Then
                                                    ' 85% removed.
                                                    .HtTopK = (CInt(ax(e_HT)) - CInt(ax(e_HT)) * 0.85) * 3.2808
                                                ElseIf CInt(ax("DamSev1")) = 909 Then
                                                    ' 95% removed.
                                                    .HtTopK = (CInt(ax(e_HT)) - CInt(ax(e_HT)) * 0.95) * 3.2808
                                                End If
                                            End If
                                        End If
                                    End If
                                End If

                                ' Event aspect, not converted.
                                If Not IsDBNull(s("Aspect")) Then
                                    ' Copied unrounded.
                                    .Aspect = s("Aspect")
                                End If
                                ' Event slope, not converted.
                                If Not IsDBNull(s("SlopeHill")) Then
                                    ' Copied unrounded.
                                    .Slope = s("SlopeHill")
                                End If
                            End With

                            ' Metric BAF rows are always added.
                            WorkingDataset.FVS_Tree.AddFVS_TreeRow(row)
                        Next
                    Next
                Else
                End If

                ''/////////////////////////////////////////////////////////////////
                'Trees - diameter size class counts (metric, converted to imperial)
                ''/////////////////////////////////////////////////////////////////
                If Not treeSizeClDiaMetric Is Nothing Then
                    ' Metric diameter-class sample rows; their MacroPlotSize is in hectares.
                    For Each ds As DataRow In treeSizeClDiaMetric.GetSampleDataGivenSampleEvent(My.Application.CurrentPELTALINDataInstance.DataSet.SampleEvent.FindBySampleEvent_GUID(s.SampleEvent_GUID))
                        ' One row per metric size class.
                        For Each ax As DataRow In treeSizeClDiaMetric.GetAttributeDataGivenSampleData(ds)
                            ' Raises the run-wide counter.
                            plotNum += 1
                            ' Raises the per-event counter.
                            fuelNum += 1
                            ' Fresh detached row.
                            row = WorkingDataset.FVS_Tree.NewFVS_TreeRow()
                            ' Fields not set below stay null.
                            With row
                                ' Same stand-ID choice.
                                If radFVSOneStand.Checked Then
                                    ' "OneStand".
                                    .Stand_CN = "OneStand"
                                    ' Same.
                                    .Stand_ID = "OneStand"
                                    ' Same.
                                    .StandPlot_CN = "OneStand"
                                    ' Same.
                                    .StandPlot_ID = "OneStand"
                                ElseIf radFVSOnePlotperStand.Checked Then
                                    ' A null Macroplot leaves the IDs unset.
                                    If Not s.IsMacroplotNull Then
                                        ' radFVS decides conversion.
                                        If radFVS.Checked Then
                                            ' Converted.
                                            .Stand_CN = s.Macroplot.Replace(" ", "_")
                                            ' Same.
                                            .Stand_ID = s.Macroplot.Replace(" ", "_")
                                            ' Same.
                                            .StandPlot_CN = s.Macroplot.Replace(" ", "_")
                                            ' Same.
                                            .StandPlot_ID = s.Macroplot.Replace(" ", "_")
                                        Else
                                            ' Unconverted.
                                            .Stand_CN = s.Macroplot
                                            ' Same.
                                            .Stand_ID = s.Macroplot
                                            ' Same.
                                            .StandPlot_CN = s.Macroplot
                                            ' Same.
                                            .StandPlot_ID = s.Macroplot
                                        End If
                                    End If
                                Else
                                    ' Strata option.
                                    If radFVSStrata.Checked Then
                                        ' radFVS decides conversion.
                                        If radFVS.Checked Then
                                            ' Converted stratum.
                                            .Stand_CN = s.Strata.Replace(" ", "_")
                                            ' Same.
                                            .Stand_ID = s.Strata.Replace(" ", "_")
                                            ' Same.
                                            .StandPlot_CN = s.Strata.Replace(" ", "_")
                                            ' Same.
                                            .StandPlot_ID = s.Strata.Replace(" ", "_")
                                        Else
                                            ' Unconverted.
                                            .Stand_CN = s.Strata
                                            ' Same.
                                            .Stand_ID = s.Strata
                                            ' Same.
                                            .StandPlot_CN = s.Strata
                                            ' Same.
                                            .StandPlot_ID = s.Strata
                                        End If
                                    End If
                                End If

                                'DATE OF EVENT ---------------------------------
                                If Not s.IsSampleEventDateNull Then
                                    ' Date only.
                                    .SampleEventDate = s.SampleEventDate.Date
                                End If
                                ' MonStatus when present.
                                If Not s.IsMonStatusNull Then
                                    ' Event status.
                                    .MonStatus = s.MonStatus
                                End If
                                ' DefaultMonStatus when present.
                                If Not s.IsDefaultMonStatusNull Then
                                    ' Event default status.
                                    .DefaultMonStatus = s.DefaultMonStatus
                                End If

                                ' Metric diameter-class rows share the same fixed Tree_ID as
                                ' imperial ones.
                                .Tree_ID = 998
                                ' Shared event Plot_ID.
                                .Plot_ID = plotpOneStandPlot

                                ' Per-plot mode uses this sample row's hectare size.
                                If radFVSOnePlotperStand.Checked Then
                                    ' A null Count leaves Tree_Count unset.
                                    If Not IsDBNull(ax("Count")) Then
                                        ' A null size leaves Tree_Count unset.
                                        If Not IsDBNull(ds("MacroPlotSize")) Then
                                            ' Zero gives 0.
                                            If CDbl(ds("MacroPlotSize")) = 0 Then
                                                ' No division on zero.
                                                .Tree_Count = 0
                                            Else
                                                ' This converts per hectare to per acre with 0.4047
                                                ' as above. A 0.01 ha plot with SubFrac 1 and Count
                                                ' 3 gives 300 × 0.4047 = 121.41.
                                                .Tree_Count = Math.Round(1 / CDbl(ds("MacroPlotSize")) / CDbl(ax("SubFrac")) * CInt(ax("Count")) * 0.4047, 5)
                                            End If
                                        End If
                                    End If

                                    ' History by status.
                                    If Not IsDBNull(ax("Status")) Then
                                        ' Exact "D".
                                        If CStr(ax("Status")) = "D" Then
                                            ' Dead.
                                            .History = 8
                                        Else
                                            ' Live.
                                            .History = 1
                                        End If
                                    End If
                                Else
                                    ' The pooled branch needs a Count.
                                    If Not IsDBNull(ax("Count")) Then
                                        ' Zero pooled area gives 0.
                                        If fuelPlotsInStrata(StrataKey(s)) = 0 Then
                                            ' No division on zero.
                                            .Tree_Count = 0
                                        Else
                                            ' There is no 0.4047 factor here, unlike the per-plot
                                            ' branch above. fuelPlotsInStrata already holds metric
                                            ' plot sizes multiplied by 2.47105, so the total is in
                                            ' acres and 1 / total is already per acre. Adding the
                                            ' factor here would convert twice.
                                            .Tree_Count = Math.Round(1 / fuelPlotsInStrata(StrataKey(s)) / CDbl(ax("SubFrac")) * CInt(ax("Count")), 5)
                                        End If
                                    End If

                                    ' Same history rule.
                                    If Not IsDBNull(ax("Status")) Then
                                        ' Exact "D".
                                        If CStr(ax("Status")) = "D" Then
                                            ' Dead.
                                            .History = 8
                                        Else
                                            ' Live.
                                            .History = 1
                                        End If
                                    End If
                                End If

                                ' Same species lookup.
                                If IsDBNull(ax("Spp_GUID")) Then
                                    ' Species only.
                                    .Species = "None"
                                Else
                                    ' Lookup by GUID.
                                    spRow = My.Application.CurrentPELTALINDataInstance.DataSet.LocalSpecies.FindByLocalSpecies_GUID(ax("Spp_GUID"))
                                    ' No match.
                                    If spRow Is Nothing Then
                                        ' "None".
                                        .Species = "None"
                                        ' "None".
                                        .SciName = "None"
                                    Else
                                        ' Symbol copied untyped.
                                        .Item("Species") = spRow("LocalSpecies_Symbol")
                                        ' Master link first.
                                        If spRow.IsLocalSpecies_MasterSpeciesGUIDNull() = False Then
                                            'Found a matching master species
                                            mspRow = My.Application.CurrentPELTALINDataInstance.DataSet.MasterSpecies.FindByMasterSpecies_GUID(spRow.LocalSpecies_MasterSpeciesGUID)
                                            ' Missing master row handled below.
                                            If Not mspRow Is Nothing Then
                                                ' Master name.
                                                .Item("SciName") = mspRow("MasterSpecies_ScientificName")
                                            End If
                                        ElseIf spRow.IsLocalSpecies_AuxSpeciesGUIDNull() = False Then
                                            'Found a matching aux species
                                            auxRow = My.Application.CurrentPELTALINDataInstance.DataSet.AuxSpecies.FindByAuxSpecies_GUID(spRow.LocalSpecies_AuxSpeciesGUID)
                                            ' Missing aux row handled below.
                                            If Not auxRow Is Nothing Then
                                                ' Aux name.
                                                .Item("SciName") = auxRow("AuxSpecies_ScientificName")
                                            End If
                                        Else
                                            ' No link: "None".
                                            .SciName = "None"
                                        End If
                                        ' Null symbol replaced.
                                        If .IsSpeciesNull() = True Then
                                            ' "None".
                                            .Species = "None"
                                        End If
                                        ' Null name replaced.
                                        If .IsSciNameNull() = True Then
                                            ' "None".
                                            .SciName = "None"
                                        End If
                                    End If
                                End If

                                ' A null class diameter leaves DBH unset.
                                If Not IsDBNull(ax("SizeClDia")) Then
                                    ' The class diameter in centimetres becomes inches, and AvgHt
                                    ' in metres becomes feet, as for metric individual trees.
                                    .DBH = Math.Round(CDbl(ax("SizeClDia")) * 0.3937, 3)
                                End If
                                ' A null AvgHt leaves Ht unset; 10 m gives 32.808.
                                If Not IsDBNull(ax("AvgHt")) Then
                                    ' Rounded to 4 places after conversion.
                                    .Ht = Math.Round(CDbl(ax("AvgHt")) * 3.2808, 4)
                                End If

                                ' Crown-ratio buckets.
                                If Not IsDBNull(ax("AvgCrwnRto")) Then
                                    ' Rounded below 10.
                                    If CInt(ax("AvgCrwnRto")) < 10 Then
                                        ' Rounded below 5.
                                        If CInt(ax("AvgCrwnRto")) < 5 Then
                                            ' 0 bucket.
                                            .CrRatio = 0
                                        Else
                                            ' 10 bucket.
                                            .CrRatio = 10
                                        End If
                                    Else
                                        ' Recorded value.
                                        .CrRatio = ax("AvgCrwnRto")
                                    End If
                                End If
                                ' Event aspect.
                                If Not IsDBNull(s("Aspect")) Then
                                    ' Copied unrounded.
                                    .Aspect = s("Aspect")
                                End If
                                ' Event slope.
                                If Not IsDBNull(s("SlopeHill")) Then
                                    ' Copied unrounded.
                                    .Slope = s("SlopeHill")
                                End If
                            End With

                            ' Metric diameter-class rows are always added.
                            WorkingDataset.FVS_Tree.AddFVS_TreeRow(row)
                        Next
                    Next
                Else
                End If

                ''/////////////////////////////////////////////////////////////////
                'Trees - height size class counts (metric, converted to imperial)
                ''/////////////////////////////////////////////////////////////////
                If Not treeSizeClHtMetric Is Nothing Then
                    ' Metric height-class sample rows; their MicroPlotSize is in hectares.
                    For Each ds As DataRow In treeSizeClHtMetric.GetSampleDataGivenSampleEvent(My.Application.CurrentPELTALINDataInstance.DataSet.SampleEvent.FindBySampleEvent_GUID(s.SampleEvent_GUID))
                        ' One row per metric height class.
                        For Each ax As DataRow In treeSizeClHtMetric.GetAttributeDataGivenSampleData(ds)
                            ' Raises the run-wide counter.
                            plotNum += 1
                            ' Raises the per-event counter.
                            fuelNum += 1
                            ' Fresh detached row.
                            row = WorkingDataset.FVS_Tree.NewFVS_TreeRow()
                            ' Fields not set below stay null.
                            With row
                                ' Same stand-ID choice.
                                If radFVSOneStand.Checked Then
                                    ' "OneStand".
                                    .Stand_CN = "OneStand"
                                    ' Same.
                                    .Stand_ID = "OneStand"
                                    ' Same.
                                    .StandPlot_CN = "OneStand"
                                    ' Same.
                                    .StandPlot_ID = "OneStand"
                                ElseIf radFVSOnePlotperStand.Checked Then
                                    ' A null Macroplot leaves the IDs unset.
                                    If Not s.IsMacroplotNull Then
                                        ' radFVS decides conversion.
                                        If radFVS.Checked Then
                                            ' Converted.
                                            .Stand_CN = s.Macroplot.Replace(" ", "_")
                                            ' Same.
                                            .Stand_ID = s.Macroplot.Replace(" ", "_")
                                            ' Same.
                                            .StandPlot_CN = s.Macroplot.Replace(" ", "_")
                                            ' Same.
                                            .StandPlot_ID = s.Macroplot.Replace(" ", "_")
                                        Else
                                            ' Unconverted.
                                            .Stand_CN = s.Macroplot
                                            ' Same.
                                            .Stand_ID = s.Macroplot
                                            ' Same.
                                            .StandPlot_CN = s.Macroplot
                                            ' Same.
                                            .StandPlot_ID = s.Macroplot
                                        End If
                                    End If
                                Else
                                    ' Strata option.
                                    If radFVSStrata.Checked Then
                                        ' radFVS decides conversion.
                                        If radFVS.Checked Then
                                            ' Converted stratum.
                                            .Stand_CN = s.Strata.Replace(" ", "_")
                                            ' Same.
                                            .Stand_ID = s.Strata.Replace(" ", "_")
                                            ' Same.
                                            .StandPlot_CN = s.Strata.Replace(" ", "_")
                                            ' Same.
                                            .StandPlot_ID = s.Strata.Replace(" ", "_")
                                        Else
                                            ' Unconverted.
                                            .Stand_CN = s.Strata
                                            ' Same.
                                            .Stand_ID = s.Strata
                                            ' Same.
                                            .StandPlot_CN = s.Strata
                                            ' Same.
                                            .StandPlot_ID = s.Strata
                                        End If
                                    End If
                                End If

                                'DATE OF EVENT ---------------------------------
                                If Not s.IsSampleEventDateNull Then
                                    ' Date only.
                                    .SampleEventDate = s.SampleEventDate.Date
                                End If
                                ' MonStatus when present.
                                If Not s.IsMonStatusNull Then
                                    ' Event status.
                                    .MonStatus = s.MonStatus
                                End If
                                ' DefaultMonStatus when present.
                                If Not s.IsDefaultMonStatusNull Then
                                    ' Event default status.
                                    .DefaultMonStatus = s.DefaultMonStatus
                                End If

                                ' Metric height-class rows share the same fixed Tree_ID as
                                ' imperial ones.
                                .Tree_ID = 999
                                ' Shared event Plot_ID.
                                .Plot_ID = plotpOneStandPlot

                                ' Per-plot mode uses this sample row's hectare microplot.
                                If radFVSOnePlotperStand.Checked Then
                                    ' A null Count leaves Tree_Count unset.
                                    If Not IsDBNull(ax("Count")) Then
                                        ' A null size leaves Tree_Count unset.
                                        If Not IsDBNull(ds("MicroPlotSize")) Then
                                            ' Zero gives 0.
                                            If CDbl(ds("MicroPlotSize")) = 0 Then
                                                ' No division on zero.
                                                .Tree_Count = 0
                                            Else
                                                ' A 0.001 ha microplot with SubFrac 1 and Count 2
                                                ' gives 2000 × 0.4047 = 809.4 trees per acre.
                                                .Tree_Count = Math.Round(1 / CDbl(ds("MicroPlotSize")) / CDbl(ax("SubFrac")) * CInt(ax("Count")) * 0.4047, 5)
                                            End If
                                        End If
                                    End If

                                    ' History by status.
                                    If Not IsDBNull(ax("Status")) Then
                                        ' Exact "D".
                                        If CStr(ax("Status")) = "D" Then
                                            ' Dead.
                                            .History = 8
                                        Else
                                            ' Live.
                                            .History = 1
                                        End If
                                    End If
                                Else
                                    ' The pooled branch needs a Count.
                                    If Not IsDBNull(ax("Count")) Then
                                        ' Zero pooled micro area gives 0.
                                        If microPlotsInStrata(StrataKey(s)) = 0 Then
                                            ' No division on zero.
                                            .Tree_Count = 0
                                        Else
                                            ' microPlotsInStrata already holds metric microplot
                                            ' sizes converted to acres, so no per-hectare factor
                                            ' is applied. A pooled 0.02 acres with SubFrac 1 and
                                            ' Count 2 gives 100 trees per acre.
                                            .Tree_Count = Math.Round(1 / microPlotsInStrata(StrataKey(s)) / CDbl(ax("SubFrac")) * CInt(ax("Count")), 5)
                                        End If
                                    End If

                                    ' Same history rule.
                                    If Not IsDBNull(ax("Status")) Then
                                        ' Exact "D".
                                        If CStr(ax("Status")) = "D" Then
                                            ' Dead.
                                            .History = 8
                                        Else
                                            ' Live.
                                            .History = 1
                                        End If
                                    End If
                                End If

                                ' Same species lookup.
                                If IsDBNull(ax("Spp_GUID")) Then
                                    ' Species only.
                                    .Species = "None"
                                Else
                                    ' Lookup by GUID.
                                    spRow = My.Application.CurrentPELTALINDataInstance.DataSet.LocalSpecies.FindByLocalSpecies_GUID(ax("Spp_GUID"))
                                    ' No match.
                                    If spRow Is Nothing Then
                                        ' "None".
                                        .Species = "None"
                                        ' "None".
                                        .SciName = "None"
                                    Else
                                        ' Symbol copied untyped.
                                        .Item("Species") = spRow("LocalSpecies_Symbol")
                                        ' Master link first.
                                        If spRow.IsLocalSpecies_MasterSpeciesGUIDNull() = False Then
                                            'Found a matching master species
                                            mspRow = My.Application.CurrentPELTALINDataInstance.DataSet.MasterSpecies.FindByMasterSpecies_GUID(spRow.LocalSpecies_MasterSpeciesGUID)
                                            ' Missing master row handled below.
                                            If Not mspRow Is Nothing Then
                                                ' Master name.
                                                .Item("SciName") = mspRow("MasterSpecies_ScientificName")
                                            End If
                                        ElseIf spRow.IsLocalSpecies_AuxSpeciesGUIDNull() = False Then
                                            'Found a matching aux species
                                            auxRow = My.Application.CurrentPELTALINDataInstance.DataSet.AuxSpecies.FindByAuxSpecies_GUID(spRow.LocalSpecies_AuxSpeciesGUID)
                                            ' Missing aux row handled below.
                                            If Not auxRow Is Nothing Then
                                                ' Aux name.
                                                .Item("SciName") = auxRow("AuxSpecies_ScientificName")
                                            End If
                                        Else
                                            ' No link: "None".
                                            .SciName = "None"
                                        End If
                                        ' Null symbol replaced.
                                        If .IsSpeciesNull() = True Then
                                            ' "None".
                                            .Species = "None"
                                        End If
                                        ' Null name replaced.
                                        If .IsSciNameNull() = True Then
                                            ' "None".
                                            .SciName = "None"
                                        End If
                                    End If
                                End If

                                ' Metric height-class rows get the same fixed DBH of 0.1, with no
                                ' unit conversion.
                                .DBH = 0.1

                                ' A null height class leaves Ht unset.
                                If Not IsDBNull(ax("SizeClHt")) Then
                                    ' The height class in metres is converted to feet: 1.5 m gives
                                    ' 4.9212.
                                    .Ht = Math.Round(CDbl(ax("SizeClHt")) * 3.2808, 4)
                                End If

                                ' Crown-ratio buckets.
                                If Not IsDBNull(ax("AvgCrwnRto")) Then
                                    ' Rounded below 10.
                                    If CInt(ax("AvgCrwnRto")) < 10 Then
                                        ' Rounded below 5.
                                        If CInt(ax("AvgCrwnRto")) < 5 Then
                                            ' 0 bucket.
                                            .CrRatio = 0
                                        Else
                                            ' 10 bucket.
                                            .CrRatio = 10
                                        End If
                                    Else
                                        ' Recorded value.
                                        .CrRatio = ax("AvgCrwnRto")
                                    End If
                                End If
                                ' Event aspect, the last field set for this row.
                                If Not IsDBNull(s("Aspect")) Then
                                    ' Copied unrounded.
                                    .Aspect = s("Aspect")
                                End If
                                ' Event slope.
                                If Not IsDBNull(s("SlopeHill")) Then
                                    ' Copied unrounded.
                                    .Slope = s("SlopeHill")
                                End If
                            End With

                            ' Metric height-class rows are always added.
                            WorkingDataset.FVS_Tree.AddFVS_TreeRow(row)
                        Next
                    Next
                Else
                End If

            Next
        Catch ex As Exception
            ' A failed conversion anywhere in the loops above, such as a null SubFrac or a null
            ' BAF-tree DBH, ends the whole build here. Rows already added stay in
            ' WorkingDataset.FVS_Tree, since nothing here removes them.
            ExceptionHandling.LogExceptionInFunction(ex, False)
        End Try

    End Sub

End Class
End Namespace
