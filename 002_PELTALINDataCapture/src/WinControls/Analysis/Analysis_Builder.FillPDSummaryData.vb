' Builds the rows of the DataSum_PD summary table in the dataset passed in. The data comes from
' the sample and attribute rows of two protocol methods, each picked by a fixed GUID and handled
' one after the other in two near-identical passes. FillDataDefinition runs first, so every
' DataDefinition row carries the sample-event GUID and the plot-level values that both passes
' read. For each definition row, each sample row of its event yields one summary row per attribute
' row, or one bare row when it has none, and species GUIDs are replaced by local species symbols.
' If the metric option is checked, four columns of every summary row are then scaled by 0.3048,
' and any exception is logged rather than rethrown.
Imports PELTALIN.DataAccessModule.PELTALINDataAccess
Imports PELTALIN.CommonFunctionsModule
Imports PELTALIN.DataCapture.WinControls
Imports PELTALIN.DataCapture.WinControls.SampleEvent_UI
Imports PELTALIN.ClassLibrary.WinControls
Imports PELTALIN.DataAccessModule.PELTALINReporting
Imports PELTALIN.ErrorModule
Imports Microsoft.Reporting.WinForms

Namespace WinControls.Analysis
    Partial Public Class Analysis_Builder
        Inherits AbstractBuilderControl

