#Region "Imports Statements"
Imports PELTALIN.DataAccessModule
Imports PELTALIN.DataAccessModule.PELTALINDataAccess
Imports PELTALIN.ClassLibrary.Utilities.ControlsHelper
Imports PELTALIN.ErrorModule.ExceptionHandling
Imports PELTALIN.ClassLibrary.Utilities.FileIOHelper
Imports SampleBuild = PELTALIN.DataAccessModule.PELTALINDataAccess.PELTALINDataSet.SampleBuildDataTable
Imports SampleData = PELTALIN.DataAccessModule.PELTALINDataAccess.PELTALINDataSet.SampleDataDataTable
Imports SampleEvent = PELTALIN.DataAccessModule.PELTALINDataAccess.PELTALINDataSet.SampleEventRow
Imports PELTALIN.ClassLibrary.Utilities.PELTALINNumeric
Imports System.Windows
Imports DM = PELTALIN.DataAccessModule
Imports PM = PELTALIN.DataAccessModule.ProtocolManagerDataAccess
Imports PELTALIN.DataCapture.WinControls
Imports System.Windows.Forms
Imports System.Math
Imports PELTALIN.ClassLibrary.Utilities.ENums
Imports PELTALIN.ClassLibrary.Utilities
Imports PELTALIN.DataAccessModule.ProtocolManagerDataAccess

#End Region


Namespace WinControls.Analysis

    Partial Public Class Analysis_Builder
        Inherits PELTALIN.ClassLibrary.WinControls.AbstractBuilderControl


