' Builds the tree list that the fuel calculation reads. Sample data from six data-capture methods
' becomes TreeList rows of a FuelCalcDataSet, one candidate row per attribute record. The work
' runs in ordered passes over the DataDefinition rows of the summary dataset. First a table
' adapter is made for each method that exists in the protocol. Next, plot sizes are summed per
' stratum key into four dictionaries. Only then are rows built, because stratified expansion
' factors divide by those finished totals; methods read as metric add into the same totals as
' their partners after scaling, and StrataKey gives the key both passes share.
Imports PELTALIN.DataCapture.WinControls.Analysis.Analysis_Enums

Imports PELTALIN.DataAccessModule.ProtocolManagerDataAccess
Imports PELTALIN.DataAccessModule.PELTALINDataAccess
Imports PELTALIN.DataCapture.SummaryReports
Imports PELTALIN.ErrorModule
Namespace WinControls.Analysis
Partial Public Class Analysis_Builder
    Inherits PELTALIN.ClassLibrary.WinControls.AbstractBuilderControl

    ''' <summary>
    ''' Reads the stratification, units, diameter range, crown-base choice and seedling checkbox
    ''' straight from the form's controls, then appends qualifying rows to WorkingDataset.TreeList.
    ''' Nothing in TreeList is cleared first, so rows already present stay and new ones follow them.
    ''' Only rows that pass the diameter test (trees and shrubs) or the species test (seedlings) are
    ''' added. Each new row is filled from one attribute row plus its parent sample row and
    ''' DataDefinition row.
    ''' </summary>
    Private Sub FillFuelCalcTreeTable(ByRef WorkingDataset As SummaryReports.FuelCalcDataSet, ByRef SummaryDataSet As PELTALINSummaryDataSet)
        ' Each adapter stays Nothing when its method row is missing from the protocol. Every later
        ' block checks for Nothing first, so an absent method adds nothing to the totals or the
        ' rows.
        Dim saeDataTable As DataTableTableAdapter
        Dim smbDataTable As DataTableTableAdapter
        Dim sseDataTable As DataTableTableAdapter
        Dim sweDataTable As DataTableTableAdapter
        Dim termsDataTable As DataTableTableAdapter
        Dim swdDataTable As DataTableTableAdapter
        ' Reused for every new row. It is assigned only in the row-building pass, so the With
        ' TreeRow blocks in the totalling pass never read or set any of its members.
        Dim TreeRow As SummaryReports.FuelCalcDataSet.TreeListRow
        ' One list per method, each filled with the same sample-event rows in DataDefinition
        ' order. Each list is handed to the factory for its own method.
        Dim saeSampleEventList As New List(Of PELTALINDataSet.SampleEventRow)
        Dim smbSampleEventList As New List(Of PELTALINDataSet.SampleEventRow)
        Dim sseSampleEventList As New List(Of PELTALINDataSet.SampleEventRow)
        Dim sweSampleEventList As New List(Of PELTALINDataSet.SampleEventRow)
        Dim termsSampleEventList As New List(Of PELTALINDataSet.SampleEventRow)
        Dim swdSampleEventList As New List(Of PELTALINDataSet.SampleEventRow)
        ' Holds the LocalSpecies row found for the current record's Spp_GUID. It is overwritten
        ' for each record that has a non-null Spp_GUID.
        Dim sppRec As PELTALINDataSet.LocalSpeciesRow
        ' Both limits are held in inches. Each tree and shrub diameter is compared against them
        ' inclusively, after metric diameters have been converted; seedlings are never tested
        ' against them.
        Dim minDBH As Double
        Dim maxDBH As Double
        ' False only when the combo shows the exact text "No Stratification". This flag decides
        ' both how PlotId is set and whether expansion factors use a row's own plot size or the
        ' stratum total.
        Dim stratification As Boolean
        ' Plot-size totals keyed by StrataKey. smbMacroPlotHash and smbSnagPlotHash serve the two
        ' macroplot tree methods, sseMacroPlotHash the two shrub methods, and sweMicroPlotHash the
        ' two seedling methods. A method and its metric partner add into the same entry, so the
        ' totals mix both sources once scaled.
        Dim smbMacroPlotHash As New Dictionary(Of String, Double)
        Dim smbSnagPlotHash As New Dictionary(Of String, Double)
        Dim sseMacroPlotHash As New Dictionary(Of String, Double)
        Dim sweMicroPlotHash As New Dictionary(Of String, Double)


        ' The match is on display text, so renaming the "No Stratification" item would silently
        ' switch every run to stratified. SelectedItem must be set, and this line sits outside the
        ' Try, so an empty selection raises to the caller instead of being logged.
        Dim cboStr As String = Me.cboStratification.SelectedItem.ToString()
        Select Case cboStr
            Case "No Stratification"
                stratification = False
            Case Else
                stratification = True
        End Select
        'stratification=0 means each plot is an Stratumlevel_PU, 1 means its not an Stratumlevel_PU

        If Me.cbo_FuelCalc_Units.Text = "English" Then
            minDBH = Convert.ToDouble(Me.txt_FuelCalc_MinDBH.Text)
            maxDBH = Convert.ToDouble(Me.txt_FuelCalc_MaxDBH.Text)
        Else 'if units are metrics then user input is in cm need to be converted to inches
            ' Dividing by 2.54 puts metric limits in inches: a range of 10 to 50 becomes about
            ' 3.94 to 19.69. Every diameter later compared against these values is therefore
            ' expected in inches, including converted metric ones.
            minDBH = Convert.ToDouble(Me.txt_FuelCalc_MinDBH.Text) / 2.54
            maxDBH = Convert.ToDouble(Me.txt_FuelCalc_MaxDBH.Text) / 2.54
        End If

        ' Everything from here runs inside one Try. Any failure is logged and the method returns,
        ' leaving in TreeList whatever rows were already added; there is no rollback.
        Try
            'First Get a list of the sample events
            For Each summaryRow As PELTALINSummaryDataSet.DataDefinitionRow In SummaryDataSet.DataDefinition.Rows
                ' Build the sample event lists for the different methods
                smbSampleEventList.Add(My.Application.CurrentPELTALINDataInstance.DataSet.SampleEvent.FindBySampleEvent_GUID(summaryRow.SampleEvent_GUID))
                ' The same lookup repeats into each list, so all six hold identical rows in
                ' DataDefinition order. A SampleEvent_GUID with no matching SampleEvent row adds
                ' Nothing, because typed FindBy methods return Nothing when the key is absent.
                sseSampleEventList.Add(My.Application.CurrentPELTALINDataInstance.DataSet.SampleEvent.FindBySampleEvent_GUID(summaryRow.SampleEvent_GUID))
                sweSampleEventList.Add(My.Application.CurrentPELTALINDataInstance.DataSet.SampleEvent.FindBySampleEvent_GUID(summaryRow.SampleEvent_GUID))
                termsSampleEventList.Add(My.Application.CurrentPELTALINDataInstance.DataSet.SampleEvent.FindBySampleEvent_GUID(summaryRow.SampleEvent_GUID))
                swdSampleEventList.Add(My.Application.CurrentPELTALINDataInstance.DataSet.SampleEvent.FindBySampleEvent_GUID(summaryRow.SampleEvent_GUID))
                saeSampleEventList.Add(My.Application.CurrentPELTALINDataInstance.DataSet.SampleEvent.FindBySampleEvent_GUID(summaryRow.SampleEvent_GUID))
            Next

            ' The method is found by a fixed Method_GUID in the protocol dataset. When the
            ' protocol lacks it, the adapter stays Nothing, and both its totalling block and its
            ' row-building block are skipped without error.
            Dim smbMethRow As PMDataSet.MethodRow = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.Method.FindByMethod_GUID(New Guid("9e9edf7b-c2cf-4a61-9b81-caf8226a68ea"))
            ' The factory is given the protocol instance, the method row, this method's
            ' sample-event list and the data instance. Later code asks the adapter for sample rows
            ' per event and attribute rows per sample row.
            If smbMethRow IsNot Nothing Then smbDataTable = My.Application.CurrentPELTALINDataInstance.DataTableFactory.GetDataTableTableAdapter(My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance, smbMethRow, smbSampleEventList, My.Application.CurrentPELTALINDataInstance)

            ' The shrub method, whose MacroPlotSize values feed sseMacroPlotHash.
            Dim sseMethRow As PMDataSet.MethodRow = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.Method.FindByMethod_GUID(New Guid("fe1d28a4-dd87-47f3-9bea-7107399f9fd0"))
            If sseMethRow IsNot Nothing Then sseDataTable = My.Application.CurrentPELTALINDataInstance.DataTableFactory.GetDataTableTableAdapter(My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance, sseMethRow, sseSampleEventList, My.Application.CurrentPELTALINDataInstance)

            ' The seedling method, whose MicroPlotSize values feed sweMicroPlotHash. It is read
            ' only when the seedlings checkbox is ticked in the row pass, though its plot sizes
            ' are always totalled.
            Dim sweMethRow As PMDataSet.MethodRow = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.Method.FindByMethod_GUID(New Guid("ab15e440-9910-42f9-a337-9e3960812d9f"))
            If sweMethRow IsNot Nothing Then sweDataTable = My.Application.CurrentPELTALINDataInstance.DataTableFactory.GetDataTableTableAdapter(My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance, sweMethRow, sweSampleEventList, My.Application.CurrentPELTALINDataInstance)

            ' The terms method is read as metric. Its plot sizes go into the same smb dictionaries
            ' after scaling, and its rows are built by the metric tree block.
            Dim termsMethRow As PMDataSet.MethodRow = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.Method.FindByMethod_GUID(New Guid("393a5918-21ab-4380-8150-3259f777409c"))
            If termsMethRow IsNot Nothing Then termsDataTable = My.Application.CurrentPELTALINDataInstance.DataTableFactory.GetDataTableTableAdapter(My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance, termsMethRow, termsSampleEventList, My.Application.CurrentPELTALINDataInstance)

            ' The swd method is the metric counterpart of sse; its scaled MacroPlotSize values go
            ' into sseMacroPlotHash.
            Dim swdMethRow As PMDataSet.MethodRow = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.Method.FindByMethod_GUID(New Guid("39fb4864-8786-4ba1-845b-4954fbecc966"))
            If swdMethRow IsNot Nothing Then swdDataTable = My.Application.CurrentPELTALINDataInstance.DataTableFactory.GetDataTableTableAdapter(My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance, swdMethRow, swdSampleEventList, My.Application.CurrentPELTALINDataInstance)

            ' The sae method is the metric counterpart of swe. Its scaled MicroPlotSize values go
            ' into sweMicroPlotHash, and its rows are built only when seedlings are included.
            Dim saeMethRow As PMDataSet.MethodRow = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.Method.FindByMethod_GUID(New Guid("fabf4d68-9cc8-4255-86c9-3b44151874fb"))
            If saeMethRow IsNot Nothing Then saeDataTable = My.Application.CurrentPELTALINDataInstance.DataTableFactory.GetDataTableTableAdapter(My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance, saeMethRow, saeSampleEventList, My.Application.CurrentPELTALINDataInstance)

            'Initialize the plot size totals per stratum
            For Each summaryRow As PELTALINSummaryDataSet.DataDefinitionRow In SummaryDataSet.DataDefinition.Rows
                ' Keys are seeded with zero before any summing. The += below reads the current
                ' value first, and the Dictionary indexer throws KeyNotFoundException for an
                ' absent key. Several DataDefinition rows with the same stratum key share one
                ' entry, which the ContainsKey guard keeps from being added twice.
                If Not smbMacroPlotHash.ContainsKey(StrataKey(summaryRow)) Then smbMacroPlotHash.Add(StrataKey(summaryRow), 0)
                If Not smbSnagPlotHash.ContainsKey(StrataKey(summaryRow)) Then smbSnagPlotHash.Add(StrataKey(summaryRow), 0)
                If Not sseMacroPlotHash.ContainsKey(StrataKey(summaryRow)) Then sseMacroPlotHash.Add(StrataKey(summaryRow), 0)
                If Not sweMicroPlotHash.ContainsKey(StrataKey(summaryRow)) Then sweMicroPlotHash.Add(StrataKey(summaryRow), 0)
            Next

            'Get the macroplotsize per stratum
            For Each summaryRow As PELTALINSummaryDataSet.DataDefinitionRow In SummaryDataSet.DataDefinition.Rows

                ' Second pass: each sample row's plot sizes are added to its stratum's running
                ' total, and a null size is skipped rather than counted. For example, two plots in
                ' stratum A of sizes 0.1 and 0.2 leave the A entry at 0.3. The row pass runs only
                ' after this loop ends, so every stratified factor sees the complete total.
                If smbDataTable IsNot Nothing Then
                    ' The event row is looked up again by GUID here, as it is in the row pass,
                    ' rather than taken from the method's list.
                    For Each dRow As DataRow In smbDataTable.GetSampleDataGivenSampleEvent(My.Application.CurrentPELTALINDataInstance.DataSet.SampleEvent.FindBySampleEvent_GUID(summaryRow.SampleEvent_GUID))
                        With TreeRow
                            If Not IsDBNull(dRow.Item("MacroPlotSize")) Then
                                smbMacroPlotHash(StrataKey(summaryRow)) += CType(dRow.Item("MacroPlotSize"), Double)
                            End If
                            ' Snag sizes are totalled apart from macroplot sizes because records
                            ' with Status "D" are later divided by the snag area instead.
                            If Not IsDBNull(dRow.Item("SnagPlotSize")) Then
                                smbSnagPlotHash(StrataKey(summaryRow)) += CType(dRow.Item("SnagPlotSize"), Double)
                            End If

                        End With
                    Next
                Else
                    'The Method is not there so we can't put in the plot totals
                End If


                ' Shrub plot sizes build a separate total from the tree sizes, even when the same
                ' plot appears in both methods.
                If sseDataTable IsNot Nothing Then
                    For Each dRow As DataRow In sseDataTable.GetSampleDataGivenSampleEvent(My.Application.CurrentPELTALINDataInstance.DataSet.SampleEvent.FindBySampleEvent_GUID(summaryRow.SampleEvent_GUID))
                        With TreeRow
                            If Not IsDBNull(dRow.Item("MacroPlotSize")) Then
                                sseMacroPlotHash(StrataKey(summaryRow)) += CType(dRow.Item("MacroPlotSize"), Double)
                            End If
                        End With

                    Next
                Else
                    'The Method is not there so we can't put in the plot totals
                End If


                ' Microplot sizes are summed the same way. No With TreeRow wraps this block, which
                ' makes no difference because nothing inside reads TreeRow.
                If sweDataTable IsNot Nothing Then
                    For Each dRow As DataRow In sweDataTable.GetSampleDataGivenSampleEvent(My.Application.CurrentPELTALINDataInstance.DataSet.SampleEvent.FindBySampleEvent_GUID(summaryRow.SampleEvent_GUID))
                        If Not IsDBNull(dRow.Item("MicroPlotSize")) Then
                            sweMicroPlotHash(StrataKey(summaryRow)) += CType(dRow.Item("MicroPlotSize"), Double)
                        End If
                    Next
                Else
                    'The Method is not there so we can't put in the plot totals
                End If

                'Repeat now in Metric Units
                If termsDataTable IsNot Nothing Then
                    ' Metric sizes are multiplied by 2.47105 before being added, so a metric plot
                    ' of 0.1 adds 0.247105 to the same entry that English smb plots add to
                    ' unscaled. This keeps one unit in the shared total, which the stratified
                    ' factors below rely on.
                    For Each dRow As DataRow In termsDataTable.GetSampleDataGivenSampleEvent(My.Application.CurrentPELTALINDataInstance.DataSet.SampleEvent.FindBySampleEvent_GUID(summaryRow.SampleEvent_GUID))
                        With TreeRow
                            If Not IsDBNull(dRow.Item("MacroPlotSize")) Then
                                smbMacroPlotHash(StrataKey(summaryRow)) += (CType(dRow.Item("MacroPlotSize"), Double) * 2.47105)
                            End If
                            ' Snag sizes get the same 2.47105 scaling before joining
                            ' smbSnagPlotHash.
                            If Not IsDBNull(dRow.Item("SnagPlotSize")) Then
                                smbSnagPlotHash(StrataKey(summaryRow)) += (CType(dRow.Item("SnagPlotSize"), Double) * 2.47105)
                            End If

                        End With
                    Next
                Else
                    'The Method is not there so we can't put in the plot totals
                End If


                ' swd sizes are scaled the same way and join the shrub total in sseMacroPlotHash.
                If swdDataTable IsNot Nothing Then
                    For Each dRow As DataRow In swdDataTable.GetSampleDataGivenSampleEvent(My.Application.CurrentPELTALINDataInstance.DataSet.SampleEvent.FindBySampleEvent_GUID(summaryRow.SampleEvent_GUID))
                        With TreeRow
                            If Not IsDBNull(dRow.Item("MacroPlotSize")) Then
                                sseMacroPlotHash(StrataKey(summaryRow)) += (CType(dRow.Item("MacroPlotSize"), Double) * 2.47105)
                            End If

                        End With
                    Next
                Else
                    'The Method is not there so we can't put in the plot totals
                End If


                ' sae microplot sizes are scaled by 2.47105 and join sweMicroPlotHash.
                If saeDataTable IsNot Nothing Then
                    For Each dRow As DataRow In saeDataTable.GetSampleDataGivenSampleEvent(My.Application.CurrentPELTALINDataInstance.DataSet.SampleEvent.FindBySampleEvent_GUID(summaryRow.SampleEvent_GUID))
                        With TreeRow

                            If Not IsDBNull(dRow.Item("MicroPlotSize")) Then
                                sweMicroPlotHash(StrataKey(summaryRow)) += (CType(dRow.Item("MicroPlotSize"), Double) * 2.47105)
                            End If

                        End With

                    Next
                Else
                    'The Method is not there so we can't put in the plot totals
                End If
            Next


            ' Third pass: each DataDefinition row yields rows from up to six methods in a fixed
            ' order. The order is trees, shrubs, seedlings, then the metric trees, shrubs and
            ' seedlings, all appended to the same TreeList.
            For Each summaryRow As PELTALINSummaryDataSet.DataDefinitionRow In SummaryDataSet.DataDefinition.Rows
                '---macroplot trees
                If smbDataTable IsNot Nothing Then

                    ' Each sample row carries the plot sizes. Its attribute rows are the
                    ' individual records, and each record becomes at most one TreeList row.
                    For Each tdRow As DataRow In smbDataTable.GetSampleDataGivenSampleEvent(My.Application.CurrentPELTALINDataInstance.DataSet.SampleEvent.FindBySampleEvent_GUID(summaryRow.SampleEvent_GUID))
                        Dim attdatarows() As DataRow = smbDataTable.GetAttributeDataGivenSampleData(tdRow)
                        For Each atdRow As DataRow In attdatarows
                            ' NewTreeListRow gives a detached row with the table's schema. It
                            ' joins TreeList only if it passes the diameter check after the With
                            ' block; otherwise it is dropped when the variable is reused.
                            TreeRow = WorkingDataset.TreeList.NewTreeListRow

                            With TreeRow
                                ' If there is no stratification we want the Stratumlevel_PU name to be the macroplot name.  
                                If stratification = True Then
                                    ' With stratification on, every plot of a stratum shares the
                                    ' Strata label as PlotId, which matches the pooled expansion
                                    ' factor below. Without it, each plot keeps its own Macroplot
                                    ' name.
                                    TreeRow.PlotId = summaryRow.Strata
                                Else
                                    TreeRow.PlotId = summaryRow.Macroplot
                                End If
                                ' MonStatus and MonStatusOrder are copied only when present. When
                                ' null, the new row's columns keep their defaults.
                                If Not summaryRow.IsMonStatusNull Then
                                    TreeRow.MonStatus = summaryRow.MonStatus
                                End If

                                If Not summaryRow.IsMonStatusOrdNull Then
                                    .MonStatusOrder = summaryRow.MonStatusOrd
                                End If

                                ' A null Spp_GUID and a GUID with no LocalSpecies record both give
                                ' "None". Tree and shrub rows are still added with that value,
                                ' while seedling rows with "None" are dropped before adding.
                                If Not IsDBNull(atdRow.Item("Spp_GUID")) Then
                                    sppRec = My.Application.CurrentPELTALINDataInstance.DataSet.LocalSpecies.FindByLocalSpecies_GUID(atdRow.Item("Spp_GUID"))
                                    If sppRec Is Nothing Then
                                        .TreeSpecies = "None"
                                    Else
                                        .TreeSpecies = sppRec.LocalSpecies_Symbol
                                    End If
                                Else
                                    .TreeSpecies = "None"
                                End If

                                ' The expansion factor is computed only when Status is present. A
                                ' null Status leaves TreeExpansionFactor unset and marks the row
                                ' "D" further down.
                                If Not IsDBNull(atdRow.Item("Status")) Then '  
                                    ' Unstratified: each record is scaled by its own plot. Rows
                                    ' whose raw Status is not "D" use MacroPlotSize, and "D" rows
                                    ' use SnagPlotSize. Both need a positive size and SubFrac;
                                    ' otherwise the factor is left unset.
                                    If stratification = False Then
                                        '  origmacroplotsize / macroplotsize / treesubfraction
                                        '  expansionfactor = 1/ macroplot size / subfraction
                                        If (Not IsDBNull(tdRow.Item("MacroPlotSize")) And Not IsDBNull(atdRow.Item("SubFrac")) And CStr(atdRow.Item("Status")) <> "D") Then
                                            If (CDbl(tdRow.Item("MacroPlotSize")) > 0 And CDbl(atdRow.Item("SubFrac")) > 0) Then
                                                ' Worked case: MacroPlotSize 0.1 and SubFrac 0.5
                                                ' give 1 / 0.1 / 0.5 = 20.
                                                .TreeExpansionFactor = CDec(1 / CDec(tdRow.Item("MacroPlotSize")) / CDec(atdRow.Item("SubFrac")))
                                            End If
                                        End If
                                        ' Only one of this test and the one above can match a
                                        ' given Status, so a record gets at most one factor.
                                        If (Not IsDBNull(tdRow.Item("SnagPlotSize")) And Not IsDBNull(atdRow.Item("SubFrac")) And CStr(atdRow.Item("Status")) = "D") Then
                                            If CDbl(tdRow.Item("SnagPlotSize")) > 0 And CDbl(atdRow.Item("SubFrac")) > 0 Then
                                                ' Snag example: SnagPlotSize 0.25 and SubFrac 1 give
                                                ' 1 / 0.25 / 1 = 4.
                                                .TreeExpansionFactor = CDec(1 / CDec(tdRow.Item("SnagPlotSize")) / CDec(atdRow.Item("SubFrac")))
                                            End If
                                        End If
                                    Else

                                        '  expansionfactor = 1/ macroplot size total / subfraction
                                        If (Not IsDBNull(tdRow.Item("MacroPlotSize")) And Not IsDBNull(atdRow.Item("SubFrac")) And CStr(atdRow.Item("Status")) <> "D") Then
                                            ' Stratified: the positive-size test still checks this
                                            ' row's own plot, but the divisor is the stratum total
                                            ' from the second pass.
                                            If (CDbl(tdRow.Item("MacroPlotSize")) > 0 And CDbl(atdRow.Item("SubFrac")) > 0) Then
                                                ' With a stratum total of 0.3 and SubFrac 1, the
                                                ' factor is 1 / 0.3 / 1 ≈ 3.33. Every live record in
                                                ' that stratum with the same SubFrac gets the same
                                                ' value.
                                                .TreeExpansionFactor = 1 / (smbMacroPlotHash.Item(StrataKey(summaryRow))) / CDec(atdRow.Item("SubFrac"))
                                            End If
                                        End If
                                        If (Not IsDBNull(tdRow.Item("SnagPlotSize")) And Not IsDBNull(atdRow.Item("SubFrac")) And CStr(atdRow.Item("Status")) = "D") Then
                                            If (CDbl(tdRow.Item("SnagPlotSize")) > 0 And CDbl(atdRow.Item("SubFrac")) > 0) Then
                                                ' Dead records divide by the stratum's snag total.
                                                ' For example, snag totals of 0.5 with SubFrac 0.5
                                                ' give 1 / 0.5 / 0.5 = 4.
                                                .TreeExpansionFactor = 1 / (smbSnagPlotHash.Item(StrataKey(summaryRow))) / CDec(atdRow.Item("SubFrac"))
                                            End If
                                        End If

                                    End If
                                    If CStr(atdRow.Item("Status")) = "H" Or CStr(atdRow.Item("Status")) = "U" Or CStr(atdRow.Item("Status")) = "S" Then
                                        .TreeStatus = CStr(atdRow.Item("Status"))
                                    ElseIf CStr(atdRow.Item("Status")) = "L" Then 'old data '455/99
                                        .TreeStatus = "H"
                                    ElseIf CStr(atdRow.Item("Status")) = "I" Then
                                        .TreeStatus = "S"
                                    Else
                                        .TreeStatus = "D"
                                    End If
                                Else
                                    ' A null Status is stored as "D", but no expansion factor was
                                    ' set for it.
                                    .TreeStatus = "D"
                                End If

                                '202/98 Get the diameter from the digicorn value if we have it.
                                If Not IsDBNull(atdRow.Item(e_DRC)) And IsDBNull(atdRow.Item(e_DBH)) Then
                                    ' Used only when DBH is null. The DRC value is multiplied by
                                    ' 2.54, passed through exp(-0.35031 + 1.03991 × ln(x)), and
                                    ' divided by 2.54. A DRC of 2 gives 5.08, ln 1.6253, exponent
                                    ' 1.3399, exp 3.819, and a result of about 1.50. Results under
                                    ' 0.1 are raised to 0.1; a DRC of zero drives the log to
                                    ' negative infinity and the exp to 0, which the clamp then
                                    ' lifts to 0.1.
                                    .Diameter = Math.Exp(-0.35031 + 1.03991 * Math.Log(CDec(atdRow.Item(e_DRC)) * 2.54)) / 2.54
                                    If .Diameter < 0.1 Then
                                        .Diameter = 0.1
                                    End If
                                ElseIf Not IsDBNull(atdRow.Item(e_DBH)) Then
                                    ' When DBH is present it wins over DRC and is stored
                                    ' unchanged, so it must already be in inches to match minDBH
                                    ' and maxDBH.
                                    .Diameter = CDec(atdRow.Item(e_DBH))
                                End If
                                ' The radio button picks which measured height becomes
                                ' CrownBaseHeight. Math.Round keeps four decimals, using the
                                ' default round-half-to-even rule.
                                If Me.radbtn_LiveCrwnBHt.Checked Then 'This is a problem because now we have a CrownFuelBaseHeight too.
                                    If Not IsDBNull(atdRow.Item("LiCrBHt")) Then
                                        .CrownBaseHeight = Math.Round(CDbl(atdRow.Item("LiCrBHt")), 4)
                                    End If
                                Else
                                    If Not IsDBNull(atdRow.Item("CrFuBHt")) Then
                                        .CrownBaseHeight = Math.Round(CDbl(atdRow.Item("CrFuBHt")), 4)
                                    End If
                                End If
                                ' Height is copied unchanged from Ht when present.
                                If Not IsDBNull(atdRow.Item("Ht")) Then
                                    .TreeHeight = CDec(atdRow.Item("Ht"))
                                End If

                                '9/3/02 Crown class value comes for the database as a string lookup but DC can only handle the
                                'initial charcter in a comparison.  These values of course correspond to the old coded lookup.  
                                'Case values are mapped into the old character codes in the if statement below.
                                If Not IsDBNull(atdRow.Item("CrwnCl")) Then
                                    If CStr(atdRow.Item("CrwnCl")) = "D" Or CStr(atdRow.Item("CrwnCl")) = "C" Or CStr(atdRow.Item("CrwnCl")) = "I" Or CStr(atdRow.Item("CrwnCl")) = "S" Then
                                        .CrownClass = CStr(atdRow.Item("CrwnCl"))
                                    ElseIf CStr(atdRow.Item("CrwnCl")) = "O" Then
                                        .CrownClass = "C"
                                    ElseIf CStr(atdRow.Item("CrwnCl")) = "E" Then
                                        .CrownClass = "D"
                                    ElseIf CStr(atdRow.Item("CrwnCl")) = "SC" Then
                                        .CrownClass = "I"
                                    ElseIf CStr(atdRow.Item("CrwnCl")) = "X" Then
                                        .CrownClass = "N"
                                    End If
                                End If

                                ' CrownRatio, char height, crown scorch percent and scorch height
                                ' are copied unchanged when present.
                                If Not IsDBNull(atdRow.Item("CrwnRto")) Then
                                    .CrownRatio = CDec(atdRow.Item("CrwnRto"))
                                End If
                                If Not IsDBNull(atdRow.Item("CharHt")) Then
                                    .BoleCharHeight = CDec(atdRow.Item("CharHt"))
                                End If
                                If Not IsDBNull(atdRow.Item("CrScPct")) Then
                                    ._CrownScorch_ = CDec(atdRow.Item("CrScPct"))
                                End If
                                If Not IsDBNull(atdRow.Item("ScorchHt")) Then
                                    .ScorchHeight = CDec(atdRow.Item("ScorchHt"))
                                End If
                                ' CInt rounds a fractional CKR to the nearest integer, with halves
                                ' going to the even number.
                                If Not IsDBNull(atdRow.Item("CKR")) Then
                                    'Need to do a lookup here if Fuels wants an attribute
                                    .CKR = CInt(atdRow.Item("CKR")) '(fdm_no_of_spp_bk_rat)
                                End If

                                ' Defaults to "No". It becomes "Yes" if any of the three damage
                                ' codes is exactly "10000" or "INSE", and later codes never reset
                                ' it.
                                .BeetleDamage = "No"
                                'This is not properly set yet
                                If Not IsDBNull(atdRow.Item("DamCd1")) Then
                                    If CStr(atdRow.Item("DamCd1")) = "10000" Or CStr(atdRow.Item("DamCd1")) = "INSE" Then
                                        .BeetleDamage = "Yes"
                                    End If
                                End If
                                If Not IsDBNull(atdRow.Item("DamCd2")) Then
                                    If CStr(atdRow.Item("DamCd2")) = "10000" Or CStr(atdRow.Item("DamCd2")) = "INSE" Then
                                        .BeetleDamage = "Yes"
                                    End If
                                End If
                                If Not IsDBNull(atdRow.Item("DamCd3")) Then
                                    If CStr(atdRow.Item("DamCd3")) = "10000" Or CStr(atdRow.Item("DamCd3")) = "INSE" Then
                                        .BeetleDamage = "Yes"
                                    End If
                                End If

                                ' Precedence: a present CKR selects CRCABE even when CharHt is
                                ' also present. CharHt alone selects BOLCHR, and with neither the
                                ' row falls back to CRNSCH.
                                If Not IsDBNull(atdRow.Item("CKR")) Then
                                    .EquationType = "CRCABE"
                                ElseIf Not IsDBNull(atdRow.Item("CharHt")) Then
                                    .EquationType = "BOLCHR"
                                Else
                                    .EquationType = "CRNSCH"

                                End If

                            End With

                            ' Need to see if the diameter is in range
                            If Not TreeRow.IsDiameterNull Then
                                ' Inclusive range test in inches: with limits 5 and 20, diameters
                                ' of 5 and 20 both pass. A row whose Diameter stayed null, because
                                ' both DRC and DBH were null, is never added.
                                If (TreeRow.Diameter >= minDBH And TreeRow.Diameter <= maxDBH) Then
                                    WorkingDataset.TreeList.AddTreeListRow(TreeRow)
                                Else
                                    'dont add for wrong diameter or dont translate
                                End If
                            End If

                        Next
                    Next
                Else
                    'The Method is not there in the database
                End If
                '---end macroplot trees

                '---macroplot shrubs
                If sseDataTable IsNot Nothing Then
                    ' Shrub records follow the tree pattern. Their differences are that Count
                    ' scales the factor, diameter comes from SizeClDia, and crown base height is
                    ' derived from average height.
                    For Each tdRow As DataRow In sseDataTable.GetSampleDataGivenSampleEvent(My.Application.CurrentPELTALINDataInstance.DataSet.SampleEvent.FindBySampleEvent_GUID(summaryRow.SampleEvent_GUID))
                        Dim attdatarows() As DataRow = sseDataTable.GetAttributeDataGivenSampleData(tdRow)
                        For Each atdRow As DataRow In attdatarows
                            ' Like the tree rows, this row is added only if a diameter was set and
                            ' falls in range.
                            TreeRow = WorkingDataset.TreeList.NewTreeListRow

                            With TreeRow
                                ' If there is no stratification we want the Stratumlevel_PU name to be the macroplot name.  
                                If stratification = True Then
                                    TreeRow.PlotId = summaryRow.Strata
                                Else
                                    TreeRow.PlotId = summaryRow.Macroplot
                                End If
                                If Not summaryRow.IsMonStatusNull Then
                                    TreeRow.MonStatus = summaryRow.MonStatus
                                End If

                                If Not summaryRow.IsMonStatusOrdNull Then
                                    .MonStatusOrder = summaryRow.MonStatusOrd
                                End If

                                If Not IsDBNull(atdRow.Item("Spp_GUID")) Then
                                    sppRec = My.Application.CurrentPELTALINDataInstance.DataSet.LocalSpecies.FindByLocalSpecies_GUID(atdRow.Item("Spp_GUID"))
                                    If sppRec Is Nothing Then
                                        .TreeSpecies = "None"
                                    Else
                                        .TreeSpecies = sppRec.LocalSpecies_Symbol
                                    End If
                                Else
                                    .TreeSpecies = "None"
                                End If

                                ' Count multiplies the factor, and a null Count leaves it unset.
                                ' MacroPlotSize 0.1, SubFrac 1 and Count 4 give 1 / 0.1 / 1 × 4 =
                                ' 40.
                                If stratification = False Then
                                    '  expansionfactor = 1/ macroplot size / subfraction
                                    If Not IsDBNull(tdRow.Item("MacroPlotSize")) And Not IsDBNull(atdRow.Item("SubFrac")) And Not IsDBNull(atdRow.Item("Count")) Then
                                        If CDbl(tdRow.Item("MacroPlotSize")) > 0 And CDbl(atdRow.Item("SubFrac")) > 0 Then
                                            ' Division runs left to right before the multiply, so
                                            ' the expression is (1 / size / SubFrac) × Count, not
                                            ' divided by the product.
                                            .TreeExpansionFactor = CDec(1 / CDec(tdRow.Item("MacroPlotSize")) / CDec(atdRow.Item("SubFrac")) * CDec(atdRow.Item("Count")))
                                        End If
                                    End If

                                Else
                                    '  expansionfactor = 1/ macroplot size total / subfraction

                                    If Not IsDBNull(tdRow.Item("MacroPlotSize")) And Not IsDBNull(atdRow.Item("SubFrac")) And Not IsDBNull(atdRow.Item("Count")) Then
                                        If CDbl(tdRow.Item("MacroPlotSize")) > 0 And CDbl(atdRow.Item("SubFrac")) > 0 Then
                                            ' Stratified shrubs divide by the shared shrub total.
                                            ' A total of 0.4, SubFrac 1 and Count 2 give 5.
                                            .TreeExpansionFactor = 1 / (sseMacroPlotHash.Item(StrataKey(summaryRow))) / CDec(atdRow.Item("SubFrac")) * CDec(atdRow.Item("Count"))
                                        End If
                                    End If

                                End If
                                ' Same status mapping as the trees. Here the factor above does not
                                ' depend on Status, so a null Status still gets a factor and is
                                ' stored as "D".
                                If Not IsDBNull(atdRow.Item("Status")) Then '  
                                    If CStr(atdRow.Item("Status")) = "H" Or CStr(atdRow.Item("Status")) = "U" Or CStr(atdRow.Item("Status")) = "S" Then
                                        .TreeStatus = CStr(atdRow.Item("Status"))
                                    ElseIf CStr(atdRow.Item("Status")) = "L" Then 'old data '455/99
                                        .TreeStatus = "H"
                                    ElseIf CStr(atdRow.Item("Status")) = "I" Then
                                        .TreeStatus = "S"
                                    Else
                                        .TreeStatus = "D"
                                    End If
                                Else
                                    .TreeStatus = "D"
                                End If

                                ' A null SizeClDia leaves Diameter null, and the row is then
                                ' dropped by the diameter check.
                                If Not IsDBNull(atdRow.Item("SizeClDia")) Then
                                    .Diameter = CDec(atdRow.Item("SizeClDia"))
                                End If
                                ' AvgHt stands in for TreeHeight.
                                If Not IsDBNull(atdRow.Item("AvgHt")) Then
                                    .TreeHeight = CDec(atdRow.Item("AvgHt"))
                                End If

                                If Not IsDBNull(atdRow.Item("AvgHt")) And Not IsDBNull(atdRow.Item("AvgCrwnRto")) Then
                                    ' Base height is the average height minus the crowned share.
                                    ' AvgHt 10 with AvgCrwnRto 40 gives 10 − 10 × 0.40 = 6.
                                    .CrownBaseHeight = CDec(atdRow.Item("AvgHt")) - (CDec(atdRow.Item("AvgHt")) * (CDec(atdRow.Item("AvgCrwnRto")) / 100)) 'This should be average
                                End If

                                ' The average crown ratio is stored as given, still on the 0–100
                                ' scale used in the base-height formula.
                                If Not IsDBNull(atdRow.Item("AvgCrwnRto")) Then
                                    .CrownRatio = CDec(atdRow.Item("AvgCrwnRto"))
                                End If


                                ' Shrub rows never get damage codes or a CKR, so these values are
                                ' fixed.
                                .BeetleDamage = "No"

                                .EquationType = "CRNSCH"

                            End With

                            ' Need to see if the diameter is in range
                            If Not TreeRow.IsDiameterNull Then
                                ' The same inclusive inch range used for trees also filters shrubs
                                ' by their size-class diameter.
                                If (TreeRow.Diameter >= minDBH And TreeRow.Diameter <= maxDBH) Then
                                    WorkingDataset.TreeList.AddTreeListRow(TreeRow)
                                Else
                                    'dont add for wrong diameter
                                    'dont translate
                                End If

                            End If
                        Next

                    Next
                Else 'no SHRUB DATA
                End If
                '---end macroplot shrubs
                'micro seedlings
                If chkbox_FuelCalc_Seedlings.Checked Then
                    ' The seedling method is read only when the checkbox is ticked and the method
                    ' exists. Its plot sizes were totalled either way.
                    If sweDataTable IsNot Nothing Then
                        For Each tdRow As DataRow In sweDataTable.GetSampleDataGivenSampleEvent(My.Application.CurrentPELTALINDataInstance.DataSet.SampleEvent.FindBySampleEvent_GUID(summaryRow.SampleEvent_GUID))
                            Dim attdatarows() As DataRow = sweDataTable.GetAttributeDataGivenSampleData(tdRow)
                            For Each atdRow As DataRow In attdatarows
                                ' Seedling rows skip the diameter range test and are kept only if
                                ' a species symbol was found.
                                TreeRow = WorkingDataset.TreeList.NewTreeListRow

                                With TreeRow
                                    ' If there is no stratification we want the Stratumlevel_PU name to be the macroplot name.  
                                    If stratification = True Then
                                        TreeRow.PlotId = summaryRow.Strata
                                    Else
                                        TreeRow.PlotId = summaryRow.Macroplot
                                    End If
                                    If Not summaryRow.IsMonStatusNull Then
                                        TreeRow.MonStatus = summaryRow.MonStatus
                                    End If

                                    If Not summaryRow.IsMonStatusOrdNull Then
                                        .MonStatusOrder = summaryRow.MonStatusOrd
                                    End If

                                    If Not IsDBNull(atdRow.Item("Spp_GUID")) Then
                                        sppRec = My.Application.CurrentPELTALINDataInstance.DataSet.LocalSpecies.FindByLocalSpecies_GUID(atdRow.Item("Spp_GUID"))
                                        If sppRec Is Nothing Then
                                            .TreeSpecies = "None"
                                        Else
                                            .TreeSpecies = sppRec.LocalSpecies_Symbol
                                        End If
                                    Else
                                        .TreeSpecies = "None"
                                    End If

                                    ' Unstratified seedlings scale by their own microplot.
                                    ' MicroPlotSize 0.01, SubFrac 1 and Count 3 give 1 / 0.01 / 1
                                    ' × 3 = 300.
                                    If stratification = False Then
                                        '  expansionfactor = 1/ microplot size / subfraction
                                        If Not IsDBNull(tdRow.Item("MicroPlotSize")) And Not IsDBNull(atdRow.Item("SubFrac")) And Not IsDBNull(atdRow.Item("Count")) Then
                                            If CDbl(tdRow.Item("MicroPlotSize")) > 0 And CDbl(atdRow.Item("SubFrac")) > 0 Then
                                                .TreeExpansionFactor = CDec(1 / CDec(tdRow.Item("MicroPlotSize")) / CDec(atdRow.Item("SubFrac")) * CDec(atdRow.Item("Count")))
                                            End If
                                        End If

                                    Else
                                        '  expansionfactor = 1/ microplot size total / subfraction
                                        If Not IsDBNull(tdRow.Item("MicroPlotSize")) And Not IsDBNull(atdRow.Item("SubFrac")) And Not IsDBNull(atdRow.Item("Count")) Then
                                            If CDbl(tdRow.Item("MicroPlotSize")) > 0 And CDbl(atdRow.Item("SubFrac")) > 0 Then
                                                ' Stratified seedlings divide by the stratum's
                                                ' microplot total instead, then multiply by Count.
                                                .TreeExpansionFactor = 1 / (sweMicroPlotHash.Item(StrataKey(summaryRow))) / CDec(atdRow.Item("SubFrac")) * CDec(atdRow.Item("Count"))
                                            End If
                                        End If

                                    End If
                                    ' Same status mapping as the other blocks; as with shrubs,
                                    ' Status does not affect the factor.
                                    If Not IsDBNull(atdRow.Item("Status")) Then '  
                                        If CStr(atdRow.Item("Status")) = "H" Or CStr(atdRow.Item("Status")) = "U" Or CStr(atdRow.Item("Status")) = "S" Then
                                            .TreeStatus = CStr(atdRow.Item("Status"))
                                        ElseIf CStr(atdRow.Item("Status")) = "L" Then 'old data '455/99
                                            .TreeStatus = "H"
                                        ElseIf CStr(atdRow.Item("Status")) = "I" Then
                                            .TreeStatus = "S"
                                        Else
                                            .TreeStatus = "D"
                                        End If
                                    Else
                                        .TreeStatus = "D"
                                    End If

                                    ' No measured diameter is read for seedlings. Every row gets
                                    ' 0.1, and since no range test follows, minDBH and maxDBH
                                    ' never filter them.
                                    .Diameter = 1 / 10

                                    ' The size-class height becomes TreeHeight.
                                    If Not IsDBNull(atdRow.Item("SizeClHt")) Then
                                        .TreeHeight = CDec(atdRow.Item("SizeClHt"))
                                    End If

                                    If Not IsDBNull(atdRow.Item("SizeClHt")) And Not IsDBNull(atdRow.Item("AvgCrwnRto")) Then
                                        ' Same formula as the shrubs, applied to SizeClHt: 2 with
                                        ' a ratio of 50 gives 1.
                                        .CrownBaseHeight = CDec(atdRow.Item("SizeClHt")) - (CDec(atdRow.Item("SizeClHt")) * (CDec(atdRow.Item("AvgCrwnRto")) / 100))
                                    End If

                                    If Not IsDBNull(atdRow.Item("AvgCrwnRto")) Then
                                        .CrownRatio = CDec(atdRow.Item("AvgCrwnRto"))
                                    End If

                                    ' Seedlings are fixed to no beetle damage and the CRNSCH
                                    ' equation.
                                    .BeetleDamage = "No"

                                    .EquationType = "CRNSCH"

                                End With

                                ' Only seedlings whose species resolved to a LocalSpecies symbol
                                ' are added. A null or unknown Spp_GUID drops the row.
                                If CStr(TreeRow.TreeSpecies) <> "None" Then
                                    WorkingDataset.TreeList.AddTreeListRow(TreeRow)
                                End If

                            Next
                        Next
                    Else ' NO Micro Linear Woody Data
                    End If
                Else
                    ' Dont include seedlings
                End If

                'macroplot trees metric
                If termsDataTable IsNot Nothing Then
                    ' Metric trees mirror the English tree block. Sizes, diameters and heights are
                    ' scaled so the row matches the English rows' units.
                    For Each tdRow As DataRow In termsDataTable.GetSampleDataGivenSampleEvent(My.Application.CurrentPELTALINDataInstance.DataSet.SampleEvent.FindBySampleEvent_GUID(summaryRow.SampleEvent_GUID))
                        Dim attdatarows() As DataRow = termsDataTable.GetAttributeDataGivenSampleData(tdRow)
                        For Each atdRow As DataRow In attdatarows
                            TreeRow = WorkingDataset.TreeList.NewTreeListRow

                            With TreeRow
                                ' If there is no stratification we want the Stratumlevel_PU name to be the macroplot name.  
                                If stratification = True Then
                                    TreeRow.PlotId = summaryRow.Strata
                                Else
                                    TreeRow.PlotId = summaryRow.Macroplot
                                End If
                                If Not summaryRow.IsMonStatusNull Then
                                    TreeRow.MonStatus = summaryRow.MonStatus
                                End If

                                If Not summaryRow.IsMonStatusOrdNull Then
                                    .MonStatusOrder = summaryRow.MonStatusOrd
                                End If

                                If Not IsDBNull(atdRow.Item("Spp_GUID")) Then
                                    sppRec = My.Application.CurrentPELTALINDataInstance.DataSet.LocalSpecies.FindByLocalSpecies_GUID(atdRow.Item("Spp_GUID"))
                                    If sppRec Is Nothing Then
                                        .TreeSpecies = "None"
                                    Else
                                        .TreeSpecies = sppRec.LocalSpecies_Symbol
                                    End If
                                Else
                                    .TreeSpecies = "None"
                                End If


                                If Not IsDBNull(atdRow.Item("Status")) Then
                                    ' As in the English block, the factor needs a present Status,
                                    ' a positive size and a positive SubFrac.
                                    If stratification = False Then
                                        '  origmacroplotsize / macroplotsize / treesubfraction
                                        '  expansionfactor = 1/ macroplot size / subfraction
                                        If (Not IsDBNull(tdRow.Item("MacroPlotSize")) And Not IsDBNull(atdRow.Item("SubFrac")) And CStr(atdRow.Item("Status")) <> "D") Then
                                            If (CDbl(tdRow.Item("MacroPlotSize")) > 0 And CDbl(atdRow.Item("SubFrac")) > 0) Then
                                                ' The unstratified factor is multiplied by 0.404686
                                                ' after the division. MacroPlotSize 0.1 and SubFrac
                                                ' 0.5 give 20 × 0.404686 ≈ 8.09.
                                                .TreeExpansionFactor = CDec(1 / CDec(tdRow.Item("MacroPlotSize")) / CDec(atdRow.Item("SubFrac"))) * 0.404686
                                            End If
                                        End If
                                        If (Not IsDBNull(tdRow.Item("SnagPlotSize")) And Not IsDBNull(atdRow.Item("SubFrac")) And CStr(atdRow.Item("Status")) = "D") Then
                                            If CDbl(tdRow.Item("SnagPlotSize")) > 0 And CDbl(atdRow.Item("SubFrac")) > 0 Then
                                                ' Snag records get the same 0.404686 scaling after
                                                ' dividing by SnagPlotSize.
                                                .TreeExpansionFactor = CDec(1 / CDec(tdRow.Item("SnagPlotSize")) / CDec(atdRow.Item("SubFrac"))) * 0.404686
                                            End If

                                        End If
                                    Else
                                        '  expansionfactor = 1/ macroplot size total / subfraction
                                        If (Not IsDBNull(tdRow.Item("MacroPlotSize")) And Not IsDBNull(atdRow.Item("SubFrac")) And CStr(atdRow.Item("Status")) <> "D") Then
                                            If (CDbl(tdRow.Item("MacroPlotSize")) > 0 And CDbl(atdRow.Item("SubFrac")) > 0) Then
                                                ' No extra multiplier here, because the shared total
                                                ' already holds this plot's size scaled by 2.47105.
                                                ' A stratum holding only this plot of 0.1 has a
                                                ' total of 0.247105, and with SubFrac 1 the factor
                                                ' is 1 / 0.247105 ≈ 4.047, matching the unstratified
                                                ' 10 × 0.404686.
                                                .TreeExpansionFactor = 1 / (smbMacroPlotHash.Item(StrataKey(summaryRow))) / CDec(atdRow.Item("SubFrac"))
                                            End If
                                        End If
                                        If (Not IsDBNull(tdRow.Item("SnagPlotSize")) And Not IsDBNull(atdRow.Item("SubFrac")) And CStr(atdRow.Item("Status")) = "D") Then
                                            If (CDbl(tdRow.Item("SnagPlotSize")) > 0 And CDbl(atdRow.Item("SubFrac")) > 0) Then
                                                ' The snag total was scaled the same way in the
                                                ' second pass, so the same reasoning holds for dead
                                                ' records.
                                                .TreeExpansionFactor = 1 / (smbSnagPlotHash.Item(StrataKey(summaryRow))) / CDec(atdRow.Item("SubFrac"))
                                            End If
                                        End If

                                    End If
                                    ' Status mapping is identical to the English tree block.
                                    If (CStr(atdRow.Item("Status")) = "H" Or CStr(atdRow.Item("Status")) = "U" Or CStr(atdRow.Item("Status")) = "S") Then
                                        .TreeStatus = CStr(atdRow.Item("Status"))
                                    ElseIf CStr(atdRow.Item("Status")) = "L" Then 'old data '455/99
                                        .TreeStatus = "H"
                                    ElseIf CStr(atdRow.Item("Status")) = "I" Then
                                        .TreeStatus = "S"
                                    Else
                                        .TreeStatus = "D"
                                    End If
                                Else
                                    .TreeStatus = "D"
                                End If

                                '202/98 Get the diameter from the digicorn value if we have it.
                                If Not IsDBNull(atdRow.Item(e_DRC)) And IsDBNull(atdRow.Item(e_DBH)) Then
                                    ' Used only when DBH is null. Here the DRC value goes into the
                                    ' log without first being multiplied by 2.54, then the result
                                    ' is divided by 2.54. A DRC of 5.08 gives about 1.50, and
                                    ' results under 0.1 are raised to 0.1.
                                    .Diameter = Math.Exp(-0.35031 + 1.03991 * Math.Log(CDec(atdRow.Item(e_DRC)))) / 2.54
                                    If .Diameter < 0.1 Then
                                        .Diameter = 0.1
                                    End If
                                ElseIf Not IsDBNull(atdRow.Item(e_DBH)) Then
                                    ' DBH is multiplied by 0.3937 to compare with the inch limits,
                                    ' so 25.4 becomes about 10.0.
                                    .Diameter = CDec(atdRow.Item(e_DBH)) * 0.3937D
                                End If
                                If Me.radbtn_LiveCrwnBHt.Checked Then
                                    If Not IsDBNull(atdRow.Item("LiCrBHt")) Then
                                        ' The rounding happens before scaling by 3.2808, so the
                                        ' stored value can carry more than four decimals. A height
                                        ' of 10 becomes 32.808.
                                        .CrownBaseHeight = Math.Round(CDbl(atdRow.Item("LiCrBHt")), 4) * 3.2808
                                    End If
                                Else
                                    If Not IsDBNull(atdRow.Item("CrFuBHt")) Then
                                        .CrownBaseHeight = Math.Round(CDbl(atdRow.Item("CrFuBHt")), 4) * 3.2808
                                    End If

                                End If
                                If Not IsDBNull(atdRow.Item("Ht")) Then
                                    ' Height uses the same 3.2808 factor as the crown base height,
                                    ' so the two stay in one unit.
                                    .TreeHeight = CDec(atdRow.Item("Ht")) * 3.2808
                                End If

                                '9/3/02 Crown class value comes for the database as a string lookup but DC can only handle the
                                'initial charcter in a comparison.  These values of course correspond to the old coded lookup.  
                                'Case values are mapped into the old character codes in the if statement below.
                                If Not IsDBNull(atdRow.Item("CrwnCl")) Then
                                    If CStr(atdRow.Item("CrwnCl")) = "D" Or CStr(atdRow.Item("CrwnCl")) = "C" Or CStr(atdRow.Item("CrwnCl")) = "I" Or CStr(atdRow.Item("CrwnCl")) = "S" Then
                                        .CrownClass = CStr(atdRow.Item("CrwnCl"))
                                    ElseIf CStr(atdRow.Item("CrwnCl")) = "O" Then
                                        .CrownClass = "C"
                                    ElseIf CStr(atdRow.Item("CrwnCl")) = "E" Then
                                        .CrownClass = "D"
                                    ElseIf CStr(atdRow.Item("CrwnCl")) = "SC" Then
                                        .CrownClass = "I"
                                    ElseIf CStr(atdRow.Item("CrwnCl")) = "X" Then
                                        .CrownClass = "N"
                                    End If
                                End If

                                ' Crown ratio and crown scorch percent are not scaled, while char
                                ' and scorch heights are multiplied by 3.2808 like the other
                                ' heights.
                                If Not IsDBNull(atdRow.Item("CrwnRto")) Then
                                    .CrownRatio = CDec(atdRow.Item("CrwnRto"))
                                End If
                                If Not IsDBNull(atdRow.Item("CharHt")) Then
                                    .BoleCharHeight = CDec(atdRow.Item("CharHt")) * 3.2808
                                End If

                                If Not IsDBNull(atdRow.Item("CrScPct")) Then
                                    ._CrownScorch_ = CDec(atdRow.Item("CrScPct"))
                                End If

                                If Not IsDBNull(atdRow.Item("ScorchHt")) Then
                                    .ScorchHeight = CDec(atdRow.Item("ScorchHt")) * 3.2808
                                End If
                                If Not IsDBNull(atdRow.Item("CKR")) Then
                                    'Need to do a lookup here if Fuels wants an attribute
                                    .CKR = CInt(atdRow.Item("CKR")) '(fdm_no_of_spp_bk_rat)
                                End If

                                ' Beetle damage and equation type follow the same rules as the
                                ' English trees.
                                .BeetleDamage = "No"
                                'This is not properly set yet
                                If Not IsDBNull(atdRow.Item("DamCd1")) Then
                                    If CStr(atdRow.Item("DamCd1")) = "10000" Or CStr(atdRow.Item("DamCd1")) = "INSE" Then
                                        .BeetleDamage = "Yes"
                                    End If
                                End If
                                If Not IsDBNull(atdRow.Item("DamCd2")) Then
                                    If CStr(atdRow.Item("DamCd2")) = "10000" Or CStr(atdRow.Item("DamCd2")) = "INSE" Then
                                        .BeetleDamage = "Yes"
                                    End If
                                End If
                                If Not IsDBNull(atdRow.Item("DamCd3")) Then
                                    If CStr(atdRow.Item("DamCd3")) = "10000" Or CStr(atdRow.Item("DamCd3")) = "INSE" Then
                                        .BeetleDamage = "Yes"
                                    End If
                                End If

                                If Not IsDBNull(atdRow.Item("CKR")) Then
                                    .EquationType = "CRCABE"
                                ElseIf Not IsDBNull(atdRow.Item("CharHt")) Then
                                    .EquationType = "BOLCHR"
                                Else
                                    .EquationType = "CRNSCH"

                                End If

                            End With

                            ' Need to see if the diameter is in range
                            If Not TreeRow.IsDiameterNull Then
                                ' Converted diameters are tested against the same inch limits. A
                                ' metric DBH of 12.7 becomes 5.0 and passes a 5 to 20 range.
                                If (TreeRow.Diameter >= minDBH And TreeRow.Diameter <= maxDBH) Then
                                    WorkingDataset.TreeList.AddTreeListRow(TreeRow)
                                Else
                                    'dont add for wrong diameter or dont translate
                                End If
                            End If

                        Next
                    Next
                Else
                    'The Method is not there in the database
                End If
                'end macroplot trees metric

                'begin macroplot shrubs metric
                If swdDataTable IsNot Nothing Then
                    ' Metric shrubs mirror the English shrub block, adding 0.404686 to the
                    ' unstratified factor and scaling sizes and heights.
                    For Each tdRow As DataRow In swdDataTable.GetSampleDataGivenSampleEvent(My.Application.CurrentPELTALINDataInstance.DataSet.SampleEvent.FindBySampleEvent_GUID(summaryRow.SampleEvent_GUID))
                        Dim attdatarows() As DataRow = swdDataTable.GetAttributeDataGivenSampleData(tdRow)
                        For Each atdRow As DataRow In attdatarows
                            TreeRow = WorkingDataset.TreeList.NewTreeListRow

                            With TreeRow
                                ' If there is no stratification we want the Stratumlevel_PU name to be the macroplot name.  
                                If stratification = True Then
                                    TreeRow.PlotId = summaryRow.Strata
                                Else
                                    TreeRow.PlotId = summaryRow.Macroplot
                                End If
                                If Not summaryRow.IsMonStatusNull Then
                                    TreeRow.MonStatus = summaryRow.MonStatus
                                End If

                                If Not summaryRow.IsMonStatusOrdNull Then
                                    .MonStatusOrder = summaryRow.MonStatusOrd
                                End If

                                If Not IsDBNull(atdRow.Item("Spp_GUID")) Then
                                    sppRec = My.Application.CurrentPELTALINDataInstance.DataSet.LocalSpecies.FindByLocalSpecies_GUID(atdRow.Item("Spp_GUID"))
                                    If sppRec Is Nothing Then
                                        .TreeSpecies = "None"
                                    Else
                                        .TreeSpecies = sppRec.LocalSpecies_Symbol
                                    End If
                                Else
                                    .TreeSpecies = "None"
                                End If

                                If stratification = False Then
                                    '  expansionfactor = 1/ macroplot size / subfraction
                                    If Not IsDBNull(tdRow.Item("MacroPlotSize")) And Not IsDBNull(atdRow.Item("SubFrac")) And Not IsDBNull(atdRow.Item("Count")) Then
                                        If CDbl(tdRow.Item("MacroPlotSize")) > 0 And CDbl(atdRow.Item("SubFrac")) > 0 Then
                                            ' MacroPlotSize 0.1, SubFrac 1 and Count 4 give 40 ×
                                            ' 0.404686 ≈ 16.19.
                                            .TreeExpansionFactor = CDec(1 / CDec(tdRow.Item("MacroPlotSize")) / CDec(atdRow.Item("SubFrac")) * CDec(atdRow.Item("Count"))) * 0.404686
                                        End If
                                    End If

                                Else
                                    '  expansionfactor = 1/ macroplot size total / subfraction
                                    If Not IsDBNull(tdRow.Item("MacroPlotSize")) And Not IsDBNull(atdRow.Item("SubFrac")) And Not IsDBNull(atdRow.Item("Count")) Then
                                        If CDbl(tdRow.Item("MacroPlotSize")) > 0 And CDbl(atdRow.Item("SubFrac")) > 0 Then
                                            ' Stratified metric shrubs divide by the shared shrub
                                            ' total, which already holds this plot's size scaled
                                            ' by 2.47105.
                                            .TreeExpansionFactor = 1 / (sseMacroPlotHash.Item(StrataKey(summaryRow))) / CDec(atdRow.Item("SubFrac")) * CDec(atdRow.Item("Count"))
                                        End If
                                    End If

                                End If

                                ' Status mapping as in the other blocks, not tied to the factor.
                                If Not IsDBNull(atdRow.Item("Status")) Then
                                    If CStr(atdRow.Item("Status")) = "H" Or CStr(atdRow.Item("Status")) = "U" Or CStr(atdRow.Item("Status")) = "S" Then
                                        .TreeStatus = CStr(atdRow.Item("Status"))
                                    ElseIf CStr(atdRow.Item("Status")) = "L" Then 'old data '455/99
                                        .TreeStatus = "H"
                                    ElseIf CStr(atdRow.Item("Status")) = "I" Then
                                        .TreeStatus = "S"
                                    Else
                                        .TreeStatus = "D"
                                    End If
                                Else
                                    .TreeStatus = "D"
                                End If

                                If Not IsDBNull(atdRow.Item("SizeClDia")) Then
                                    ' SizeClDia is multiplied by 0.3937 before the range test. A
                                    ' null value leaves Diameter null, and the row is dropped.
                                    .Diameter = CDec(atdRow.Item("SizeClDia")) * 0.3937D
                                End If
                                If Not IsDBNull(atdRow.Item("AvgHt")) Then
                                    .TreeHeight = CDec(atdRow.Item("AvgHt")) * 3.2808
                                End If

                                If Not IsDBNull(atdRow.Item("AvgHt")) And Not IsDBNull(atdRow.Item("AvgCrwnRto")) Then
                                    ' The base height is worked out in source units and then
                                    ' scaled. AvgHt 3 with a ratio of 40 gives (3 − 1.2) × 3.2808
                                    ' ≈ 5.91.
                                    .CrownBaseHeight = (CDec(atdRow.Item("AvgHt")) - (CDec(atdRow.Item("AvgHt")) * (CDec(atdRow.Item("AvgCrwnRto")) / 100))) * 3.2808
                                End If

                                ' The crown ratio is stored unscaled, as in every other block.
                                If Not IsDBNull(atdRow.Item("AvgCrwnRto")) Then
                                    .CrownRatio = CDec(atdRow.Item("AvgCrwnRto"))
                                End If


                                .BeetleDamage = "No"

                                .EquationType = "CRNSCH"

                            End With

                            ' Need to see if the diameter is in range
                            If Not TreeRow.IsDiameterNull Then
                                ' Same inclusive inch range test as the other tree and shrub
                                ' blocks.
                                If (TreeRow.Diameter >= minDBH And TreeRow.Diameter <= maxDBH) Then
                                    WorkingDataset.TreeList.AddTreeListRow(TreeRow)
                                Else
                                    'dont add for wrong diameter
                                    'dont translate
                                End If

                            End If
                        Next

                    Next
                Else 'no SHRUB DATA
                End If
                'end macroplot shrubs metric

                'seedlings metric
                If chkbox_FuelCalc_Seedlings.Checked Then
                    ' Metric seedlings need both the checkbox and the sae method. Their plot sizes
                    ' were always totalled.
                    If saeDataTable IsNot Nothing Then
                        For Each tdRow As DataRow In saeDataTable.GetSampleDataGivenSampleEvent(My.Application.CurrentPELTALINDataInstance.DataSet.SampleEvent.FindBySampleEvent_GUID(summaryRow.SampleEvent_GUID))
                            Dim attdatarows() As DataRow = saeDataTable.GetAttributeDataGivenSampleData(tdRow)
                            For Each atdRow As DataRow In attdatarows
                                TreeRow = WorkingDataset.TreeList.NewTreeListRow

                                With TreeRow
                                    ' If there is no stratification we want the Stratumlevel_PU name to be the macroplot name.  
                                    If stratification = True Then
                                        TreeRow.PlotId = summaryRow.Strata
                                    Else
                                        TreeRow.PlotId = summaryRow.Macroplot
                                    End If
                                    If Not summaryRow.IsMonStatusNull Then
                                        TreeRow.MonStatus = summaryRow.MonStatus
                                    End If

                                    If Not summaryRow.IsMonStatusOrdNull Then
                                        .MonStatusOrder = summaryRow.MonStatusOrd
                                    End If

                                    If Not IsDBNull(atdRow.Item("Spp_GUID")) Then
                                        sppRec = My.Application.CurrentPELTALINDataInstance.DataSet.LocalSpecies.FindByLocalSpecies_GUID(atdRow.Item("Spp_GUID"))
                                        If sppRec Is Nothing Then
                                            .TreeSpecies = "None"
                                        Else
                                            .TreeSpecies = sppRec.LocalSpecies_Symbol
                                        End If
                                    Else
                                        .TreeSpecies = "None"
                                    End If

                                    If stratification = False Then
                                        '  expansionfactor = 1/ microplot size / subfraction
                                        If Not IsDBNull(tdRow.Item("MicroPlotSize")) And Not IsDBNull(atdRow.Item("SubFrac")) And Not IsDBNull(atdRow.Item("Count")) Then
                                            If CDbl(tdRow.Item("MicroPlotSize")) > 0 And CDbl(atdRow.Item("SubFrac")) > 0 Then
                                                ' MicroPlotSize 0.01, SubFrac 1 and Count 3 give 300
                                                ' × 0.404686 ≈ 121.41.
                                                .TreeExpansionFactor = CDec(1 / CDec(tdRow.Item("MicroPlotSize")) / CDec(atdRow.Item("SubFrac")) * CDec(atdRow.Item("Count"))) * 0.404686
                                            End If
                                        End If

                                    Else
                                        '  expansionfactor = 1/ microplot size total / subfraction
                                        If Not IsDBNull(tdRow.Item("MicroPlotSize")) And Not IsDBNull(atdRow.Item("SubFrac")) And Not IsDBNull(atdRow.Item("Count")) Then
                                            If CDbl(tdRow.Item("MicroPlotSize")) > 0 And CDbl(atdRow.Item("SubFrac")) > 0 Then
                                                ' Stratified metric seedlings divide by the shared
                                                ' microplot total, with Count applied last.
                                                .TreeExpansionFactor = 1 / (sweMicroPlotHash.Item(StrataKey(summaryRow))) / CDec(atdRow.Item("SubFrac")) * CDec(atdRow.Item("Count"))
                                            End If
                                        End If

                                    End If
                                    ' Same status mapping as the other seedling block.
                                    If Not IsDBNull(atdRow.Item("Status")) Then
                                        If CStr(atdRow.Item("Status")) = "H" Or CStr(atdRow.Item("Status")) = "U" Or CStr(atdRow.Item("Status")) = "S" Then
                                            .TreeStatus = CStr(atdRow.Item("Status"))
                                        ElseIf CStr(atdRow.Item("Status")) = "L" Then 'old data '455/99
                                            .TreeStatus = "H"
                                        ElseIf CStr(atdRow.Item("Status")) = "I" Then
                                            .TreeStatus = "S"
                                        Else
                                            .TreeStatus = "D"
                                        End If
                                    Else
                                        .TreeStatus = "D"
                                    End If

                                    ' The fixed 0.1 diameter is not converted, so metric and
                                    ' English seedlings store the same value.
                                    .Diameter = 1 / 10

                                    If Not IsDBNull(atdRow.Item("SizeClHt")) Then
                                        ' SizeClHt is scaled by 3.2808, the same factor as the
                                        ' other metric heights.
                                        .TreeHeight = CDec(atdRow.Item("SizeClHt")) * 3.2808
                                    End If

                                    If Not IsDBNull(atdRow.Item("SizeClHt")) And Not IsDBNull(atdRow.Item("AvgCrwnRto")) Then
                                        ' DataRow.Item(String) falls back to a case-insensitive
                                        ' column match, so "SizeclHt" reads the same column as
                                        ' "SizeClHt". SizeClHt 2 with a ratio of 50 gives (2 − 1)
                                        ' × 3.2808 ≈ 3.28.
                                        .CrownBaseHeight = (CDec(atdRow.Item("SizeClHt")) - (CDec(atdRow.Item("SizeclHt")) * (CDec(atdRow.Item("AvgCrwnRto")) / 100))) * 3.2808
                                    End If

                                    If Not IsDBNull(atdRow.Item("AvgCrwnRto")) Then
                                        .CrownRatio = CDec(atdRow.Item("AvgCrwnRto"))
                                    End If
                                    .BeetleDamage = "No"
                                    .EquationType = "CRNSCH"

                                End With
                                ' As with the English seedlings, a row is kept only when a species
                                ' symbol was found.
                                If TreeRow.TreeSpecies <> "None" Then
                                    WorkingDataset.TreeList.AddTreeListRow(TreeRow)
                                End If

                            Next
                        Next
                    Else ' NO Micro Linear Woody Data
                    End If
                Else
                    ' Dont include seedlings
                End If
            Next

        Catch ex As Exception
            ' Called with False as the second argument. The Return ends the method with any rows
            ' already added left in TreeList.
            ExceptionHandling.LogExceptionInFunction(ex, False)
            Return
        End Try

    End Sub

    ''' <summary>
    ''' Builds the dictionary key for a summary row: the Strata text alone when MonStatus is null,
    ''' otherwise Strata followed directly by MonStatus. Stratum A with status 01Post gives
    ''' "A01Post", so the same stratum at different monitoring statuses is totalled apart. The
    ''' totalling pass and the row pass both call this, and their keys must match for the dictionary
    ''' lookups to succeed.
    ''' </summary>
    Private Function StrataKey(ByVal summaryRow As PELTALINSummaryDataSet.DataDefinitionRow) As String
        If summaryRow.IsMonStatusNull Then Return summaryRow.Strata
        Return summaryRow.Strata & summaryRow.MonStatus
    End Function

End Class
End Namespace