#Region "Private Functions"
        ''' <summary>
        ''' Works in place on WorkingDataset and returns nothing: it completes DataDefinition
        ''' through FillDataDefinition, then appends rows to DataSum_PD. Rows already in DataSum_PD
        ''' are never cleared. A second call on the same dataset therefore appends a second set of
        ''' rows, and when metric is checked it scales the earlier rows a second time as well.
        ''' </summary>
        Private Sub FillPDSummaryData(ByRef WorkingDataset As PELTALINSummaryDataSet)
            ' All steps share one Try. An exception at any point skips every remaining step,
            ' including the metric conversion. Rows already added to DataSum_PD stay in the table,
            ' because the Catch removes nothing.
            Try

                '
                'Fill in missing data definition fields.
                '
                FillDataDefinition(WorkingDataset)

                'Get Methods and SampleEvents
                Dim sampleEvents As New List(Of PELTALINDataSet.SampleEventRow)
                ' Adds one entry per definition row, in definition order. If two definition rows
                ' name the same SampleEvent_GUID, the same event is added twice. This list is
                ' passed to GetDataTableTableAdapter for both methods below.
                For Each DefRow As PELTALINSummaryDataSet.DataDefinitionRow In WorkingDataset.DataDefinition.Rows
                    ' FindBySampleEvent_GUID is the typed primary-key lookup on the SampleEvent
                    ' table of the current data instance. When no event has that GUID it returns
                    ' Nothing, and that Nothing goes into the list as it is.
                    sampleEvents.Add(My.Application.CurrentPELTALINDataInstance.DataSet.SampleEvent.FindBySampleEvent_GUID((DefRow.SampleEvent_GUID)))
                Next

                ' The first pass needs the method with this fixed GUID in the protocol's Method
                ' table. If the protocol lacks it, the lookup gives Nothing and the whole first
                ' pass is skipped. The second pass and the unit conversion still run.
                Dim BySpecies As DataAccessModule.ProtocolManagerDataAccess.PMDataSet.MethodRow = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.Method.FindByMethod_GUID(New Guid("EAFDB640-B0BE-46c4-8063-53226C629134"))
                ' Parses as (BySpecies Is Nothing) = False, so the branch runs only when the
                ' method row was found.
                If (BySpecies Is Nothing = False) Then
                    ' dt2 is built once for this method from the protocol instance, the method
                    ' row, the collected events and the data instance. Every sample row and
                    ' attribute row this pass reads comes through dt2.
                    Dim dt2 = My.Application.CurrentPELTALINDataInstance.DataTableFactory.GetDataTableTableAdapter(My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance, BySpecies, sampleEvents, My.Application.CurrentPELTALINDataInstance)

                    ' Outer loop over the definition rows. Each row names one sample event and
                    ' holds the plot-level values (strata, plot count, units, macroplot,
                    ' monitoring status) that are stamped onto every summary row made for it.
                    For Each DefRow As PELTALINSummaryDataSet.DataDefinitionRow In WorkingDataset.DataDefinition.Rows
                        ' Looks the event up again by GUID instead of reusing sampleEvents, then
                        ' asks dt2 for that event's sample rows. sampleQB is read by column name
                        ' below. An event with no sample rows under this method adds no summary
                        ' row at all, not even a bare one.
                        For Each sampleQB In dt2.GetSampleDataGivenSampleEvent(My.Application.CurrentPELTALINDataInstance.DataSet.SampleEvent.FindBySampleEvent_GUID(DefRow.SampleEvent_GUID))

                            ' NewDataSum_PDRow only creates a detached row with the table's
                            ' schema; it joins the table when AddDataSum_PDRow is called. The
                            ' attribute loop tests this Detached state to decide whether the row
                            ' can be reused.
                            Dim BySpeciesRow As PELTALINSummaryDataSet.DataSum_PDRow = WorkingDataset.DataSum_PD.NewDataSum_PDRow

                            With BySpeciesRow

                                ' Each definition value is copied only when it is not null.
                                ' Otherwise the summary column keeps what NewDataSum_PDRow gave
                                ' it, which is the column's default, DBNull unless the schema sets
                                ' one.
                                If (Not DefRow.IsStrataNull) Then BySpeciesRow.Strata = DefRow.Strata
                                If (Not DefRow.IsPlotCountNull) Then BySpeciesRow.PlotCount = DefRow.PlotCount

                                If (Not DefRow.IsRegUnitNull) Then BySpeciesRow.RegUnit = DefRow.RegUnit
                                If (Not DefRow.IsProjUnitNull) Then BySpeciesRow.ProjUnit = DefRow.ProjUnit
                                If (Not DefRow.IsMacroplotNull) Then BySpeciesRow.Macroplot = DefRow.Macroplot
                                If (Not DefRow.IsMacroplot_GUIDNull) Then BySpeciesRow.Macroplot_GUID = DefRow.Macroplot_GUID
                                If (Not DefRow.IsMonStatusNull) Then BySpeciesRow.MonStatus = DefRow.MonStatus
                                ' MonStatusOrd is copied beside MonStatus, so both the status and
                                ' its ordering value reach every row of this definition.
                                If (Not DefRow.IsMonStatusOrdNull) Then BySpeciesRow.MonStatusOrd = DefRow.MonStatusOrd

                                'Site Data
                                If (Not IsDBNull(sampleQB("SiteIndex"))) Then
                                    ' sampleQB returns an Object, so the value is converted to the
                                    ' SiteIndex column type at run time. A value that cannot be
                                    ' converted throws and ends the whole method through the
                                    ' Catch.
                                    BySpeciesRow.SiteIndex = sampleQB("SiteIndex")
                                End If

                                ' Species columns follow one rule: DBNull gives the text "None", a
                                ' GUID with a LocalSpecies match gives that species' symbol, and
                                ' an unmatched GUID also gives "None". Unlike the plain columns,
                                ' SiteIndSpp is therefore written on every row.
                                If (IsDBNull(sampleQB("SiteIndSpp"))) Then
                                    BySpeciesRow.SiteIndSpp = "None"
                                Else
                                    ' The Object from SiteIndSpp is converted to a Guid for the
                                    ' primary-key lookup in the LocalSpecies table of the current
                                    ' data instance.
                                    Dim s_row As PELTALINDataSet.LocalSpeciesRow = My.Application.CurrentPELTALINDataInstance.DataSet.LocalSpecies.FindByLocalSpecies_GUID(sampleQB("SiteIndSpp"))
                                    ' A GUID that matches no LocalSpecies row is written as
                                    ' "None", the same text as an empty value. The summary cannot
                                    ' tell a missing species from an unknown one.
                                    If (s_row Is Nothing) Then
                                        BySpeciesRow.SiteIndSpp = "None"
                                    Else
                                        ' A matched species is stored as its LocalSpecies_Symbol
                                        ' rather than its GUID.
                                        BySpeciesRow.SiteIndSpp = s_row.LocalSpecies_Symbol
                                    End If
                                End If

                                'Attributes (In most cases, tree attributes repeat sample data multiple times for each tree)
                                If (dt2.GetAttributeDataGivenSampleData(sampleQB).Count = 0) Then
                                    'Still need to export sample data if there aren't any attributes
                                    WorkingDataset.DataSum_PD.AddDataSum_PDRow(BySpeciesRow)
                                End If
                                ' Snapshot of all column values after the definition and site
                                ' values are set, before any attribute value. Each row for this
                                ' sample starts from this copy, so a column set by one attribute
                                ' row does not carry into the next. Example: attribute 1 has ESev
                                ' 2 and attribute 2 has ESev null; the second row takes ESev from
                                ' baseValues (the default), not 2.
                                Dim baseValues As Object() = BySpeciesRow.ItemArray
                                ' GetAttributeDataGivenSampleData is called again here after the
                                ' count check. Each attribute row it returns yields exactly one
                                ' added summary row.
                                For Each attr As DataRow In dt2.GetAttributeDataGivenSampleData(sampleQB)
                                    ' The first attribute reuses the detached row from above. Once
                                    ' that row is added at the end of the loop body, its state is
                                    ' Added, so each later attribute gets a new row filled from
                                    ' baseValues. Example: 3 attribute rows give the reused row
                                    ' plus two new ones, 3 rows added in all; 0 attribute rows
                                    ' leave only the bare row added above.
                                    If (BySpeciesRow.RowState <> DataRowState.Detached) Then
                                        BySpeciesRow = WorkingDataset.DataSum_PD.NewDataSum_PDRow
                                        ' Setting ItemArray copies every column at once, so each
                                        ' per-attribute row repeats the sample's definition and
                                        ' site values, including SiteIndSpp.
                                        BySpeciesRow.ItemArray = baseValues
                                    End If

                                    With BySpeciesRow

                                        'Landtype Plot Conditions
                                        If (Not IsDBNull(attr("Landform"))) Then BySpeciesRow.Landform = attr("Landform")
                                        ' Plain attribute columns are copied only when not null.
                                        ' On a null, the row keeps the value from baseValues,
                                        ' which holds no attribute data, so the column stays at
                                        ' its default.
                                        If (Not IsDBNull(attr("VShape"))) Then BySpeciesRow.VShape = attr("VShape")
                                        If (Not IsDBNull(attr("HShape"))) Then BySpeciesRow.HShape = attr("HShape")

                                        'Geology/Soils
                                        If (Not IsDBNull(attr("Geol1"))) Then BySpeciesRow.Geol1 = attr("Geol1")
                                        If (Not IsDBNull(attr("Geol2"))) Then BySpeciesRow.Geol2 = attr("Geol2")
                                        If (Not IsDBNull(attr("SoilTex"))) Then BySpeciesRow.SoilTex = attr("SoilTex")

                                        'Ecosystem Disturbances
                                        If (Not IsDBNull(attr("EType"))) Then BySpeciesRow.EType = attr("EType")
                                        If (Not IsDBNull(attr("ESev"))) Then BySpeciesRow.ESev = attr("ESev")

                                        'Cover Components
                                        If (Not IsDBNull(attr("TreeC"))) Then BySpeciesRow.TreeC = attr("TreeC")
                                        ' The fifteen cover columns copy straight across under the
                                        ' same name. Each assignment converts the Object to the
                                        ' column's type at run time, and a conversion failure
                                        ' aborts the method.
                                        If (Not IsDBNull(attr("SeedC"))) Then BySpeciesRow.SeedC = attr("SeedC")
                                        If (Not IsDBNull(attr("SapC"))) Then BySpeciesRow.SapC = attr("SapC")
                                        If (Not IsDBNull(attr("PoleC"))) Then BySpeciesRow.PoleC = attr("PoleC")
                                        If (Not IsDBNull(attr("MedC"))) Then BySpeciesRow.MedC = attr("MedC")
                                        If (Not IsDBNull(attr("LTreeC"))) Then BySpeciesRow.LTreeC = attr("LTreeC")
                                        If (Not IsDBNull(attr("VLTreeC"))) Then BySpeciesRow.VLTreeC = attr("VLTreeC")
                                        If (Not IsDBNull(attr("ShrubC"))) Then BySpeciesRow.ShrubC = attr("ShrubC")
                                        If (Not IsDBNull(attr("LShrubC"))) Then BySpeciesRow.LShrubC = attr("LShrubC")
                                        If (Not IsDBNull(attr("MShrubC"))) Then BySpeciesRow.MShrubC = attr("MShrubC")
                                        If (Not IsDBNull(attr("TShrubC"))) Then BySpeciesRow.TShrubC = attr("TShrubC")
                                        If (Not IsDBNull(attr("GramC"))) Then BySpeciesRow.GramC = attr("GramC")
                                        If (Not IsDBNull(attr("ForbC"))) Then BySpeciesRow.ForbC = attr("ForbC")
                                        If (Not IsDBNull(attr("FernC"))) Then BySpeciesRow.FernC = attr("FernC")
                                        If (Not IsDBNull(attr("MossC"))) Then BySpeciesRow.MossC = attr("MossC")

                                        'USpp1
                                        If (IsDBNull(attr("USpp1_GUID"))) Then
                                            ' The six species columns USpp1 to LSpp2 read their
                                            ' *_GUID source columns and apply the SiteIndSpp rule.
                                            ' Each is always written, either a symbol or "None".
                                            BySpeciesRow.USpp1 = "None"
                                        Else
                                            ' Each species column does its own lookup in
                                            ' LocalSpecies, so one attribute row costs up to six
                                            ' primary-key lookups.
                                            Dim s_row As PELTALINDataSet.LocalSpeciesRow = My.Application.CurrentPELTALINDataInstance.DataSet.LocalSpecies.FindByLocalSpecies_GUID(attr("USpp1_GUID"))
                                            If (s_row Is Nothing) Then
                                                BySpeciesRow.USpp1 = "None"
                                            Else
                                                BySpeciesRow.USpp1 = s_row.LocalSpecies_Symbol
                                            End If
                                        End If

                                        'USpp2
                                        If (IsDBNull(attr("USpp2_GUID"))) Then
                                            BySpeciesRow.USpp2 = "None"
                                        Else
                                            Dim s_row As PELTALINDataSet.LocalSpeciesRow = My.Application.CurrentPELTALINDataInstance.DataSet.LocalSpecies.FindByLocalSpecies_GUID(attr("USpp2_GUID"))
                                            If (s_row Is Nothing) Then
                                                BySpeciesRow.USpp2 = "None"
                                            Else
                                                BySpeciesRow.USpp2 = s_row.LocalSpecies_Symbol
                                            End If
                                        End If

                                        'MSpp1
                                        If (IsDBNull(attr("MSpp1_GUID"))) Then
                                            BySpeciesRow.MSpp1 = "None"
                                        Else
                                            ' The mid-layer columns MSpp1 and MSpp2 resolve
                                            ' exactly as USpp1 and USpp2; only the source and
                                            ' target column names change.
                                            Dim s_row As PELTALINDataSet.LocalSpeciesRow = My.Application.CurrentPELTALINDataInstance.DataSet.LocalSpecies.FindByLocalSpecies_GUID(attr("MSpp1_GUID"))
                                            If (s_row Is Nothing) Then
                                                BySpeciesRow.MSpp1 = "None"
                                            Else
                                                BySpeciesRow.MSpp1 = s_row.LocalSpecies_Symbol
                                            End If
                                        End If

                                        'MSpp2
                                        If (IsDBNull(attr("MSpp2_GUID"))) Then
                                            BySpeciesRow.MSpp2 = "None"
                                        Else
                                            Dim s_row As PELTALINDataSet.LocalSpeciesRow = My.Application.CurrentPELTALINDataInstance.DataSet.LocalSpecies.FindByLocalSpecies_GUID(attr("MSpp2_GUID"))
                                            If (s_row Is Nothing) Then
                                                BySpeciesRow.MSpp2 = "None"
                                            Else
                                                BySpeciesRow.MSpp2 = s_row.LocalSpecies_Symbol
                                            End If
                                        End If

                                        'LSpp1
                                        If (IsDBNull(attr("LSpp1_GUID"))) Then
                                            BySpeciesRow.LSpp1 = "None"
                                        Else
                                            ' LSpp1 and LSpp2 close the species block. After this
                                            ' point every one of the six species columns holds
                                            ' either a symbol or "None".
                                            Dim s_row As PELTALINDataSet.LocalSpeciesRow = My.Application.CurrentPELTALINDataInstance.DataSet.LocalSpecies.FindByLocalSpecies_GUID(attr("LSpp1_GUID"))
                                            If (s_row Is Nothing) Then
                                                BySpeciesRow.LSpp1 = "None"
                                            Else
                                                BySpeciesRow.LSpp1 = s_row.LocalSpecies_Symbol
                                            End If
                                        End If

                                        'LSpp2
                                        If (IsDBNull(attr("LSpp2_GUID"))) Then
                                            BySpeciesRow.LSpp2 = "None"
                                        Else
                                            Dim s_row As PELTALINDataSet.LocalSpeciesRow = My.Application.CurrentPELTALINDataInstance.DataSet.LocalSpecies.FindByLocalSpecies_GUID(attr("LSpp2_GUID"))
                                            If (s_row Is Nothing) Then
                                                BySpeciesRow.LSpp2 = "None"
                                            Else
                                                BySpeciesRow.LSpp2 = s_row.LocalSpecies_Symbol
                                            End If
                                        End If

                                        'Tree Parameters
                                        If (Not IsDBNull(attr("PVTId"))) Then BySpeciesRow.PVTId = attr("PVTId")
                                        ' PVTId and PotForm are plain copies and keep their
                                        ' default when null, unlike the species columns above.
                                        If (Not IsDBNull(attr("PotForm"))) Then BySpeciesRow.PotForm = attr("PotForm")

                                        'Ground Cover
                                        If (Not IsDBNull(attr("BSoilGC"))) Then BySpeciesRow.BSoilGC = attr("BSoilGC")
                                        ' The ground-cover columns (from BSoilGC to WaterGC) are
                                        ' copied without any change or total; no check is made
                                        ' that they add up to anything.
                                        If (Not IsDBNull(attr("GravelGC"))) Then BySpeciesRow.GravelGC = attr("GravelGC")
                                        If (Not IsDBNull(attr("RockGC"))) Then BySpeciesRow.RockGC = attr("RockGC")
                                        If (Not IsDBNull(attr("DuffGC"))) Then BySpeciesRow.DuffGC = attr("DuffGC")
                                        If (Not IsDBNull(attr("WoodGC"))) Then BySpeciesRow.WoodGC = attr("WoodGC")
                                        If (Not IsDBNull(attr("MossGC"))) Then BySpeciesRow.MossGC = attr("MossGC")
                                        If (Not IsDBNull(attr("CharGC"))) Then BySpeciesRow.CharGC = attr("CharGC")
                                        If (Not IsDBNull(attr("AshGC"))) Then BySpeciesRow.AshGC = attr("AshGC")
                                        If (Not IsDBNull(attr("BVegGC"))) Then BySpeciesRow.BVegGC = attr("BVegGC")
                                        If (Not IsDBNull(attr("WaterGC"))) Then BySpeciesRow.WaterGC = attr("WaterGC")

                                        'Fuels
                                        If (Not IsDBNull(attr("FBFM"))) Then BySpeciesRow.FBFM = attr("FBFM")
                                        If (Not IsDBNull(attr("FBFMCode"))) Then BySpeciesRow.FBFMCode = attr("FBFMCode")
                                        If (Not IsDBNull(attr("FBehavPic"))) Then BySpeciesRow.FBehavPic = attr("FBehavPic")
                                        ' SHT is one of the four columns the metric step at the
                                        ' end scales. Here it is stored exactly as the attribute
                                        ' data holds it, and the same is true for CBH, FLength and
                                        ' SRate below.
                                        If (Not IsDBNull(attr("SHT"))) Then BySpeciesRow.SHT = attr("SHT")
                                        If (Not IsDBNull(attr("CBH"))) Then BySpeciesRow.CBH = attr("CBH")
                                        If (Not IsDBNull(attr("CanopyC"))) Then BySpeciesRow.CanopyC = attr("CanopyC")
                                        If (Not IsDBNull(attr("FLength"))) Then BySpeciesRow.FLength = attr("FLength")
                                        ' SRate is copied raw here and later multiplied by the
                                        ' same factor as the three length columns when metric is
                                        ' checked.
                                        If (Not IsDBNull(attr("SRate"))) Then BySpeciesRow.SRate = attr("SRate")

                                        'Photos
                                        If (Not IsDBNull(attr("PhotoId"))) Then BySpeciesRow.PhotoSeries = attr("PhotoId")
                                        ' Just above, PhotoId lands in PhotoSeries, the one plain
                                        ' copy in this list whose target name differs from its
                                        ' source name. FSCSub, FSCVeg and FireID copy under their
                                        ' own names.
                                        If (Not IsDBNull(attr("FSCSub"))) Then BySpeciesRow.FSCSub = attr("FSCSub")
                                        If (Not IsDBNull(attr("FSCVeg"))) Then BySpeciesRow.FSCVeg = attr("FSCVeg")
                                        If (Not IsDBNull(attr("FireID"))) Then BySpeciesRow.FireID = attr("FireID")
                                        ' Photo1 to Photo10, each with its Az and Comm columns,
                                        ' are copied independently. A row can hold an azimuth or
                                        ' comment for a photo slot whose photo value is null.
                                        If (Not IsDBNull(attr("Photo1"))) Then BySpeciesRow.Photo1 = attr("Photo1")
                                        If (Not IsDBNull(attr("Photo1Az"))) Then BySpeciesRow.Photo1Az = attr("Photo1Az")
                                        If (Not IsDBNull(attr("Photo1Comm"))) Then BySpeciesRow.Photo1Comm = attr("Photo1Comm")
                                        If (Not IsDBNull(attr("Photo2"))) Then BySpeciesRow.Photo2 = attr("Photo2")
                                        If (Not IsDBNull(attr("Photo2Az"))) Then BySpeciesRow.Photo2Az = attr("Photo2Az")
                                        If (Not IsDBNull(attr("Photo2Comm"))) Then BySpeciesRow.Photo2Comm = attr("Photo2Comm")
                                        If (Not IsDBNull(attr("Photo3"))) Then BySpeciesRow.Photo3 = attr("Photo3")
                                        If (Not IsDBNull(attr("Photo3Az"))) Then BySpeciesRow.Photo3Az = attr("Photo3Az")
                                        If (Not IsDBNull(attr("Photo3Comm"))) Then BySpeciesRow.Photo3Comm = attr("Photo3Comm")
                                        If (Not IsDBNull(attr("Photo4"))) Then BySpeciesRow.Photo4 = attr("Photo4")
                                        If (Not IsDBNull(attr("Photo4Az"))) Then BySpeciesRow.Photo4Az = attr("Photo4Az")
                                        If (Not IsDBNull(attr("Photo4Comm"))) Then BySpeciesRow.Photo4Comm = attr("Photo4Comm")
                                        If (Not IsDBNull(attr("Photo5"))) Then BySpeciesRow.Photo5 = attr("Photo5")
                                        If (Not IsDBNull(attr("Photo5Az"))) Then BySpeciesRow.Photo5Az = attr("Photo5Az")
                                        If (Not IsDBNull(attr("Photo5Comm"))) Then BySpeciesRow.Photo5Comm = attr("Photo5Comm")
                                        If (Not IsDBNull(attr("Photo6"))) Then BySpeciesRow.Photo6 = attr("Photo6")
                                        If (Not IsDBNull(attr("Photo6Az"))) Then BySpeciesRow.Photo6Az = attr("Photo6Az")
                                        If (Not IsDBNull(attr("Photo6Comm"))) Then BySpeciesRow.Photo6Comm = attr("Photo6Comm")
                                        If (Not IsDBNull(attr("Photo7"))) Then BySpeciesRow.Photo7 = attr("Photo7")
                                        If (Not IsDBNull(attr("Photo7Az"))) Then BySpeciesRow.Photo7Az = attr("Photo7Az")
                                        If (Not IsDBNull(attr("Photo7Comm"))) Then BySpeciesRow.Photo7Comm = attr("Photo7Comm")
                                        If (Not IsDBNull(attr("Photo8"))) Then BySpeciesRow.Photo8 = attr("Photo8")
                                        If (Not IsDBNull(attr("Photo8Az"))) Then BySpeciesRow.Photo8Az = attr("Photo8Az")
                                        If (Not IsDBNull(attr("Photo8Comm"))) Then BySpeciesRow.Photo8Comm = attr("Photo8Comm")
                                        If (Not IsDBNull(attr("Photo9"))) Then BySpeciesRow.Photo9 = attr("Photo9")
                                        If (Not IsDBNull(attr("Photo9Az"))) Then BySpeciesRow.Photo9Az = attr("Photo9Az")
                                        If (Not IsDBNull(attr("Photo9Comm"))) Then BySpeciesRow.Photo9Comm = attr("Photo9Comm")
                                        If (Not IsDBNull(attr("Photo10"))) Then BySpeciesRow.Photo10 = attr("Photo10")
                                        If (Not IsDBNull(attr("Photo10Az"))) Then BySpeciesRow.Photo10Az = attr("Photo10Az")
                                        If (Not IsDBNull(attr("Photo10Comm"))) Then BySpeciesRow.Photo10Comm = attr("Photo10Comm")

                                        'Comment
                                        If (Not IsDBNull(attr("Comment"))) Then BySpeciesRow.Comment = attr("Comment")

                                        'UV1
                                        If (Not IsDBNull(attr("UV1"))) Then BySpeciesRow.UV1 = attr("UV1")

                                        'UV2
                                        If (Not IsDBNull(attr("UV2"))) Then BySpeciesRow.UV2 = attr("UV2")

                                        'UV3
                                        If (Not IsDBNull(attr("UV3"))) Then BySpeciesRow.UV3 = attr("UV3")

                                    End With
                                    ' Adding the row inserts it into DataSum_PD and moves it out
                                    ' of Detached, which makes the next attribute take a new row.
                                    ' Rows are appended in definition order, then sample order,
                                    ' then attribute order. If the add throws, the method stops in
                                    ' the Catch.
                                    WorkingDataset.DataSum_PD.AddDataSum_PDRow(BySpeciesRow)
                                Next attr

                            End With
                        Next sampleQB
                    Next
                Else
                End If

                'CrownLift
                BySpecies = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.Method.FindByMethod_GUID(New Guid("6BDB5AD6-934F-43f8-822B-898370B1553F"))
                ' The second pass reuses BySpecies for a different fixed method GUID and runs
                ' whether or not the first pass ran. When both methods exist, their rows share
                ' DataSum_PD, and this code writes no column recording which method a row came
                ' from.
                If (BySpecies Is Nothing = False) Then
                    ' A separate adapter for this method, built from the same sampleEvents list,
                    ' so both passes cover the same set of events.
                    Dim dt2 = My.Application.CurrentPELTALINDataInstance.DataTableFactory.GetDataTableTableAdapter(My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance, BySpecies, sampleEvents, My.Application.CurrentPELTALINDataInstance)

                    ' Same walk as the first pass. A definition row whose event has sample data
                    ' under both methods gets summary rows from each pass.
                    For Each DefRow As PELTALINSummaryDataSet.DataDefinitionRow In WorkingDataset.DataDefinition.Rows
                        ' As in the first pass, an event with no sample rows under this method
                        ' adds nothing here.
                        For Each sampleQB In dt2.GetSampleDataGivenSampleEvent(My.Application.CurrentPELTALINDataInstance.DataSet.SampleEvent.FindBySampleEvent_GUID(DefRow.SampleEvent_GUID))

                            ' New detached row per sample row, tested by the same Detached rule
                            ' before the attribute loop.
                            Dim BySpeciesRow As PELTALINSummaryDataSet.DataSum_PDRow = WorkingDataset.DataSum_PD.NewDataSum_PDRow

                            With BySpeciesRow

                                ' The plot-level copy matches the first pass line for line. A
                                ' change to which definition values reach the summary must be made
                                ' in both passes, or the rows from the two methods will differ.
                                If (Not DefRow.IsStrataNull) Then BySpeciesRow.Strata = DefRow.Strata
                                If (Not DefRow.IsPlotCountNull) Then BySpeciesRow.PlotCount = DefRow.PlotCount

                                If (Not DefRow.IsRegUnitNull) Then BySpeciesRow.RegUnit = DefRow.RegUnit
                                If (Not DefRow.IsProjUnitNull) Then BySpeciesRow.ProjUnit = DefRow.ProjUnit
                                If (Not DefRow.IsMacroplotNull) Then BySpeciesRow.Macroplot = DefRow.Macroplot
                                If (Not DefRow.IsMacroplot_GUIDNull) Then BySpeciesRow.Macroplot_GUID = DefRow.Macroplot_GUID
                                If (Not DefRow.IsMonStatusNull) Then BySpeciesRow.MonStatus = DefRow.MonStatus
                                ' Like the first pass, MonStatus and MonStatusOrd are copied only
                                ' when the definition row has them.
                                If (Not DefRow.IsMonStatusOrdNull) Then BySpeciesRow.MonStatusOrd = DefRow.MonStatusOrd

                                'Site Data
                                If (Not IsDBNull(sampleQB("SiteIndex"))) Then BySpeciesRow.SiteIndex = sampleQB("SiteIndex")

                                ' SiteIndSpp uses the same "None" or symbol rule as the first
                                ' pass, so this column is written on every row from either method.
                                If (IsDBNull(sampleQB("SiteIndSpp"))) Then
                                    BySpeciesRow.SiteIndSpp = "None"
                                Else
                                    Dim s_row As PELTALINDataSet.LocalSpeciesRow = My.Application.CurrentPELTALINDataInstance.DataSet.LocalSpecies.FindByLocalSpecies_GUID(sampleQB("SiteIndSpp"))
                                    If (s_row Is Nothing) Then
                                        BySpeciesRow.SiteIndSpp = "None"
                                    Else
                                        ' Symbols come from the same LocalSpecies table as the
                                        ' first pass, so one species shows the same symbol in rows
                                        ' from either method.
                                        BySpeciesRow.SiteIndSpp = s_row.LocalSpecies_Symbol
                                    End If
                                End If

                                'Attributes (In most cases, tree attributes repeat sample data multiple times for each tree)
                                If (dt2.GetAttributeDataGivenSampleData(sampleQB).Count = 0) Then
                                    'Still need to export sample data if there aren't any attributes
                                    WorkingDataset.DataSum_PD.AddDataSum_PDRow(BySpeciesRow)
                                End If
                                ' Snapshot taken after the site values, before any attribute
                                ' values, exactly as in the first pass. It keeps attribute values
                                ' of one row from leaking into the next.
                                Dim baseValues As Object() = BySpeciesRow.ItemArray
                                For Each attr As DataRow In dt2.GetAttributeDataGivenSampleData(sampleQB)
                                    ' Reuse test: the detached row serves the first attribute, and
                                    ' each added row forces a new one for the following attribute.
                                    If (BySpeciesRow.RowState <> DataRowState.Detached) Then
                                        BySpeciesRow = WorkingDataset.DataSum_PD.NewDataSum_PDRow
                                        ' Each new row restarts from the sample-level snapshot,
                                        ' not from the previous attribute's row.
                                        BySpeciesRow.ItemArray = baseValues
                                    End If

                                    With BySpeciesRow

                                        'Landtype Plot Conditions
                                        If (Not IsDBNull(attr("Landform"))) Then BySpeciesRow.Landform = attr("Landform")
                                        ' The landform and shape columns copy only when not null,
                                        ' as in the first pass.
                                        If (Not IsDBNull(attr("VShape"))) Then BySpeciesRow.VShape = attr("VShape")
                                        If (Not IsDBNull(attr("HShape"))) Then BySpeciesRow.HShape = attr("HShape")

                                        'Geology/Soils
                                        If (Not IsDBNull(attr("Geol1"))) Then BySpeciesRow.Geol1 = attr("Geol1")
                                        If (Not IsDBNull(attr("Geol2"))) Then BySpeciesRow.Geol2 = attr("Geol2")
                                        If (Not IsDBNull(attr("SoilTex"))) Then BySpeciesRow.SoilTex = attr("SoilTex")

                                        'Ecosystem Disturbances
                                        If (Not IsDBNull(attr("EType"))) Then BySpeciesRow.EType = attr("EType")
                                        If (Not IsDBNull(attr("ESev"))) Then BySpeciesRow.ESev = attr("ESev")

                                        'Cover Components
                                        If (Not IsDBNull(attr("TreeC"))) Then BySpeciesRow.TreeC = attr("TreeC")
                                        If (Not IsDBNull(attr("SeedC"))) Then BySpeciesRow.SeedC = attr("SeedC")
                                        If (Not IsDBNull(attr("SapC"))) Then BySpeciesRow.SapC = attr("SapC")
                                        If (Not IsDBNull(attr("PoleC"))) Then BySpeciesRow.PoleC = attr("PoleC")
                                        If (Not IsDBNull(attr("MedC"))) Then BySpeciesRow.MedC = attr("MedC")
                                        If (Not IsDBNull(attr("LTreeC"))) Then BySpeciesRow.LTreeC = attr("LTreeC")
                                        If (Not IsDBNull(attr("VLTreeC"))) Then BySpeciesRow.VLTreeC = attr("VLTreeC")
                                        If (Not IsDBNull(attr("ShrubC"))) Then BySpeciesRow.ShrubC = attr("ShrubC")
                                        If (Not IsDBNull(attr("LShrubC"))) Then BySpeciesRow.LShrubC = attr("LShrubC")
                                        If (Not IsDBNull(attr("MShrubC"))) Then BySpeciesRow.MShrubC = attr("MShrubC")
                                        If (Not IsDBNull(attr("TShrubC"))) Then BySpeciesRow.TShrubC = attr("TShrubC")
                                        If (Not IsDBNull(attr("GramC"))) Then BySpeciesRow.GramC = attr("GramC")
                                        If (Not IsDBNull(attr("ForbC"))) Then BySpeciesRow.ForbC = attr("ForbC")
                                        If (Not IsDBNull(attr("FernC"))) Then BySpeciesRow.FernC = attr("FernC")
                                        If (Not IsDBNull(attr("MossC"))) Then BySpeciesRow.MossC = attr("MossC")

                                        'USpp1
                                        If (IsDBNull(attr("USpp1_GUID"))) Then
                                            ' Species columns here use the same "None" or symbol
                                            ' rule; they are written on every attribute row of
                                            ' this pass too.
                                            BySpeciesRow.USpp1 = "None"
                                        Else
                                            Dim s_row As PELTALINDataSet.LocalSpeciesRow = My.Application.CurrentPELTALINDataInstance.DataSet.LocalSpecies.FindByLocalSpecies_GUID(attr("USpp1_GUID"))
                                            If (s_row Is Nothing) Then
                                                BySpeciesRow.USpp1 = "None"
                                            Else
                                                BySpeciesRow.USpp1 = s_row.LocalSpecies_Symbol
                                            End If
                                        End If

                                        'USpp2
                                        If (IsDBNull(attr("USpp2_GUID"))) Then
                                            BySpeciesRow.USpp2 = "None"
                                        Else
                                            Dim s_row As PELTALINDataSet.LocalSpeciesRow = My.Application.CurrentPELTALINDataInstance.DataSet.LocalSpecies.FindByLocalSpecies_GUID(attr("USpp2_GUID"))
                                            If (s_row Is Nothing) Then
                                                BySpeciesRow.USpp2 = "None"
                                            Else
                                                BySpeciesRow.USpp2 = s_row.LocalSpecies_Symbol
                                            End If
                                        End If

                                        'MSpp1
                                        If (IsDBNull(attr("MSpp1_GUID"))) Then
                                            BySpeciesRow.MSpp1 = "None"
                                        Else
                                            Dim s_row As PELTALINDataSet.LocalSpeciesRow = My.Application.CurrentPELTALINDataInstance.DataSet.LocalSpecies.FindByLocalSpecies_GUID(attr("MSpp1_GUID"))
                                            If (s_row Is Nothing) Then
                                                BySpeciesRow.MSpp1 = "None"
                                            Else
                                                BySpeciesRow.MSpp1 = s_row.LocalSpecies_Symbol
                                            End If
                                        End If

                                        'MSpp2
                                        If (IsDBNull(attr("MSpp2_GUID"))) Then
                                            BySpeciesRow.MSpp2 = "None"
                                        Else
                                            Dim s_row As PELTALINDataSet.LocalSpeciesRow = My.Application.CurrentPELTALINDataInstance.DataSet.LocalSpecies.FindByLocalSpecies_GUID(attr("MSpp2_GUID"))
                                            If (s_row Is Nothing) Then
                                                BySpeciesRow.MSpp2 = "None"
                                            Else
                                                BySpeciesRow.MSpp2 = s_row.LocalSpecies_Symbol
                                            End If
                                        End If

                                        'LSpp1
                                        If (IsDBNull(attr("LSpp1_GUID"))) Then
                                            BySpeciesRow.LSpp1 = "None"
                                        Else
                                            Dim s_row As PELTALINDataSet.LocalSpeciesRow = My.Application.CurrentPELTALINDataInstance.DataSet.LocalSpecies.FindByLocalSpecies_GUID(attr("LSpp1_GUID"))
                                            If (s_row Is Nothing) Then
                                                BySpeciesRow.LSpp1 = "None"
                                            Else
                                                BySpeciesRow.LSpp1 = s_row.LocalSpecies_Symbol
                                            End If
                                        End If

                                        'LSpp2
                                        If (IsDBNull(attr("LSpp2_GUID"))) Then
                                            BySpeciesRow.LSpp2 = "None"
                                        Else
                                            Dim s_row As PELTALINDataSet.LocalSpeciesRow = My.Application.CurrentPELTALINDataInstance.DataSet.LocalSpecies.FindByLocalSpecies_GUID(attr("LSpp2_GUID"))
                                            If (s_row Is Nothing) Then
                                                BySpeciesRow.LSpp2 = "None"
                                            Else
                                                BySpeciesRow.LSpp2 = s_row.LocalSpecies_Symbol
                                            End If
                                        End If

                                        'Tree Parameters
                                        If (Not IsDBNull(attr("PVTId"))) Then BySpeciesRow.PVTId = attr("PVTId")
                                        ' Tree-parameter columns stay at their default when the
                                        ' attribute value is null.
                                        If (Not IsDBNull(attr("PotForm"))) Then BySpeciesRow.PotForm = attr("PotForm")

                                        'Ground Cover
                                        If (Not IsDBNull(attr("BSoilGC"))) Then BySpeciesRow.BSoilGC = attr("BSoilGC")
                                        If (Not IsDBNull(attr("GravelGC"))) Then BySpeciesRow.GravelGC = attr("GravelGC")
                                        If (Not IsDBNull(attr("RockGC"))) Then BySpeciesRow.RockGC = attr("RockGC")
                                        If (Not IsDBNull(attr("DuffGC"))) Then BySpeciesRow.DuffGC = attr("DuffGC")
                                        If (Not IsDBNull(attr("WoodGC"))) Then BySpeciesRow.WoodGC = attr("WoodGC")
                                        If (Not IsDBNull(attr("MossGC"))) Then BySpeciesRow.MossGC = attr("MossGC")
                                        If (Not IsDBNull(attr("CharGC"))) Then BySpeciesRow.CharGC = attr("CharGC")
                                        If (Not IsDBNull(attr("AshGC"))) Then BySpeciesRow.AshGC = attr("AshGC")
                                        If (Not IsDBNull(attr("BVegGC"))) Then BySpeciesRow.BVegGC = attr("BVegGC")
                                        If (Not IsDBNull(attr("WaterGC"))) Then BySpeciesRow.WaterGC = attr("WaterGC")

                                        'Fuels
                                        If (Not IsDBNull(attr("FBFM"))) Then BySpeciesRow.FBFM = attr("FBFM")
                                        If (Not IsDBNull(attr("FBFMCode"))) Then BySpeciesRow.FBFMCode = attr("FBFMCode")
                                        If (Not IsDBNull(attr("FBehavPic"))) Then BySpeciesRow.FBehavPic = attr("FBehavPic")
                                        ' SHT, CBH, FLength and SRate from this method are also
                                        ' raw here; the metric step below scales them in the same
                                        ' way as the first pass's rows.
                                        If (Not IsDBNull(attr("SHT"))) Then BySpeciesRow.SHT = attr("SHT")
                                        If (Not IsDBNull(attr("CBH"))) Then BySpeciesRow.CBH = attr("CBH")
                                        If (Not IsDBNull(attr("CanopyC"))) Then BySpeciesRow.CanopyC = attr("CanopyC")
                                        If (Not IsDBNull(attr("FLength"))) Then BySpeciesRow.FLength = attr("FLength")
                                        If (Not IsDBNull(attr("SRate"))) Then BySpeciesRow.SRate = attr("SRate")

                                        'Photos
                                        If (Not IsDBNull(attr("PhotoId"))) Then BySpeciesRow.PhotoSeries = attr("PhotoId")
                                        If (Not IsDBNull(attr("FSCSub"))) Then BySpeciesRow.FSCSub = attr("FSCSub")
                                        If (Not IsDBNull(attr("FSCVeg"))) Then BySpeciesRow.FSCVeg = attr("FSCVeg")
                                        If (Not IsDBNull(attr("FireID"))) Then BySpeciesRow.FireID = attr("FireID")
                                        If (Not IsDBNull(attr("Photo1"))) Then BySpeciesRow.Photo1 = attr("Photo1")
                                        If (Not IsDBNull(attr("Photo1Az"))) Then BySpeciesRow.Photo1Az = attr("Photo1Az")
                                        If (Not IsDBNull(attr("Photo1Comm"))) Then BySpeciesRow.Photo1Comm = attr("Photo1Comm")
                                        If (Not IsDBNull(attr("Photo2"))) Then BySpeciesRow.Photo2 = attr("Photo2")
                                        If (Not IsDBNull(attr("Photo2Az"))) Then BySpeciesRow.Photo2Az = attr("Photo2Az")
                                        If (Not IsDBNull(attr("Photo2Comm"))) Then BySpeciesRow.Photo2Comm = attr("Photo2Comm")
                                        If (Not IsDBNull(attr("Photo3"))) Then BySpeciesRow.Photo3 = attr("Photo3")
                                        If (Not IsDBNull(attr("Photo3Az"))) Then BySpeciesRow.Photo3Az = attr("Photo3Az")
                                        If (Not IsDBNull(attr("Photo3Comm"))) Then BySpeciesRow.Photo3Comm = attr("Photo3Comm")
                                        If (Not IsDBNull(attr("Photo4"))) Then BySpeciesRow.Photo4 = attr("Photo4")
                                        If (Not IsDBNull(attr("Photo4Az"))) Then BySpeciesRow.Photo4Az = attr("Photo4Az")
                                        If (Not IsDBNull(attr("Photo4Comm"))) Then BySpeciesRow.Photo4Comm = attr("Photo4Comm")
                                        If (Not IsDBNull(attr("Photo5"))) Then BySpeciesRow.Photo5 = attr("Photo5")
                                        If (Not IsDBNull(attr("Photo5Az"))) Then BySpeciesRow.Photo5Az = attr("Photo5Az")
                                        If (Not IsDBNull(attr("Photo5Comm"))) Then BySpeciesRow.Photo5Comm = attr("Photo5Comm")
                                        If (Not IsDBNull(attr("Photo6"))) Then BySpeciesRow.Photo6 = attr("Photo6")
                                        If (Not IsDBNull(attr("Photo6Az"))) Then BySpeciesRow.Photo6Az = attr("Photo6Az")
                                        If (Not IsDBNull(attr("Photo6Comm"))) Then BySpeciesRow.Photo6Comm = attr("Photo6Comm")
                                        If (Not IsDBNull(attr("Photo7"))) Then BySpeciesRow.Photo7 = attr("Photo7")
                                        If (Not IsDBNull(attr("Photo7Az"))) Then BySpeciesRow.Photo7Az = attr("Photo7Az")
                                        If (Not IsDBNull(attr("Photo7Comm"))) Then BySpeciesRow.Photo7Comm = attr("Photo7Comm")
                                        If (Not IsDBNull(attr("Photo8"))) Then BySpeciesRow.Photo8 = attr("Photo8")
                                        If (Not IsDBNull(attr("Photo8Az"))) Then BySpeciesRow.Photo8Az = attr("Photo8Az")
                                        If (Not IsDBNull(attr("Photo8Comm"))) Then BySpeciesRow.Photo8Comm = attr("Photo8Comm")
                                        If (Not IsDBNull(attr("Photo9"))) Then BySpeciesRow.Photo9 = attr("Photo9")
                                        If (Not IsDBNull(attr("Photo9Az"))) Then BySpeciesRow.Photo9Az = attr("Photo9Az")
                                        If (Not IsDBNull(attr("Photo9Comm"))) Then BySpeciesRow.Photo9Comm = attr("Photo9Comm")
                                        If (Not IsDBNull(attr("Photo10"))) Then BySpeciesRow.Photo10 = attr("Photo10")
                                        If (Not IsDBNull(attr("Photo10Az"))) Then BySpeciesRow.Photo10Az = attr("Photo10Az")
                                        If (Not IsDBNull(attr("Photo10Comm"))) Then BySpeciesRow.Photo10Comm = attr("Photo10Comm")

                                        'Comment
                                        If (Not IsDBNull(attr("Comment"))) Then BySpeciesRow.Comment = attr("Comment")

                                        'UV1
                                        If (Not IsDBNull(attr("UV1"))) Then BySpeciesRow.UV1 = attr("UV1")

                                        'UV2
                                        If (Not IsDBNull(attr("UV2"))) Then BySpeciesRow.UV2 = attr("UV2")

                                        'UV3
                                        If (Not IsDBNull(attr("UV3"))) Then BySpeciesRow.UV3 = attr("UV3")

                                    End With
                                    ' Adds the per-attribute row. Its state becomes Added, so the
                                    ' next attribute of this sample gets a new row.
                                    WorkingDataset.DataSum_PD.AddDataSum_PDRow(BySpeciesRow)
                                Next attr
                            End With
                        Next sampleQB
                    Next
                Else
                End If
                ' The unit conversion runs after both methods' branches, whichever of them
                ' is found in the protocol. It walks every row in DataSum_PD at that point,
                ' including the rows added by either method above. It must stay after both
                ' fill loops, because any row added later would keep its original units.
                If (radMetric.Checked) Then
                    ' radMetric is read only here, after both passes, so the choice applies to
                    ' every row in DataSum_PD, including rows that were in the table before this
                    ' call. Example: SHT 10 becomes 3.048, and CBH 0 stays 0.
                    For Each Row In WorkingDataset.DataSum_PD
                        ' The null check is needed because reading a null typed column throws
                        ' StrongTypingException; null columns stay null and are not touched.
                        If (Row.IsSHTNull = False) Then
                            ' 0.3048 is the number of metres in one foot. The value is multiplied
                            ' in place, so a row that is converted twice would be scaled twice.
                            Row.SHT *= 0.3048
                        End If
                        If (Row.IsCBHNull = False) Then
                            Row.CBH *= 0.3048
                        End If
                        If (Row.IsFLengthNull = False) Then
                            Row.FLength *= 0.3048
                        End If
                        If (Row.IsSRateNull = False) Then
                            ' SRate receives the same factor as the three length columns.
                            Row.SRate *= 0.3048
                        End If
                    Next
                End If

            Catch ex As Exception
                ' The exception is logged with the second argument False and is not rethrown. The
                ' caller gets no signal of failure beyond a DataSum_PD that may be partly filled
                ' or left unconverted.
                ExceptionHandling.LogExceptionInFunction(ex, False)
            Finally

            End Try
        End Sub


#End Region

    End Class
End Namespace
