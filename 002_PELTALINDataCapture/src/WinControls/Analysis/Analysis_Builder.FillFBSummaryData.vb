' Builds the fire behavior rows of a summary dataset from captured sample data, in two passes over
' the same sample events. Once the data definition table is filled, its rows name the sample
' events to read. Each pass looks up one protocol method by a fixed GUID and asks the data table
' factory for an adapter over that method and those events. It then walks sample rows and their
' attribute rows, adding one DataSum_FB row per attribute row with plot context from the
' definition row, FireID from the sample row and measurements from the attribute row. The second
' pass scales its values by the metre-to-foot, Celsius-to-Fahrenheit and kilometre-to-mile
' factors, and a final optional step converts every DataSum_FB row to metric.
#Region "Imports"
Option Strict On

Imports PELTALIN.ClassLibrary.WinControls
Imports PELTALIN.ClassLibrary.WinControls.DataBindingHelpers
Imports PELTALIN.ClassLibrary.WinControls.SortableFilterableTreeView

Imports PELTALIN.DataCapture.DataExtractionFunctions
Imports PELTALIN.DataCapture.Site_Functions

Imports PELTALIN.Utilities

Imports PELTALIN.ErrorModule.ExceptionHandling

Imports PELTALIN.ClassLibrary.DataGridView.DataGridViewAdvanceFilter
Imports PELTALIN.ClassLibrary.WinControls.SortableFilterableTreeView.NodeBuilder

Imports PELTALIN.DataAccessModule.PELTALINDataAccess.PELTALINDataSet
Imports PELTALIN.DataAccessModule.PELTALINDataAccess.PELTALINSummaryDataSet
Imports PELTALIN.DataAccessModule.PELTALINDataAccess
Imports PELTALIN.DataAccessModule.PELTALINDataAccess.PELTALINDataSet.SampleEventRow
Imports PELTALIN.DataAccessModule.ProtocolManagerDataAccess
Imports PELTALIN.DataAccessModule.ProtocolManagerDataAccess.PMDataSet

Imports PELTALIN.DataCapture.WinControls.Analysis.SummaryDataExtraction

Imports System.Data.SqlClient


#End Region

Namespace WinControls.Analysis

#Region "Builder Class Definition"

    Partial Public Class Analysis_Builder
        Inherits AbstractBuilderControl