#Region "CBI_DataTable Routines"
        ''' <summary>
        ''' Builds one CBI_Data row for each DataDefinition row in WorkingDataset. The row is added
        ''' only when at least one of the seven CBI methods returned sample data for that visit. Any
        ''' exception is logged and ends the whole run. Rows already added stay in CBI_Data, so the
        ''' table can be left partial.
        ''' </summary>
        Private Sub FillCBI_DataTable(ByRef WorkingDataset As PELTALINDataAccess.PELTALINSummaryDataSet)


            'This subroutine captures the CBI information for the PELTALIN project

            Try

                ' One adapter variable is shared, and each section replaces it before use.
                Dim spDataAdapter As PELTALINDataAccess.DataTableTableAdapter
                ' Holds the protocol method for the section being read. Each section reassigns it
                ' from FindByMethod_GUID, which returns Nothing when the protocol's Method table
                ' has no row with that key. No section can therefore run on the method left over
                ' from the section before it.
                Dim spMethod As PMDataSet.MethodRow
                ' Filled once per call and only read after that. It holds one entry per
                ' DataDefinition row, in the same order, so an event GUID listed on two definition
                ' rows appears twice.
                Dim sesList As New List(Of PELTALINDataAccess.PELTALINDataSet.SampleEventRow)

                ' The full event list is built before the main loop because every table adapter
                ' below is created with all events in sesList, not only the visit being read.
                For Each r As PELTALINSummaryDataSet.DataDefinitionRow In WorkingDataset.DataDefinition.Rows
                    ' FindBySampleEvent_GUID searches the current instance's SampleEvent table by
                    ' primary key. A GUID with no match returns Nothing, and that Nothing is added
                    ' to sesList as it is.
                    sesList.Add(My.Application.CurrentPELTALINDataInstance.DataSet.SampleEvent.FindBySampleEvent_GUID(r.SampleEvent_GUID))

                Next

                ' CBI_Data rows follow DataDefinition order, with skipped visits left out.
                For Each EVR As PELTALINSummaryDataSet.DataDefinitionRow In WorkingDataset.DataDefinition.Rows

                    ' Each flag is set by exactly one section: CBI_RowAvail by plot information,
                    ' pfWoodCov_RowAvail by substrate, pfScorLichFerm_RowAvail by herbs,
                    ' midScorch_RowAvail by tall shrubs, midCanopyMort_RowAvail by intermediate
                    ' trees, overallInfo_RowAvail by large trees and Summary_RowAvail by the
                    ' overall section.
                    Dim CBI_RowAvail As Boolean = False
                    ' These are declared with an initializer inside the loop, like the flag above,
                    ' so every visit starts with all seven False and nothing carries over from the
                    ' previous visit.
                    Dim pfWoodCov_RowAvail As Boolean = False
                    Dim pfScorLichFerm_RowAvail As Boolean = False
                    Dim midScorch_RowAvail As Boolean = False
                    Dim midCanopyMort_RowAvail As Boolean = False
                    Dim overallInfo_RowAvail As Boolean = False
                    ' Only the final keep-or-drop test reads these flags. No section looks at
                    ' another section's flag, so their values never change what gets copied into
                    ' the row.
                    Dim Summary_RowAvail As Boolean = False


                    ' Declared inside the loop, so each visit gets its own row. When a visit is
                    ' skipped, its detached row is never referenced again once the next iteration
                    ' replaces it.
                    Dim newCBI_Data As PELTALINSummaryDataSet.CBI_DataRow
                    ' NewCBI_DataRow gives a detached row. It joins CBI_Data only at
                    ' AddCBI_DataRow, so a visit that is skipped or that fails midway leaves
                    ' nothing in the table.
                    newCBI_Data = WorkingDataset.CBI_Data.NewCBI_DataRow
                    ' Every assignment in this block names newCBI_Data in full, so none of them
                    ' rely on the With. The header columns set here are not written by any later
                    ' section.
                    With newCBI_Data
                        ' Typed row getters throw StrongTypingException on a null column, so each
                        ' source column is tested before it is copied. A null source leaves the
                        ' target column unset.
                        If Not EVR.IsStrataNull Then
                            ' Example: a definition row with Strata set and PlotCount null gives a
                            ' CBI_Data row whose Strata matches it and whose PlotCount keeps the
                            ' column's default value.
                            newCBI_Data.Strata = EVR.Strata
                        End If
                        If Not EVR.IsPlotCountNull Then
                            ' PlotCount is copied as recorded on the definition row. Nothing here
                            ' counts plots or compares the value with the sample rows read below.
                            newCBI_Data.PlotCount = EVR.PlotCount
                        End If
                        If Not EVR.IsRegUnitNull Then
                            ' RegUnit and ProjUnit are copied as separate values, and nothing here
                            ' checks one against the other.
                            newCBI_Data.RegUnit = EVR.RegUnit
                        End If
                        If Not EVR.IsProjUnitNull Then
                            newCBI_Data.ProjUnit = EVR.ProjUnit
                        End If
                        If Not EVR.IsMacroplot_GUIDNull Then
                            ' Macroplot_GUID and Macroplot are tested separately, so a row can end
                            ' up with the name but no GUID, or the GUID but no name.
                            newCBI_Data.Macroplot_GUID = EVR.Macroplot_GUID
                        End If
                        If Not EVR.IsMacroplotNull Then
                            newCBI_Data.Macroplot = EVR.Macroplot
                        End If
                        If Not EVR.IsMonStatusNull Then
                            ' MonStatus and MonStatusOrd are copied independently. Nothing here
                            ' checks that the ordinal matches the status.
                            newCBI_Data.MonStatus = EVR.MonStatus
                        End If
                        If Not EVR.IsMonStatusOrdNull Then
                            newCBI_Data.MonStatusOrd = EVR.MonStatusOrd
                        End If
                        If Not EVR.IsLatitudeNull Then
                            ' Latitude and longitude are copied as stored, alongside the UTM
                            ' columns below. No conversion is done between the two coordinate
                            ' forms, so each pair holds only what the definition row held.
                            newCBI_Data.Latitude = EVR.Latitude
                        End If
                        If Not EVR.IsLongitudeNull Then
                            newCBI_Data.Longitude = EVR.Longitude
                        End If
                        If Not EVR.IsUTM_XNull Then
                            ' UTM_X and UTM_Y are tested separately, so a row can hold one
                            ' coordinate without the other.
                            newCBI_Data.UTM_X = EVR.UTM_X
                        End If
                        If Not EVR.IsUTM_YNull Then
                            newCBI_Data.UTM_Y = EVR.UTM_Y
                        End If
                        If Not EVR.IsUTM_ZoneNull Then
                            ' UTM_Zone and Datum are copied independently of the coordinates, so a
                            ' row can carry coordinates without the zone or datum that goes with
                            ' them.
                            newCBI_Data.UTM_Zone = EVR.UTM_Zone
                        End If
                        If Not EVR.IsDatumNull Then
                            newCBI_Data.Datum = EVR.Datum
                        End If
                        If Not EVR.IsPDOPNull Then
                            ' PDOP and Precision are copied as recorded. Nothing here filters or
                            ' ranks positions by them.
                            newCBI_Data.PDOP = EVR.PDOP
                        End If
                        If Not EVR.IsPrecisionNull Then
                            newCBI_Data.Precision = EVR.Precision
                        End If
                    End With

                    'Load the CBI plot information
                    spMethod = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.Method.FindByMethod_GUID(New Guid("44A9EE47-EDD5-4196-B301-02934E73F0CB"))

                    ' Methods are looked up by a fixed GUID in the protocol data. When a method is
                    ' absent, its section is skipped and its flag stays False, so that method
                    ' alone cannot keep the row.
                    If Not spMethod Is Nothing Then
                        ' A new adapter is built for each visit and each method, every time from
                        ' the full sesList.
                        spDataAdapter = My.Application.CurrentPELTALINDataInstance.DataTableFactory.GetDataTableTableAdapter(My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance, spMethod, sesList, My.Application.CurrentPELTALINDataInstance)
                        ' The event is looked up again from this visit's GUID, so only that
                        ' event's sample rows are read.
                        For Each SDR As DataRow In spDataAdapter.GetSampleDataGivenSampleEvent(My.Application.CurrentPELTALINDataInstance.DataSet.SampleEvent.FindBySampleEvent_GUID(EVR.SampleEvent_GUID))
                            ' Set as soon as one sample row exists, before any attribute value is
                            ' tested.
                            CBI_RowAvail = True


                            ' SDR is a plain DataRow, so its columns are read through the default
                            ' string indexer and come back as Object. Each one is converted only
                            ' when it is assigned to the typed property.
                            With newCBI_Data
                                ' Columns are read by name. A name missing from the adapter's
                                ' table throws, the exception is caught below, and no further
                                ' visits are processed. CBI units and the diameter limits come
                                ' from the sample row; the other fields in this section come from
                                ' its attribute rows.
                                If Not IsDBNull(SDR("CBIUnits")) Then
                                    ' The Object from the sample row is converted to the typed
                                    ' column's type at run time. A value that cannot be converted
                                    ' throws, the Catch logs it, and this visit's row is never
                                    ' added.
                                    newCBI_Data.Info_CBIUnits = SDR("CBIUnits")
                                End If
                                If Not IsDBNull(SDR("DiameterOver")) Then
                                    ' DiameterOver and DiameterUnder are tested and copied
                                    ' independently, so a row can carry one limit without the
                                    ' other. Nothing here compares the two.
                                    newCBI_Data.Info_DiameterOver = SDR("DiameterOver")
                                End If
                                If Not IsDBNull(SDR("DiameterUnder")) Then
                                    newCBI_Data.Info_DiameterUnder = SDR("DiameterUnder")
                                End If
                            End With

                            ' Every attribute row writes to the same columns. When a visit has
                            ' several sample or attribute rows, the last non-null value for each
                            ' column wins, and a null never clears a value copied earlier.
                            For Each ADR As DataRow In spDataAdapter.GetAttributeDataGivenSampleData(SDR)
                                ' Attribute rows are fetched separately for each sample row. A
                                ' sample row with no attribute rows therefore contributes only the
                                ' three sample columns above.
                                With newCBI_Data
                                    If Not IsDBNull(ADR("FireDate")) Then
                                        ' FireDate is converted to whatever type Info_FireDate
                                        ' declares. A stored value that cannot be read as that
                                        ' type throws and ends the run.
                                        newCBI_Data.Info_FireDate = ADR("FireDate")
                                    End If
                                    If Not IsDBNull(ADR("FireName")) Then
                                        ' FireName and the other text fields in this section are
                                        ' copied as they stand, with no trimming or checking.
                                        newCBI_Data.Info_FireName = ADR("FireName")
                                    End If
                                    If Not IsDBNull(ADR("Pct20Burn")) Then
                                        ' Pct20Burn and Pct30Burn are copied as stored. Nothing
                                        ' here checks their range or how they relate to each
                                        ' other.
                                        newCBI_Data.Info_Pct20Burn = ADR("Pct20Burn")
                                    End If
                                    If Not IsDBNull(ADR("Pct30Burn")) Then
                                        newCBI_Data.Info_Pct30Burn = ADR("Pct30Burn")
                                    End If
                                    If Not IsDBNull(ADR("NumPlotPhotos")) Then
                                        ' NumPlotPhotos is copied independently of PlotPhotos
                                        ' below, so nothing ties the count to the photo entries.
                                        newCBI_Data.Info_NumPlotPhotos = ADR("NumPlotPhotos")
                                    End If
                                    If Not IsDBNull(ADR("PlotPhotos")) Then
                                        newCBI_Data.Info_PlotPhotos = ADR("PlotPhotos")
                                    End If
                                    If Not IsDBNull(ADR("Comment")) Then
                                        ' Info_Comment takes the value from the last attribute row
                                        ' whose Comment is non-null. Comments from several rows
                                        ' are not joined.
                                        newCBI_Data.Info_Comment = ADR("Comment")
                                    End If
                                    ' Every section reads source columns named UV1 to UV3 and
                                    ' Comment, but writes them to its own prefixed target columns,
                                    ' so one section's values never overwrite another's.
                                    If Not IsDBNull(ADR("UV1")) Then
                                        newCBI_Data.Info_UV1 = ADR("UV1")
                                    End If
                                    If Not IsDBNull(ADR("UV2")) Then
                                        newCBI_Data.Info_UV2 = ADR("UV2")
                                    End If
                                    If Not IsDBNull(ADR("UV3")) Then
                                        newCBI_Data.Info_UV3 = ADR("UV3")
                                    End If

                                End With

                            Next


                        Next

                    Else

                    End If

                    'Load the substrate information
                    spMethod = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.Method.FindByMethod_GUID(New Guid("D5A6E0FB-E2BF-4227-99F2-B90C34B27AF3"))

                    ' Same pattern as the plot section. A missing substrate method leaves
                    ' pfWoodCov_RowAvail False and every Sub_ column at its default value.
                    If Not spMethod Is Nothing Then
                        ' Assigning the new adapter replaces the variable's reference to the one
                        ' built for the plot section. This section reads only through the adapter
                        ' it has just created.
                        spDataAdapter = My.Application.CurrentPELTALINDataInstance.DataTableFactory.GetDataTableTableAdapter(My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance, spMethod, sesList, My.Application.CurrentPELTALINDataInstance)

                        ' The event row is found by this visit's GUID in the same table that was
                        ' used to fill sesList, so it is the row that sesList holds for this
                        ' visit.
                        For Each SDR As DataRow In spDataAdapter.GetSampleDataGivenSampleEvent(My.Application.CurrentPELTALINDataInstance.DataSet.SampleEvent.FindBySampleEvent_GUID(EVR.SampleEvent_GUID))
                            ' Set on the first substrate sample row, whether or not its attributes
                            ' hold values.
                            pfWoodCov_RowAvail = True

                            ' For each substrate sample row, all of its attribute rows write into
                            ' the same Sub_ columns.
                            For Each ADR As DataRow In spDataAdapter.GetAttributeDataGivenSampleData(SDR)
                                With newCBI_Data
                                    ' The test spells the column pfLIttCov and the read spells it
                                    ' pfLittCov. DataRow lookup by name falls back to a
                                    ' case-insensitive match when there is no exact one, so both
                                    ' reach the same column as long as the table has no two names
                                    ' that differ only in case.
                                    If Not IsDBNull(ADR("pfLIttCov")) Then
                                        newCBI_Data.Sub_pfLittCov = ADR("pfLittCov")
                                    End If
                                    If Not IsDBNull(ADR("pfDuffCov")) Then
                                        newCBI_Data.Sub_pfDuffCov = ADR("pfDuffCov")
                                    End If
                                    If Not IsDBNull(ADR("pfSoilRockCov")) Then
                                        ' pfSoilRockCov is copied as stored, like the two cover
                                        ' columns above it. The three cover values are not added
                                        ' together or compared here.
                                        newCBI_Data.Sub_pfSoilRockCov = ADR("pfSoilRockCov")
                                    End If
                                    ' Depths are copied in whatever units DepUnits records. No
                                    ' conversion is done here.
                                    If Not IsDBNull(ADR("DepUnits")) Then
                                        newCBI_Data.Sub_DepUnits = ADR("DepUnits")
                                    End If
                                    If Not IsDBNull(ADR("pfLittDep")) Then
                                        ' Each depth column is tested on its own, so Sub_pfLittDep
                                        ' can be set while Sub_DepUnits keeps its default value if
                                        ' DepUnits was null.
                                        newCBI_Data.Sub_pfLittDep = ADR("pfLittDep")
                                    End If
                                    If Not IsDBNull(ADR("pfDuffDep")) Then
                                        newCBI_Data.Sub_pfDuffDep = ADR("pfDuffDep")
                                    End If
                                    If Not IsDBNull(ADR("pfFuelBed")) Then
                                        newCBI_Data.Sub_pfFuelBed = ADR("pfFuelBed")
                                    End If
                                    If Not IsDBNull(ADR("LittLgtFuel")) Then
                                        ' LittLgtFuel through SoilColor are separate source
                                        ' columns from CBI_1 to CBI_3 below. Each is copied as
                                        ' stored, with no derivation.
                                        newCBI_Data.Sub_LittLgtFuel = ADR("LittLgtFuel")
                                    End If
                                    If Not IsDBNull(ADR("Duff")) Then
                                        newCBI_Data.Sub_Duff = ADR("Duff")
                                    End If
                                    If Not IsDBNull(ADR("MedFuel")) Then
                                        newCBI_Data.Sub_MedFuel = ADR("MedFuel")
                                    End If
                                    If Not IsDBNull(ADR("HeavyFuel")) Then
                                        newCBI_Data.Sub_HeavyFuel = ADR("HeavyFuel")
                                    End If
                                    If Not IsDBNull(ADR("SoilColor")) Then
                                        newCBI_Data.Sub_SoilColor = ADR("SoilColor")
                                    End If
                                    If Not IsDBNull(ADR("CBI_1")) Then
                                        ' Source columns CBI_1 to CBI_3 go to targets without the
                                        ' underscore, Sub_CBI1 to Sub_CBI3. The same mapping
                                        ' repeats in each later section under its own prefix.
                                        newCBI_Data.Sub_CBI1 = ADR("CBI_1")
                                    End If
                                    If Not IsDBNull(ADR("CBI_2")) Then
                                        newCBI_Data.Sub_CBI2 = ADR("CBI_2")
                                    End If
                                    If Not IsDBNull(ADR("CBI_3")) Then
                                        newCBI_Data.Sub_CBI3 = ADR("CBI_3")
                                    End If
                                    ' Sum, NRated and Mean are copied as stored. Nothing here
                                    ' recomputes them or checks that they agree.
                                    If Not IsDBNull(ADR("Sum")) Then
                                        ' Example: if a stored Sum is null but NRated and Mean are
                                        ' not, Sub_Sum keeps its default value while the other two
                                        ' are set, because each column is tested on its own.
                                        newCBI_Data.Sub_Sum = ADR("Sum")
                                    End If
                                    If Not IsDBNull(ADR("NRated")) Then
                                        newCBI_Data.Sub_NRated = ADR("NRated")
                                    End If
                                    If Not IsDBNull(ADR("Mean")) Then
                                        newCBI_Data.Sub_Mean = ADR("Mean")
                                    End If
                                    If Not IsDBNull(ADR("Comment")) Then
                                        ' Sub_Comment takes the last non-null Comment among this
                                        ' visit's substrate attribute rows.
                                        newCBI_Data.Sub_Comment = ADR("Comment")
                                    End If
                                    If Not IsDBNull(ADR("UV1")) Then
                                        newCBI_Data.Sub_UV1 = ADR("UV1")
                                    End If
                                    If Not IsDBNull(ADR("UV2")) Then
                                        newCBI_Data.Sub_UV2 = ADR("UV2")
                                    End If
                                    If Not IsDBNull(ADR("UV3")) Then
                                        newCBI_Data.Sub_UV3 = ADR("UV3")
                                    End If

                                End With
                            Next

                        Next
                    Else
                    End If

                    'Load the herb information
                    spMethod = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.Method.FindByMethod_GUID(New Guid("7817CE6D-5D54-42B6-BA36-AA15561D34D4"))

                    ' A missing herb method leaves pfScorLichFerm_RowAvail False and every Herb_
                    ' column at its default value.
                    If Not spMethod Is Nothing Then
                        spDataAdapter = My.Application.CurrentPELTALINDataInstance.DataTableFactory.GetDataTableTableAdapter(My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance, spMethod, sesList, My.Application.CurrentPELTALINDataInstance)

                        ' Only this visit's herb sample rows are read, through the adapter just
                        ' built for the herb method.
                        For Each SDR As DataRow In spDataAdapter.GetSampleDataGivenSampleEvent(My.Application.CurrentPELTALINDataInstance.DataSet.SampleEvent.FindBySampleEvent_GUID(EVR.SampleEvent_GUID))
                            ' Set on the first herb sample row, whether or not its attributes hold
                            ' values.
                            pfScorLichFerm_RowAvail = True

                            For Each ADR As DataRow In spDataAdapter.GetAttributeDataGivenSampleData(SDR)
                                With newCBI_Data
                                    ' The herb and tall shrub sections read the same source names
                                    ' pfCov, pfGrowFact, PctFolAlt and sppComp, but write them to
                                    ' Herb_ and TallShr_ columns respectively.
                                    If Not IsDBNull(ADR("pfCov")) Then
                                        newCBI_Data.Herb_pfCov = ADR("pfCov")
                                    End If
                                    If Not IsDBNull(ADR("pfGrowFact")) Then
                                        newCBI_Data.Herb_pfGrowFact = ADR("pfGrowFact")
                                    End If
                                    If Not IsDBNull(ADR("PctFolAlt")) Then
                                        ' Herb_pctFolAlt differs in case from TallShr_PctFolAlt.
                                        ' Visual Basic identifiers ignore case, so the property is
                                        ' found however it is spelled.
                                        newCBI_Data.Herb_pctFolAlt = ADR("PctFolAlt")
                                    End If
                                    If Not IsDBNull(ADR("Colonizers")) Then
                                        newCBI_Data.Herb_Colonizers = ADR("Colonizers")
                                    End If
                                    If Not IsDBNull(ADR("sppComp")) Then
                                        ' sppComp is read with a lower-case s. The row lookup
                                        ' matches the table's column without regard to case, as
                                        ' long as no two names differ only in case.
                                        newCBI_Data.Herb_SppComp = ADR("sppComp")
                                    End If
                                    If Not IsDBNull(ADR("CBI_1")) Then
                                        newCBI_Data.Herb_CBI1 = ADR("CBI_1")
                                    End If
                                    If Not IsDBNull(ADR("CBI_2")) Then
                                        newCBI_Data.Herb_CBI2 = ADR("CBI_2")
                                    End If
                                    If Not IsDBNull(ADR("CBI_3")) Then
                                        newCBI_Data.Herb_CBI3 = ADR("CBI_3")
                                    End If
                                    If Not IsDBNull(ADR("Sum")) Then
                                        ' Sum, NRated and Mean come from the same attribute row
                                        ' only when all three are non-null on the last row that
                                        ' has them. Otherwise each can come from a different row.
                                        newCBI_Data.Herb_Sum = ADR("Sum")
                                    End If
                                    If Not IsDBNull(ADR("NRated")) Then
                                        newCBI_Data.Herb_NRated = ADR("NRated")
                                    End If
                                    If Not IsDBNull(ADR("Mean")) Then
                                        newCBI_Data.Herb_Mean = ADR("Mean")
                                    End If

                                    If Not IsDBNull(ADR("Comment")) Then
                                        ' Herb_Comment takes the last non-null Comment among this
                                        ' visit's herb attribute rows.
                                        newCBI_Data.Herb_Comment = ADR("Comment")
                                    End If

                                    If Not IsDBNull(ADR("UV1")) Then
                                        newCBI_Data.Herb_UV1 = ADR("UV1")
                                    End If
                                    If Not IsDBNull(ADR("UV2")) Then
                                        newCBI_Data.Herb_UV2 = ADR("UV2")
                                    End If
                                    If Not IsDBNull(ADR("UV3")) Then
                                        newCBI_Data.Herb_UV3 = ADR("UV3")
                                    End If

                                End With
                            Next

                        Next

                    Else

                    End If

                    'Load the tall shrub information
                    spMethod = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.Method.FindByMethod_GUID(New Guid("12A0B964-B2C4-4A35-95B3-9246A16B4CFA"))

                    ' A missing tall shrub method goes to the Else branch further down. That
                    ' branch leaves midScorch_RowAvail False and every TallShr_ column at its
                    ' default value.
                    If Not spMethod Is Nothing Then
                        spDataAdapter = My.Application.CurrentPELTALINDataInstance.DataTableFactory.GetDataTableTableAdapter(My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance, spMethod, sesList, My.Application.CurrentPELTALINDataInstance)

                        ' Only this visit's tall shrub sample rows are read, through the adapter
                        ' just built for this method.
                        For Each SDR As DataRow In spDataAdapter.GetSampleDataGivenSampleEvent(My.Application.CurrentPELTALINDataInstance.DataSet.SampleEvent.FindBySampleEvent_GUID(EVR.SampleEvent_GUID))
                            ' Set on the first tall shrub sample row, whether or not its
                            ' attributes hold values.
                            midScorch_RowAvail = True

                            For Each ADR As DataRow In spDataAdapter.GetAttributeDataGivenSampleData(SDR)
                                With newCBI_Data
                                    ' The source names here are the same as in the herb section.
                                    ' Only the TallShr_ prefix on the targets keeps the two
                                    ' sections apart.
                                    If Not IsDBNull(ADR("pfCov")) Then
                                        newCBI_Data.TallShr_pfCov = ADR("pfCov")
                                    End If
                                    If Not IsDBNull(ADR("pfGrowFact")) Then
                                        newCBI_Data.TallShr_pfGrowFact = ADR("pfGrowFact")
                                    End If
                                    If Not IsDBNull(ADR("PctFolAlt")) Then
                                        newCBI_Data.TallShr_PctFolAlt = ADR("PctFolAlt")
                                    End If
                                    ' FreqLive and ChangeCov are read only in the tall shrub
                                    ' section.
                                    If Not IsDBNull(ADR("FreqLive")) Then
                                        newCBI_Data.TallShr_FreqLive = ADR("FreqLive")
                                    End If
                                    If Not IsDBNull(ADR("ChangeCov")) Then
                                        newCBI_Data.TallShr_ChangeCov = ADR("ChangeCov")
                                    End If
                                    If Not IsDBNull(ADR("sppComp")) Then
                                        ' TallShr_SppComp, like Herb_SppComp, is copied as stored,
                                        ' with no lookup or parsing.
                                        newCBI_Data.TallShr_SppComp = ADR("sppComp")
                                    End If
                                    If Not IsDBNull(ADR("CBI_1")) Then
                                        ' CBI_1 to CBI_3 go to TallShr_CBI1 to TallShr_CBI3, with
                                        ' the same mapping as the earlier sections.
                                        newCBI_Data.TallShr_CBI1 = ADR("CBI_1")
                                    End If
                                    If Not IsDBNull(ADR("CBI_2")) Then
                                        newCBI_Data.TallShr_CBI2 = ADR("CBI_2")
                                    End If
                                    If Not IsDBNull(ADR("CBI_3")) Then
                                        newCBI_Data.TallShr_CBI3 = ADR("CBI_3")
                                    End If
                                    If Not IsDBNull(ADR("Sum")) Then
                                        ' As in the other sections, Sum, NRated and Mean are each
                                        ' tested on their own and are not recomputed from the CBI
                                        ' values above.
                                        newCBI_Data.TallShr_Sum = ADR("Sum")
                                    End If
                                    If Not IsDBNull(ADR("NRated")) Then
                                        newCBI_Data.TallShr_NRated = ADR("NRated")
                                    End If
                                    If Not IsDBNull(ADR("Mean")) Then
                                        newCBI_Data.TallShr_Mean = ADR("Mean")
                                    End If
                                    If Not IsDBNull(ADR("Comment")) Then
                                        newCBI_Data.TallShr_Comment = ADR("Comment")
                                    End If
                                    If Not IsDBNull(ADR("UV1")) Then
                                        newCBI_Data.TallShr_UV1 = ADR("UV1")
                                    End If
                                    If Not IsDBNull(ADR("UV2")) Then
                                        newCBI_Data.TallShr_UV2 = ADR("UV2")
                                    End If
                                    If Not IsDBNull(ADR("UV3")) Then
                                        newCBI_Data.TallShr_UV3 = ADR("UV3")
                                    End If
                                End With
                            Next

                        Next

                    Else
                        ' The flag was set False when it was declared for this visit, and nothing
                        ' before this point in the visit changes it. This assignment therefore
                        ' leaves it as it was.
                        midScorch_RowAvail = False
                    End If

                    'Load the intermediate trees information
                    spMethod = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.Method.FindByMethod_GUID(New Guid("389A6356-5149-4295-8F08-33D42BF878CA"))

                    ' A missing intermediate tree method leaves midCanopyMort_RowAvail False and
                    ' every IntTr_ column at its default value.
                    If Not spMethod Is Nothing Then
                        spDataAdapter = My.Application.CurrentPELTALINDataInstance.DataTableFactory.GetDataTableTableAdapter(My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance, spMethod, sesList, My.Application.CurrentPELTALINDataInstance)

                        ' Only this visit's intermediate tree sample rows are read, through the
                        ' adapter just built for this method.
                        For Each SDR As DataRow In spDataAdapter.GetSampleDataGivenSampleEvent(My.Application.CurrentPELTALINDataInstance.DataSet.SampleEvent.FindBySampleEvent_GUID(EVR.SampleEvent_GUID))
                            ' Set on the first intermediate tree sample row, whether or not its
                            ' attributes hold values.
                            midCanopyMort_RowAvail = True

                            For Each ADR As DataRow In spDataAdapter.GetAttributeDataGivenSampleData(SDR)
                                With newCBI_Data
                                    If Not IsDBNull(ADR("pfCov")) Then
                                        ' The intermediate and large tree sections share the
                                        ' source names pfCov, pfLiveTrees, pfDeadTrees, Green,
                                        ' Black and Brown, but write them to IntTr_ and BigTr_
                                        ' columns.
                                        newCBI_Data.IntTr_pfCov = ADR("pfCov")
                                    End If
                                    If Not IsDBNull(ADR("pfLiveTrees")) Then
                                        ' pfLiveTrees and pfDeadTrees are copied separately.
                                        ' Nothing here derives one from the other or from pfCov.
                                        newCBI_Data.IntTr_pfLiveTrees = ADR("pfLiveTrees")
                                    End If
                                    If Not IsDBNull(ADR("pfDeadTrees")) Then
                                        newCBI_Data.IntTr_pfDeadTrees = ADR("pfDeadTrees")
                                    End If
                                    If Not IsDBNull(ADR("Green")) Then
                                        ' Green, Black and Brown are each copied as stored. They
                                        ' are not totalled or compared here.
                                        newCBI_Data.IntTr_Green = ADR("Green")
                                    End If
                                    If Not IsDBNull(ADR("Black")) Then
                                        newCBI_Data.IntTr_Black = ADR("Black")
                                    End If
                                    If Not IsDBNull(ADR("Brown")) Then
                                        newCBI_Data.IntTr_Brown = ADR("Brown")
                                    End If
                                    If Not IsDBNull(ADR("CanopyMort")) Then
                                        newCBI_Data.IntTr_CanopyMort = ADR("CanopyMort")
                                    End If
                                    If Not IsDBNull(ADR("CharHgt")) Then
                                        newCBI_Data.IntTr_CharHgt = ADR("CharHgt")
                                    End If
                                    If Not IsDBNull(ADR("CBI_1")) Then
                                        ' CBI_1 to CBI_3 go to IntTr_CBI1 to IntTr_CBI3.
                                        newCBI_Data.IntTr_CBI1 = ADR("CBI_1")
                                    End If
                                    If Not IsDBNull(ADR("CBI_2")) Then
                                        newCBI_Data.IntTr_CBI2 = ADR("CBI_2")
                                    End If
                                    If Not IsDBNull(ADR("CBI_3")) Then
                                        newCBI_Data.IntTr_CBI3 = ADR("CBI_3")
                                    End If
                                    If Not IsDBNull(ADR("Sum")) Then
                                        newCBI_Data.IntTr_Sum = ADR("Sum")
                                    End If
                                    If Not IsDBNull(ADR("NRated")) Then
                                        newCBI_Data.IntTr_NRated = ADR("NRated")
                                    End If
                                    If Not IsDBNull(ADR("Mean")) Then
                                        newCBI_Data.IntTr_Mean = ADR("Mean")
                                    End If

                                    ' The post-fire girdled, felled and tree mortality columns are
                                    ' read only in the two tree sections.
                                    If Not IsDBNull(ADR("postfGirdled")) Then
                                        ' postfGirdled is assigned without CInt, unlike
                                        ' postfFelled below, so only the run-time conversion to
                                        ' the column's type applies.
                                        newCBI_Data.IntTr_postfGirdled = ADR("postfGirdled")
                                    End If

                                    If Not IsDBNull(ADR("postfFelled")) Then
                                        ' CInt rounds half to even, so 2.5 becomes 2 and 3.5
                                        ' becomes 4. A value outside the Integer range, or a
                                        ' string that is not numeric, throws and ends the run
                                        ' through the Catch below.
                                        newCBI_Data.IntTr_postfFelled = CInt(ADR("postfFelled"))
                                    End If

                                    If Not IsDBNull(ADR("postfTreeMort")) Then
                                        ' postfTreeMort, like postfGirdled, goes through the
                                        ' run-time conversion only, with no explicit CInt.
                                        newCBI_Data.IntTr_postfTreeMort = ADR("postfTreeMort")
                                    End If

                                    If Not IsDBNull(ADR("Comment")) Then
                                        ' IntTr_Comment takes the last non-null Comment among this
                                        ' visit's intermediate tree attribute rows.
                                        newCBI_Data.IntTr_Comment = ADR("Comment")
                                    End If
                                    If Not IsDBNull(ADR("UV1")) Then
                                        newCBI_Data.IntTr_UV1 = ADR("UV1")
                                    End If
                                    If Not IsDBNull(ADR("UV2")) Then
                                        newCBI_Data.IntTr_UV2 = ADR("UV2")
                                    End If
                                    If Not IsDBNull(ADR("UV3")) Then
                                        newCBI_Data.IntTr_UV3 = ADR("UV3")
                                    End If
                                End With
                            Next

                        Next
                    Else

                    End If

                    'Load the large trees information
                    spMethod = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.Method.FindByMethod_GUID(New Guid("DBBB2B8B-B74D-4DB3-AF45-D78A3487F392"))

                    ' A missing large tree method leaves overallInfo_RowAvail False and every
                    ' BigTr_ column at its default value.
                    If Not spMethod Is Nothing Then
                        spDataAdapter = My.Application.CurrentPELTALINDataInstance.DataTableFactory.GetDataTableTableAdapter(My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance, spMethod, sesList, My.Application.CurrentPELTALINDataInstance)

                        ' Only this visit's large tree sample rows are read, through the adapter
                        ' just built for this method.
                        For Each SDR As DataRow In spDataAdapter.GetSampleDataGivenSampleEvent(My.Application.CurrentPELTALINDataInstance.DataSet.SampleEvent.FindBySampleEvent_GUID(EVR.SampleEvent_GUID))
                            ' Set on the first large tree sample row, whether or not its
                            ' attributes hold values.
                            overallInfo_RowAvail = True

                            For Each ADR As DataRow In spDataAdapter.GetAttributeDataGivenSampleData(SDR)
                                With newCBI_Data
                                    If Not IsDBNull(ADR("pfCov")) Then
                                        ' These six source names match the intermediate tree
                                        ' section. The BigTr_ prefix on the targets keeps the
                                        ' values apart.
                                        newCBI_Data.BigTr_pfCov = ADR("pfCov")
                                    End If
                                    If Not IsDBNull(ADR("pfLiveTrees")) Then
                                        newCBI_Data.BigTr_pfLiveTrees = ADR("pfLiveTrees")
                                    End If
                                    If Not IsDBNull(ADR("pfDeadTrees")) Then
                                        newCBI_Data.BigTr_pfDeadTrees = ADR("pfDeadTrees")
                                    End If
                                    If Not IsDBNull(ADR("Green")) Then
                                        newCBI_Data.BigTr_Green = ADR("Green")
                                    End If
                                    If Not IsDBNull(ADR("Black")) Then
                                        newCBI_Data.BigTr_Black = ADR("Black")
                                    End If
                                    If Not IsDBNull(ADR("Brown")) Then
                                        newCBI_Data.BigTr_Brown = ADR("Brown")
                                    End If
                                    ' This method's columns are named Canopy_Mortality and
                                    ' Char_Height, not CanopyMort and CharHgt as in the
                                    ' intermediate trees section. Each name must match its own
                                    ' method's table.
                                    If Not IsDBNull(ADR("Canopy_Mortality")) Then
                                        newCBI_Data.BigTr_CanopyMort = ADR("Canopy_Mortality")
                                    End If
                                    If Not IsDBNull(ADR("Char_Height")) Then
                                        newCBI_Data.BigTr_CharHgt = ADR("Char_Height")
                                    End If
                                    If Not IsDBNull(ADR("CBI_1")) Then
                                        ' CBI_1 to CBI_3 go to BigTr_CBI1 to BigTr_CBI3.
                                        newCBI_Data.BigTr_CBI1 = ADR("CBI_1")
                                    End If
                                    If Not IsDBNull(ADR("CBI_2")) Then
                                        newCBI_Data.BigTr_CBI2 = ADR("CBI_2")
                                    End If
                                    If Not IsDBNull(ADR("CBI_3")) Then
                                        newCBI_Data.BigTr_CBI3 = ADR("CBI_3")
                                    End If
                                    If Not IsDBNull(ADR("Sum")) Then
                                        newCBI_Data.BigTr_Sum = ADR("Sum")
                                    End If
                                    If Not IsDBNull(ADR("NRated")) Then
                                        newCBI_Data.BigTr_NRated = ADR("NRated")
                                    End If
                                    If Not IsDBNull(ADR("Mean")) Then
                                        newCBI_Data.BigTr_Mean = ADR("Mean")
                                    End If

                                    If Not IsDBNull(ADR("postfGirdled")) Then
                                        ' postfGirdled and postfTreeMort are assigned here with
                                        ' the run-time conversion only, as in the intermediate
                                        ' section.
                                        newCBI_Data.BigTr_postfGirdled = ADR("postfGirdled")
                                    End If

                                    If Not IsDBNull(ADR("postfFelled")) Then
                                        ' This uses the same explicit CInt as the intermediate
                                        ' section. Example: a stored 4.5 becomes 4 and 5.5 becomes
                                        ' 6 before it reaches BigTr_postfFelled, and a non-numeric
                                        ' string throws.
                                        newCBI_Data.BigTr_postfFelled = CInt(ADR("postfFelled"))
                                    End If

                                    If Not IsDBNull(ADR("postfTreeMort")) Then
                                        newCBI_Data.BigTr_postfTreeMort = ADR("postfTreeMort")
                                    End If

                                    If Not IsDBNull(ADR("Comment")) Then
                                        ' BigTr_Comment takes the last non-null Comment among this
                                        ' visit's large tree attribute rows.
                                        newCBI_Data.BigTr_Comment = ADR("Comment")
                                    End If
                                    If Not IsDBNull(ADR("UV1")) Then
                                        newCBI_Data.BigTr_UV1 = ADR("UV1")
                                    End If
                                    If Not IsDBNull(ADR("UV2")) Then
                                        newCBI_Data.BigTr_UV2 = ADR("UV2")
                                    End If
                                    If Not IsDBNull(ADR("UV3")) Then
                                        newCBI_Data.BigTr_UV3 = ADR("UV3")
                                    End If
                                End With
                            Next

                        Next
                    Else

                    End If

                    'Load the overall information
                    spMethod = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.Method.FindByMethod_GUID(New Guid("10234887-951C-4A78-BFAB-5D5969594A62"))

                    ' The overall section reads no Comment or UV columns, so only the nine Sum_
                    ' columns below can be set by it.
                    If Not spMethod Is Nothing Then
                        spDataAdapter = My.Application.CurrentPELTALINDataInstance.DataTableFactory.GetDataTableTableAdapter(My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance, spMethod, sesList, My.Application.CurrentPELTALINDataInstance)

                        ' Only this visit's overall sample rows are read, through the adapter just
                        ' built for this method.
                        For Each SDR As DataRow In spDataAdapter.GetSampleDataGivenSampleEvent(My.Application.CurrentPELTALINDataInstance.DataSet.SampleEvent.FindBySampleEvent_GUID(EVR.SampleEvent_GUID))
                            ' Set on the first overall sample row, whether or not its attributes
                            ' hold values.
                            Summary_RowAvail = True

                            For Each ADR As DataRow In spDataAdapter.GetAttributeDataGivenSampleData(SDR)
                                With newCBI_Data
                                    ' The US, OS and PT groups are each copied as a stored Sum,
                                    ' NRated and Mean. This section computes none of them.
                                    If Not IsDBNull(ADR("US_Sum")) Then
                                        ' Sum_US_Nrated has a lower-case r, while the source
                                        ' column is US_NRated. The property name is resolved by
                                        ' Visual Basic and the source name by the row lookup, and
                                        ' in both cases the spelling matches without regard to
                                        ' case.
                                        newCBI_Data.Sum_US_Sum = ADR("US_Sum")
                                    End If
                                    If Not IsDBNull(ADR("US_NRated")) Then
                                        newCBI_Data.Sum_US_Nrated = ADR("US_NRated")
                                    End If
                                    If Not IsDBNull(ADR("US_Mean")) Then
                                        newCBI_Data.Sum_US_Mean = ADR("US_Mean")
                                    End If

                                    If Not IsDBNull(ADR("OS_Sum")) Then
                                        ' OS values are copied like the US ones. Each of the nine
                                        ' columns is tested on its own, so a group can be partly
                                        ' filled.
                                        newCBI_Data.Sum_OS_Sum = ADR("OS_Sum")
                                    End If
                                    If Not IsDBNull(ADR("OS_NRated")) Then
                                        newCBI_Data.Sum_OS_Nrated = ADR("OS_NRated")
                                    End If
                                    If Not IsDBNull(ADR("OS_Mean")) Then
                                        newCBI_Data.Sum_OS_Mean = ADR("OS_Mean")
                                    End If

                                    If Not IsDBNull(ADR("PT_Sum")) Then
                                        ' The PT columns are the last values written for this
                                        ' visit. The keep-or-drop test runs once this section's
                                        ' loops finish.
                                        newCBI_Data.Sum_PT_Sum = ADR("PT_Sum")
                                    End If
                                    If Not IsDBNull(ADR("PT_NRated")) Then
                                        newCBI_Data.Sum_PT_Nrated = ADR("PT_NRated")
                                    End If
                                    If Not IsDBNull(ADR("PT_Mean")) Then
                                        ' Example: a visit whose only data is one overall sample
                                        ' row with PT_Mean set is kept, holding the header columns
                                        ' and Sum_PT_Mean, with every other section column at its
                                        ' default value.
                                        newCBI_Data.Sum_PT_Mean = ADR("PT_Mean")
                                    End If

                                End With
                            Next

                        Next
                    Else
                    End If
                    ' A visit is dropped only when all seven flags are False. A flag means a
                    ' sample row existed, not that any value was copied. So a visit whose
                    ' attributes were all null is still kept.
                    If (Not CBI_RowAvail) And _
                    (Not pfWoodCov_RowAvail) And _
                    (Not pfScorLichFerm_RowAvail) And _
                    (Not midScorch_RowAvail) And _
                    (Not midCanopyMort_RowAvail) And _
                    (Not overallInfo_RowAvail) And _
                    (Not Summary_RowAvail) Then
                        'Don't record any info - this is out of scope for current run
                    Else
                        ' Every section has written its columns before the row is added. Sections
                        ' write to disjoint column prefixes, so changing their order does not
                        ' change the values.
                        WorkingDataset.CBI_Data.AddCBI_DataRow(newCBI_Data)
                    End If

                Next

            Catch myException As Exception
                ' Any failure inside the loop ends up here, after which no further visits are
                ' processed.
                LogExceptionInFunction(myException, False)
            End Try
        End Sub

#End Region
    End Class


End Namespace