#Region "Fire Behavior Fuel Moisture ExportData"

        ''' <summary>
        ''' Fills the summary dataset with Fire Behavior Fuel Moisture event data.
        ''' </summary>
        ''' <remarks></remarks>
        Private Sub FillFBSummaryData(ByRef WorkingDataset As PELTALINSummaryDataSet)

            ' Every step runs inside this one Try. A failure on any row stops the whole fill,
            ' including the later method pass and the metric step, and is only logged by the
            ' Catch.
            Try

                ' This must run first because the sample event list and both passes are driven
                ' only by the DataDefinition rows left in WorkingDataset. With no definition rows,
                ' neither pass adds anything, but the metric step still runs.
                FillDataDefinition(WorkingDataset)

                'Now that the data definition table is set up, 
                'Get the appropriate protocol and get tha data within by sample event

                Dim workingSampleEvents As List(Of SampleEventRow) = New List(Of SampleEventRow)

                ' One list entry is added per DataDefinition row, in table order. Two definition
                ' rows with the same SampleEvent_GUID put the same event into the list twice.
                For Each dataDefinitionRow As PELTALINSummaryDataSet.DataDefinitionRow In WorkingDataset.DataDefinition.Rows()

                    ' The lookup result is added exactly as returned, so an unmatched GUID
                    ' contributes Nothing to the list handed to the adapter factory.
                    workingSampleEvents.Add(My.Application.CurrentPELTALINDataInstance.DataSet.SampleEvent.FindBySampleEvent_GUID(dataDefinitionRow.SampleEvent_GUID))

                Next

                ' Both passes reuse this variable, and each reassigns it from its own GUID before
                ' testing it for Nothing.
                Dim workingMethod As PMDataSet.MethodRow

                'Get the appropriate protocol for the fire behavior version
                'Use Fire Behavior
                workingMethod = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.Method.FindByMethod_GUID(New Guid("861b7eb0-aa45-41d7-b861-ffb4ab1472f5"))

                ' If the protocol dataset has no method with this GUID, the first pass is skipped
                ' and control goes straight to the second lookup.
                If workingMethod IsNot Nothing Then

                    ' The adapter is built for this method and the whole event list, and the loops
                    ' below then query it one event at a time. Its queries return untyped
                    ' DataRows, so every column below is read by name and converted explicitly, as
                    ' Option Strict On requires.
                    Dim DataTableTableAdapter As DataTableTableAdapter = My.Application.CurrentPELTALINDataInstance.DataTableFactory.GetDataTableTableAdapter(My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance, workingMethod, workingSampleEvents, My.Application.CurrentPELTALINDataInstance)

                    ' Each definition row supplies the plot-level context that is copied into
                    ' every summary row produced for its sample event.
                    For Each dataDefRow As PELTALINSummaryDataSet.DataDefinitionRow In WorkingDataset.DataDefinition.Rows()

                        ' The event is found again from the GUID rather than taken from
                        ' workingSampleEvents. Each returned sample row supplies the FireID for
                        ' all rows built under it.
                        For Each workingRow As DataRow In DataTableTableAdapter.GetSampleDataGivenSampleEvent(My.Application.CurrentPELTALINDataInstance.DataSet.SampleEvent.FindBySampleEvent_GUID(dataDefRow.SampleEvent_GUID))

                            ' Each attribute row becomes exactly one DataSum_FB row. A sample with
                            ' three attribute rows therefore yields three summary rows that share
                            ' the same context and FireID.
                            For Each dataRow As DataRow In DataTableTableAdapter.GetAttributeDataGivenSampleData(workingRow)

                                ' NewDataSum_FBRow returns a detached row with the table's schema.
                                ' It joins the table only at AddDataSum_FBRow, after all its
                                ' fields are set.
                                Dim newSum_FBRow As PELTALINSummaryDataSet.DataSum_FBRow = WorkingDataset.DataSum_FB.NewDataSum_FBRow()

                                With newSum_FBRow

                                    ' Each context field is copied only when the definition row
                                    ' has a value. Otherwise the column is left unassigned, so
                                    ' later IsNull checks on the summary row still see it as
                                    ' empty.
                                    If Not dataDefRow.IsStrataNull Then newSum_FBRow.Strata = dataDefRow.Strata

                                    If Not dataDefRow.IsPlotCountNull Then newSum_FBRow.PlotCount = dataDefRow.PlotCount

                                    If Not dataDefRow.IsRegUnitNull Then newSum_FBRow.RegUnit = dataDefRow.RegUnit

                                    If Not dataDefRow.IsProjUnitNull Then newSum_FBRow.ProjUnit = dataDefRow.ProjUnit

                                    If Not dataDefRow.IsMacroplotNull Then newSum_FBRow.Macroplot = dataDefRow.Macroplot

                                    If Not dataDefRow.IsMonStatusNull Then newSum_FBRow.MonStatus = dataDefRow.MonStatus

                                    If Not dataDefRow.IsMonStatusOrdNull Then newSum_FBRow.MonStatusOrd = dataDefRow.MonStatusOrd

                                    'Does fireID need to be under sample data too? 
                                    If Not (IsDBNull(workingRow("FireID"))) Then newSum_FBRow.FireID = CStr(workingRow("FireID"))

                                    'sample data begin 

                                    If Not IsDBNull(dataRow("FDate")) Then newSum_FBRow.FDate = CDate(dataRow("FDate"))

                                    ' FTime is kept as text and is not combined with FDate.
                                    If Not IsDBNull(dataRow("FTime")) Then newSum_FBRow.FTime = CStr(dataRow("FTime"))

                                    If Not IsDBNull(dataRow("FName")) Then newSum_FBRow.FName = CStr(dataRow("FName"))

                                    If Not IsDBNull(dataRow("RefId")) Then newSum_FBRow.RefId = CStr(dataRow("RefId"))

                                    If Not IsDBNull(dataRow("LocDesc")) Then newSum_FBRow.LocDesc = CStr(dataRow("LocDesc"))

                                    ' CDbl throws InvalidCastException on a value it cannot
                                    ' convert, such as non-numeric text. That ends the fill
                                    ' through the Catch.
                                    If Not IsDBNull(dataRow("Lat")) Then newSum_FBRow.Lat = CDbl(dataRow("Lat"))

                                    ' Long is a Visual Basic keyword, so the typed row exposes
                                    ' this column as _Long.
                                    If Not IsDBNull(dataRow("Long")) Then newSum_FBRow._Long = CDbl(dataRow("Long"))

                                    If Not IsDBNull(dataRow("UTMNorth")) Then newSum_FBRow.UTMNorth = CDbl(dataRow("UTMNorth"))

                                    If Not IsDBNull(dataRow("UTMEast")) Then newSum_FBRow.UTMEast = CDbl(dataRow("UTMEast"))

                                    If Not IsDBNull(dataRow("Datum")) Then newSum_FBRow.Datum = CStr(dataRow("Datum"))

                                    If Not IsDBNull(dataRow("UTMZone")) Then newSum_FBRow.UTMZone = CStr(dataRow("UTMZone"))

                                    If Not IsDBNull(dataRow("GPSErr")) Then newSum_FBRow.GPSErr = CDbl(dataRow("GPSErr"))

                                    If Not IsDBNull(dataRow("GPSErrUnits")) Then newSum_FBRow.GPSErrUnits = CStr(dataRow("GPSErrUnits"))

                                    ' CInt rounds a fractional value half to even, so 2.5 becomes
                                    ' 2 and 3.5 becomes 4.
                                    If Not IsDBNull(dataRow("FBFM")) Then newSum_FBRow.FBFM = CInt(dataRow("FBFM"))

                                    If Not IsDBNull(dataRow("FBFMCode")) Then newSum_FBRow.FBFMCode = CStr(dataRow("FBFMCode"))

                                    If Not IsDBNull(dataRow("PrimFireCarr")) Then newSum_FBRow.PrimFireCarr = CStr(dataRow("PrimFireCarr"))

                                    If Not IsDBNull(dataRow("FuelCont")) Then newSum_FBRow.FuelCont = CStr(dataRow("FuelCont"))

                                    If Not IsDBNull(dataRow("Slope")) Then newSum_FBRow.Slope = CDbl(dataRow("Slope"))

                                    If Not IsDBNull(dataRow("Aspect")) Then newSum_FBRow.Aspect = CDbl(dataRow("Aspect"))

                                    ' This pass copies elevation unscaled, but the metric step
                                    ' later multiplies it by 0.3048 like the second pass's values.
                                    If Not IsDBNull(dataRow("Elev")) Then newSum_FBRow.Elev = CDbl(dataRow("Elev"))

                                    If Not IsDBNull(dataRow("CanCov")) Then newSum_FBRow.CanCov = CDbl(dataRow("CanCov"))

                                    If Not IsDBNull(dataRow("DaysRain")) Then newSum_FBRow.DaysRain = CInt(dataRow("DaysRain"))

                                    If Not IsDBNull(dataRow("POI")) Then newSum_FBRow.POI = CInt(dataRow("POI"))

                                    ' The temperatures here are copied unscaled, while the metric
                                    ' step later applies (x - 32) * 5 / 9 to them. A stored 20
                                    ' therefore becomes -6.67 when metric is selected.
                                    If Not IsDBNull(dataRow("DryBulb")) Then newSum_FBRow.DryBulb = CDbl(dataRow("DryBulb"))

                                    If Not IsDBNull(dataRow("WetBulb")) Then newSum_FBRow.WetBulb = CDbl(dataRow("WetBulb"))

                                    If Not IsDBNull(dataRow("DewPoint")) Then newSum_FBRow.DewPoint = CDbl(dataRow("DewPoint"))

                                    If Not IsDBNull(dataRow("RH")) Then newSum_FBRow.RH = CDbl(dataRow("RH"))

                                    If Not IsDBNull(dataRow("WindDir")) Then newSum_FBRow.WindDir = CDbl(dataRow("WindDir"))

                                    ' Wind and gust speeds are copied unscaled here, while the
                                    ' metric step later multiplies both by 1.609344.
                                    If Not IsDBNull(dataRow("WindSp")) Then newSum_FBRow.WindSp = CDbl(dataRow("WindSp"))

                                    If Not IsDBNull(dataRow("GustSp")) Then newSum_FBRow.GustSp = CDbl(dataRow("GustSp"))

                                    If Not IsDBNull(dataRow("StabIdx")) Then newSum_FBRow.StabIdx = CStr(dataRow("StabIdx"))

                                    If Not IsDBNull(dataRow("Cloud")) Then newSum_FBRow.Cloud = CDbl(dataRow("Cloud"))

                                    If Not IsDBNull(dataRow("FFShad")) Then newSum_FBRow.FFShad = CStr(dataRow("FFShad"))

                                    ' The fuel moisture values W1Hr through Moss are copied
                                    ' unchanged in both passes and are never touched by the metric
                                    ' step.
                                    If Not IsDBNull(dataRow("W1Hr")) Then newSum_FBRow.W1Hr = CDbl(dataRow("W1Hr"))

                                    If Not IsDBNull(dataRow("W10Hr")) Then newSum_FBRow.W10Hr = CDbl(dataRow("W10Hr"))

                                    If Not IsDBNull(dataRow("W100Hr")) Then newSum_FBRow.W100Hr = CDbl(dataRow("W100Hr"))

                                    If Not IsDBNull(dataRow("W1000HrSnd")) Then newSum_FBRow.W1000HrSnd = CDbl(dataRow("W1000HrSnd"))

                                    If Not IsDBNull(dataRow("W1000HrRot")) Then newSum_FBRow.W1000HrRot = CDbl(dataRow("W1000HrRot"))

                                    If Not IsDBNull(dataRow("Litter")) Then newSum_FBRow.Litter = CDbl(dataRow("Litter"))

                                    If Not IsDBNull(dataRow("Duff")) Then newSum_FBRow.Duff = CDbl(dataRow("Duff"))

                                    If Not IsDBNull(dataRow("Soil")) Then newSum_FBRow.Soil = CDbl(dataRow("Soil"))

                                    If Not IsDBNull(dataRow("Moss")) Then newSum_FBRow.Moss = CDbl(dataRow("Moss"))

                                    If Not IsDBNull(dataRow("FireType")) Then newSum_FBRow.FireType = CStr(dataRow("FireType"))

                                    If Not IsDBNull(dataRow("FireAct")) Then newSum_FBRow.FireAct = CStr(dataRow("FireAct"))

                                    ' The source column names here and below (Srate, Flength)
                                    ' differ in case from the typed properties (SRate, FLength).
                                    ' Reading a DataRow by name still matches them, because the
                                    ' lookup falls back to a case-insensitive match.
                                    If Not IsDBNull(dataRow("Srate")) Then newSum_FBRow.SRate = CDbl(dataRow("Srate"))

                                    If Not IsDBNull(dataRow("FireSprAz")) Then newSum_FBRow.FireSprAz = CDbl(dataRow("FireSprAz"))

                                    If Not IsDBNull(dataRow("Flength")) Then newSum_FBRow.FLength = CDbl(dataRow("Flength"))

                                    If Not IsDBNull(dataRow("FlameHt")) Then newSum_FBRow.FlameHt = CDbl(dataRow("FlameHt"))

                                    If Not IsDBNull(dataRow("FDepth")) Then newSum_FBRow.FDepth = CDbl(dataRow("FDepth"))

                                    If Not IsDBNull(dataRow("Spot")) Then newSum_FBRow.Spot = CStr(dataRow("Spot"))

                                    If Not IsDBNull(dataRow("SpotMin")) Then newSum_FBRow.SpotMin = CDbl(dataRow("SpotMin"))

                                    If Not IsDBNull(dataRow("SpotMax")) Then newSum_FBRow.SpotMax = CDbl(dataRow("SpotMax"))

                                    If Not IsDBNull(dataRow("Plume")) Then newSum_FBRow.Plume = CStr(dataRow("Plume"))

                                    If Not IsDBNull(dataRow("PlumeHt")) Then newSum_FBRow.PlumeHt = CDbl(dataRow("PlumeHt"))

                                    If Not IsDBNull(dataRow("PlumeAz")) Then newSum_FBRow.PlumeAz = CDbl(dataRow("PlumeAz"))

                                    ' The free-text Comment and the UV1 to UV3 fields are copied
                                    ' as strings with no conversion in either pass.
                                    If Not IsDBNull(dataRow("Comment")) Then newSum_FBRow.Comment = CStr(dataRow("Comment"))

                                    If Not IsDBNull(dataRow("UV1")) Then newSum_FBRow.UV1 = CStr(dataRow("UV1"))

                                    If Not IsDBNull(dataRow("UV2")) Then newSum_FBRow.UV2 = CStr(dataRow("UV2"))

                                    If Not IsDBNull(dataRow("UV3")) Then newSum_FBRow.UV3 = CStr(dataRow("UV3"))

                                End With

                                ' Rows are added inside the innermost loop. If a later cast
                                ' throws, the rows already added for earlier events stay in the
                                ' table.
                                WorkingDataset.DataSum_FB.AddDataSum_FBRow(newSum_FBRow)

                            Next ' End datatable 

                        Next 'End sample row 

                    Next 'End datadefinition row 

                Else
                End If

                'Use Fire Behavior - Fuel Moisture
                workingMethod = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.Method.FindByMethod_GUID(New Guid("03f28654-9001-4e77-98b4-547424089a58"))

                ' This lookup runs whether or not the first pass ran. Its rows are appended after
                ' the first pass's rows and are not merged with them, even for the same sample
                ' event.
                If workingMethod IsNot Nothing Then

                    ' A separate adapter for the second method, built over the same sample event
                    ' list.
                    Dim DataTableTableAdapter As DataTableTableAdapter = My.Application.CurrentPELTALINDataInstance.DataTableFactory.GetDataTableTableAdapter(My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance, workingMethod, workingSampleEvents, My.Application.CurrentPELTALINDataInstance)

                    For Each dataDefRow As PELTALINSummaryDataSet.DataDefinitionRow In WorkingDataset.DataDefinition.Rows()

                        ' The traversal mirrors the first pass: definition row, then sample rows
                        ' for its event, then attribute rows for each sample.
                        For Each workingRow As DataRow In DataTableTableAdapter.GetSampleDataGivenSampleEvent(My.Application.CurrentPELTALINDataInstance.DataSet.SampleEvent.FindBySampleEvent_GUID(dataDefRow.SampleEvent_GUID))

                            For Each dataRow As DataRow In DataTableTableAdapter.GetAttributeDataGivenSampleData(workingRow)

                                ' Again one detached row per attribute row, filled completely
                                ' before it is added.
                                Dim newSum_FBRow As PELTALINSummaryDataSet.DataSum_FBRow = WorkingDataset.DataSum_FB.NewDataSum_FBRow()

                                With newSum_FBRow

                                    ' The context copy is identical to the first pass. The two
                                    ' passes differ only in the unit factors applied to the
                                    ' measurements.
                                    If Not dataDefRow.IsStrataNull Then newSum_FBRow.Strata = dataDefRow.Strata

                                    If Not dataDefRow.IsPlotCountNull Then newSum_FBRow.PlotCount = dataDefRow.PlotCount

                                    If Not dataDefRow.IsRegUnitNull Then newSum_FBRow.RegUnit = dataDefRow.RegUnit

                                    If Not dataDefRow.IsProjUnitNull Then newSum_FBRow.ProjUnit = dataDefRow.ProjUnit

                                    If Not dataDefRow.IsMacroplotNull Then newSum_FBRow.Macroplot = dataDefRow.Macroplot

                                    If Not dataDefRow.IsMonStatusNull Then newSum_FBRow.MonStatus = dataDefRow.MonStatus

                                    If Not dataDefRow.IsMonStatusOrdNull Then newSum_FBRow.MonStatusOrd = dataDefRow.MonStatusOrd

                                    'Does fireID need to be under sample data too? 
                                    If Not (IsDBNull(workingRow("FireID"))) Then newSum_FBRow.FireID = CStr(workingRow("FireID"))

                                    'sample data begin
                                    If Not IsDBNull(dataRow("FDate")) Then newSum_FBRow.FDate = CDate(dataRow("FDate"))

                                    ' The fields from FTime through Aspect are copied exactly as
                                    ' in the first pass, with no scaling.
                                    If Not IsDBNull(dataRow("FTime")) Then newSum_FBRow.FTime = CStr(dataRow("FTime"))

                                    If Not IsDBNull(dataRow("FName")) Then newSum_FBRow.FName = CStr(dataRow("FName"))

                                    If Not IsDBNull(dataRow("RefId")) Then newSum_FBRow.RefId = CStr(dataRow("RefId"))

                                    If Not IsDBNull(dataRow("LocDesc")) Then newSum_FBRow.LocDesc = CStr(dataRow("LocDesc"))

                                    If Not IsDBNull(dataRow("Lat")) Then newSum_FBRow.Lat = CDbl(dataRow("Lat"))

                                    ' The same _Long mapping as in the first pass.
                                    If Not IsDBNull(dataRow("Long")) Then newSum_FBRow._Long = CDbl(dataRow("Long"))

                                    If Not IsDBNull(dataRow("UTMNorth")) Then newSum_FBRow.UTMNorth = CDbl(dataRow("UTMNorth"))

                                    If Not IsDBNull(dataRow("UTMEast")) Then newSum_FBRow.UTMEast = CDbl(dataRow("UTMEast"))

                                    If Not IsDBNull(dataRow("Datum")) Then newSum_FBRow.Datum = CStr(dataRow("Datum"))

                                    If Not IsDBNull(dataRow("UTMZone")) Then newSum_FBRow.UTMZone = CStr(dataRow("UTMZone"))

                                    If Not IsDBNull(dataRow("GPSErr")) Then newSum_FBRow.GPSErr = CDbl(dataRow("GPSErr"))

                                    If Not IsDBNull(dataRow("GPSErrUnits")) Then newSum_FBRow.GPSErrUnits = CStr(dataRow("GPSErrUnits"))

                                    If Not IsDBNull(dataRow("FBFM")) Then newSum_FBRow.FBFM = CInt(dataRow("FBFM"))

                                    If Not IsDBNull(dataRow("FBFMCode")) Then newSum_FBRow.FBFMCode = CStr(dataRow("FBFMCode"))

                                    If Not IsDBNull(dataRow("PrimFireCarr")) Then newSum_FBRow.PrimFireCarr = CStr(dataRow("PrimFireCarr"))

                                    If Not IsDBNull(dataRow("FuelCont")) Then newSum_FBRow.FuelCont = CStr(dataRow("FuelCont"))

                                    If Not IsDBNull(dataRow("Slope")) Then newSum_FBRow.Slope = CDbl(dataRow("Slope"))

                                    If Not IsDBNull(dataRow("Aspect")) Then newSum_FBRow.Aspect = CDbl(dataRow("Aspect"))

                                    'Convert elevation
                                    If Not IsDBNull(dataRow("Elev")) Then newSum_FBRow.Elev = CDbl(dataRow("Elev")) * 3.2808399

                                    ' Canopy cover, like slope and aspect, passes through
                                    ' unchanged here and in the metric step.
                                    If Not IsDBNull(dataRow("CanCov")) Then newSum_FBRow.CanCov = CDbl(dataRow("CanCov"))

                                    If Not IsDBNull(dataRow("DaysRain")) Then newSum_FBRow.DaysRain = CInt(dataRow("DaysRain"))

                                    ' POI and DaysRain go through CInt, so a value of 4.5 is
                                    ' stored as 4.
                                    If Not IsDBNull(dataRow("POI")) Then newSum_FBRow.POI = CInt(dataRow("POI"))

                                    'Convert temperature
                                    If Not IsDBNull(dataRow("DryBulb")) Then newSum_FBRow.DryBulb = CDbl(dataRow("DryBulb")) * 9 / 5 + 32

                                    'Convert temperature
                                    If Not IsDBNull(dataRow("WetBulb")) Then newSum_FBRow.WetBulb = CDbl(dataRow("WetBulb")) * 9 / 5 + 32

                                    ' Dew point uses the same Celsius-to-Fahrenheit formula as the
                                    ' bulb temperatures: 10 becomes 10 * 9 / 5 + 32 = 50.
                                    If Not IsDBNull(dataRow("DewPoint")) Then newSum_FBRow.DewPoint = CDbl(dataRow("DewPoint")) * 9 / 5 + 32

                                    ' Relative humidity and wind direction are unitless or
                                    ' angular, so they are copied without conversion.
                                    If Not IsDBNull(dataRow("RH")) Then newSum_FBRow.RH = CDbl(dataRow("RH"))

                                    If Not IsDBNull(dataRow("WindDir")) Then newSum_FBRow.WindDir = CDbl(dataRow("WindDir"))

                                    ' 0.621371192 is miles per kilometre, so a wind speed of 20
                                    ' becomes about 12.43.
                                    If Not IsDBNull(dataRow("WindSp")) Then newSum_FBRow.WindSp = CDbl(dataRow("WindSp")) * 0.621371192

                                    ' Gust speed takes the same factor as wind speed, and the
                                    ' metric step reverses both with 1.609344.
                                    If Not IsDBNull(dataRow("GustSp")) Then newSum_FBRow.GustSp = CDbl(dataRow("GustSp")) * 0.621371192

                                    ' Stability index, cloud cover and fine fuel shading are
                                    ' copied as captured.
                                    If Not IsDBNull(dataRow("StabIdx")) Then newSum_FBRow.StabIdx = CStr(dataRow("StabIdx"))

                                    If Not IsDBNull(dataRow("Cloud")) Then newSum_FBRow.Cloud = CDbl(dataRow("Cloud"))

                                    If Not IsDBNull(dataRow("FFShad")) Then newSum_FBRow.FFShad = CStr(dataRow("FFShad"))

                                    If Not IsDBNull(dataRow("W1Hr")) Then newSum_FBRow.W1Hr = CDbl(dataRow("W1Hr"))

                                    If Not IsDBNull(dataRow("W10Hr")) Then newSum_FBRow.W10Hr = CDbl(dataRow("W10Hr"))

                                    If Not IsDBNull(dataRow("W100Hr")) Then newSum_FBRow.W100Hr = CDbl(dataRow("W100Hr"))

                                    If Not IsDBNull(dataRow("W1000HrSnd")) Then newSum_FBRow.W1000HrSnd = CDbl(dataRow("W1000HrSnd"))

                                    If Not IsDBNull(dataRow("W1000HrRot")) Then newSum_FBRow.W1000HrRot = CDbl(dataRow("W1000HrRot"))

                                    If Not IsDBNull(dataRow("Litter")) Then newSum_FBRow.Litter = CDbl(dataRow("Litter"))

                                    If Not IsDBNull(dataRow("Duff")) Then newSum_FBRow.Duff = CDbl(dataRow("Duff"))

                                    If Not IsDBNull(dataRow("Soil")) Then newSum_FBRow.Soil = CDbl(dataRow("Soil"))

                                    If Not IsDBNull(dataRow("Moss")) Then newSum_FBRow.Moss = CDbl(dataRow("Moss"))

                                    If Not IsDBNull(dataRow("FireType")) Then newSum_FBRow.FireType = CStr(dataRow("FireType"))

                                    If Not IsDBNull(dataRow("FireAct")) Then newSum_FBRow.FireAct = CStr(dataRow("FireAct"))

                                    'Convert distance
                                    If Not IsDBNull(dataRow("Srate")) Then newSum_FBRow.SRate = CDbl(dataRow("Srate")) * 3.2808399

                                    ' Azimuths stay unscaled. Only the length fields (rate of
                                    ' spread, flame length, flame height, flame depth, spotting
                                    ' distances, plume height) are multiplied by 3.2808399 feet
                                    ' per metre.
                                    If Not IsDBNull(dataRow("FireSprAz")) Then newSum_FBRow.FireSprAz = CDbl(dataRow("FireSprAz"))

                                    'Convert distance
                                    If Not IsDBNull(dataRow("Flength")) Then newSum_FBRow.FLength = CDbl(dataRow("Flength")) * 3.2808399

                                    'Convert distance
                                    If Not IsDBNull(dataRow("FlameHt")) Then newSum_FBRow.FlameHt = CDbl(dataRow("FlameHt")) * 3.2808399

                                    'Convert distance
                                    If Not IsDBNull(dataRow("FDepth")) Then newSum_FBRow.FDepth = CDbl(dataRow("FDepth")) * 3.2808399

                                    ' Spot is text and is copied as is, while the numeric SpotMin
                                    ' and SpotMax beside it are scaled.
                                    If Not IsDBNull(dataRow("Spot")) Then newSum_FBRow.Spot = CStr(dataRow("Spot"))

                                    'Convert distance
                                    If Not IsDBNull(dataRow("SpotMin")) Then newSum_FBRow.SpotMin = CDbl(dataRow("SpotMin")) * 3.2808399

                                    'Convert distance
                                    If Not IsDBNull(dataRow("SpotMax")) Then newSum_FBRow.SpotMax = CDbl(dataRow("SpotMax")) * 3.2808399

                                    ' Plume is text and is copied unchanged.
                                    If Not IsDBNull(dataRow("Plume")) Then newSum_FBRow.Plume = CStr(dataRow("Plume"))

                                    'Convert distance
                                    If Not IsDBNull(dataRow("PlumeHt")) Then newSum_FBRow.PlumeHt = CDbl(dataRow("PlumeHt")) * 3.2808399

                                    ' Plume azimuth is an angle and receives no factor.
                                    If Not IsDBNull(dataRow("PlumeAz")) Then newSum_FBRow.PlumeAz = CDbl(dataRow("PlumeAz"))

                                    ' The text fields at the end are copied the same way as in the
                                    ' first pass.
                                    If Not IsDBNull(dataRow("Comment")) Then newSum_FBRow.Comment = CStr(dataRow("Comment"))

                                    If Not IsDBNull(dataRow("UV1")) Then newSum_FBRow.UV1 = CStr(dataRow("UV1"))

                                    If Not IsDBNull(dataRow("UV2")) Then newSum_FBRow.UV2 = CStr(dataRow("UV2"))

                                    If Not IsDBNull(dataRow("UV3")) Then newSum_FBRow.UV3 = CStr(dataRow("UV3"))

                                End With

                                ' The row is appended to the same DataSum_FB table that the first
                                ' pass filled, after all earlier rows.
                                WorkingDataset.DataSum_FB.AddDataSum_FBRow(newSum_FBRow)

                            Next

                        Next

                    Next

                Else
                End If

                ' The metric step runs after both passes, whichever methods were found. It
                ' converts every row in DataSum_FB, including those added by the fire
                ' behavior pass.
                If Me.radMetric.Checked Then

                    ' This loop covers every row in DataSum_FB, including any already there before
                    ' this call. For a second-pass row, an elevation of 100 became 328.08399 and
                    ' now becomes 328.08399 * 0.3048 ≈ 100.00000015, so metric output matches the
                    ' captured values apart from floating-point rounding.
                    For Each FBRow As PELTALINSummaryDataSet.DataSum_FBRow In WorkingDataset.DataSum_FB

                        'Convert English to Metric
                        If Not FBRow.IsElevNull Then FBRow.Elev = FBRow.Elev * 0.3048

                        ' The parentheses make the subtraction happen before the scaling: 68
                        ' becomes (68 - 32) * 5 / 9 = 20, reversing the second pass exactly.
                        If Not FBRow.IsDryBulbNull Then FBRow.DryBulb = ((FBRow.DryBulb - 32) * 5) / 9

                        If Not FBRow.IsWetBulbNull Then FBRow.WetBulb = ((FBRow.WetBulb - 32) * 5) / 9

                        If Not FBRow.IsDewPointNull Then FBRow.DewPoint = ((FBRow.DewPoint - 32) * 5) / 9

                        ' 1.609344 is kilometres per mile, so 12.4274 becomes about 20 again.
                        If Not FBRow.IsWindSpNull Then FBRow.WindSp = FBRow.WindSp * 1.609344

                        If Not FBRow.IsGustSpNull Then FBRow.GustSp = FBRow.GustSp * 1.609344

                        ' The metric step converts only the fields the second pass scaled.
                        ' Azimuths, humidity, cover, slope and moisture values stay as stored.
                        If Not FBRow.IsSRateNull Then FBRow.SRate = FBRow.SRate * 0.3048

                        If Not FBRow.IsFLengthNull Then FBRow.FLength = FBRow.FLength * 0.3048

                        If Not FBRow.IsFlameHtNull Then FBRow.FlameHt = FBRow.FlameHt * 0.3048

                        If Not FBRow.IsFDepthNull Then FBRow.FDepth = FBRow.FDepth * 0.3048

                        If Not FBRow.IsSpotMinNull Then FBRow.SpotMin = FBRow.SpotMin * 0.3048

                        If Not FBRow.IsSpotMaxNull Then FBRow.SpotMax = FBRow.SpotMax * 0.3048

                        ' After this last field, each row carries metric units for every converted
                        ' column, and the loop moves on to the next row in table order.
                        If Not FBRow.IsPlumeHtNull Then FBRow.PlumeHt = FBRow.PlumeHt * 0.3048

                    Next

                End If


            Catch ex As Exception

                ' The exception is logged and not rethrown, so the caller cannot tell a partial
                ' fill from a complete one. WorkingDataset keeps every row added before the
                ' failure.
                LogExceptionInFunction(ex, False)

            End Try

        End Sub

#End Region

    End Class

#End Region

End Namespace
