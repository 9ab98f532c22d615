Imports PELTALIN.ClassLibrary.WinControls
Imports PELTALIN.DataCapture.SummaryReports

Namespace WinControls.Analysis

    Partial Public Class Analysis_Builder
        Inherits AbstractBuilderControl

#Region "Class Variables"
#End Region

#Region "Procedures"
#Region "Fuel Calc Report"

        ''' <summary>
        ''' Adds one Photos row to WorkingDataset for each filled photo slot. The slots come from
        ''' the attribute data of every sample event listed in SummaryDataSet.DataDefinition, across
        ''' three kinds of monitoring data. Rows are only appended and nothing is cleared first, so
        ''' a second call on the same dataset lists every photo twice. Neither parameter is
        ''' reassigned here, so the caller sees only the added rows.
        ''' </summary>
        Private Sub FillFuelCalcPhotoTable(ByRef WorkingDataset As FuelCalcDataSet, ByRef SummaryDataSet As PELTALIN.DataAccessModule.PELTALINDataAccess.PELTALINSummaryDataSet)
            ' All three adapters start as Nothing. Each is assigned only when its method is found,
            ' and the blocks below test for Nothing before using it.
            Dim dta As PELTALIN.DataAccessModule.PELTALINDataAccess.DataTableTableAdapter = Nothing
            ' dtaBL is assigned only from the second method lookup and read only in the second
            ' block of the second pass. It never serves the first or third kind.
            Dim dtaBL As PELTALIN.DataAccessModule.PELTALINDataAccess.DataTableTableAdapter = Nothing
            ' dtaBV is assigned only from the third method lookup. Of the three adapters, only its
            ' attribute rows are read up to Photo20.
            Dim dtaBV As PELTALIN.DataAccessModule.PELTALINDataAccess.DataTableTableAdapter = Nothing

            ' proMethod holds the result of the first method lookup. It is read only to decide
            ' whether dta is built and as an argument to the factory, and it is not used again
            ' after that.
            Dim proMethod As PELTALIN.DataAccessModule.ProtocolManagerDataAccess.PMDataSet.MethodRow
            ' dsSEs is filled in the first pass and handed to the factory together with proMethod.
            ' The second pass never reads it back and looks each sample event up by GUID instead.
            Dim dsSEs As New List(Of PELTALIN.DataAccessModule.PELTALINDataAccess.PELTALINDataSet.SampleEventRow)
            ' proMethod2 follows the same pattern as proMethod. It pairs only with dsSEs2 and
            ' dtaBL, so a missing second method affects nothing but the second kind.
            Dim proMethod2 As PELTALIN.DataAccessModule.ProtocolManagerDataAccess.PMDataSet.MethodRow
            ' dsSEs2 goes only to the factory call for the second method. Its entries match dsSEs
            ' position for position, including any Nothing entries.
            Dim dsSEs2 As New List(Of PELTALIN.DataAccessModule.PELTALINDataAccess.PELTALINDataSet.SampleEventRow)
            ' proMethod3 pairs only with dsSEs3 and dtaBV. Its lookup runs whether or not the
            ' first two lookups succeeded.
            Dim proMethod3 As PELTALIN.DataAccessModule.ProtocolManagerDataAccess.PMDataSet.MethodRow
            ' dsSEs3 serves only the third factory call. With 4 DataDefinition rows it ends the
            ' first pass holding 4 entries, the same count as the other two lists.
            Dim dsSEs3 As New List(Of PELTALIN.DataAccessModule.PELTALINDataAccess.PELTALINDataSet.SampleEventRow)

            ' One variable is reused for every slot. It points at a new row each time, so rows
            ' already added are never changed afterwards.
            Dim photosRow As FuelCalcDataSet.PhotosRow
            ' useStrata is set once, before any data is read. Every slot block of all three kinds
            ' reads it, so one call never mixes stratum labels with macroplot labels.
            Dim useStrata As Boolean
            ' The choice is made by an exact text match on the selected item. Only "No
            ' Stratification" labels photos by macroplot. Any other entry labels them by stratum,
            ' including one with different wording or casing. This runs before the Try, so an
            ' exception here, such as from having nothing selected, reaches the caller instead of
            ' the log.
            Select Case Me.cboStratification.SelectedItem.ToString
                ' The comparison is made on the text that SelectedItem.ToString returns, so the
                ' item's type matters only through that text.
                Case "No Stratification"
                    ' With False, every PlotID written below comes from Macroplot, and the Strata
                    ' column of DataDefinition is not read at all.
                    useStrata = False
                Case Else
                    ' With True, every PlotID comes from Strata, and the Macroplot column is not
                    ' read at all.
                    useStrata = True
            End Select

            ' The Try also covers the three adapter builds. An exception inside
            ' GetDataTableTableAdapter is logged the same way as one from reading a slot. If the
            ' failure comes in the first pass or while the adapters are built, the second pass
            ' never starts and Photos gains no rows from this call.
            Try
                ' The first pass fills all three lists with the same contents, one sample event
                ' row per DataDefinition row and in the same order. Each adapter still gets its
                ' own list object. A GUID with no matching sample event adds Nothing to the lists
                ' instead of being skipped. A sample event named by two DataDefinition rows
                ' appears twice, and its photos are later added twice.
                For Each row As PELTALIN.DataAccessModule.PELTALINDataAccess.PELTALINSummaryDataSet.DataDefinitionRow In SummaryDataSet.DataDefinition.Rows
                    ' An empty DataDefinition table leaves all three lists empty. The second pass
                    ' then adds nothing, even when the adapters exist.
                    dsSEs.Add(My.Application.CurrentPELTALINDataInstance.DataSet.SampleEvent.FindBySampleEvent_GUID(row.SampleEvent_GUID))
                    ' Each of the three Add calls runs its own FindBySampleEvent_GUID. With 5
                    ' DataDefinition rows, the first pass makes 15 lookups covering the same 5
                    ' GUIDs.
                    dsSEs2.Add(My.Application.CurrentPELTALINDataInstance.DataSet.SampleEvent.FindBySampleEvent_GUID(row.SampleEvent_GUID))
                    ' dsSEs3 receives the lookup for the same GUID at the same position as the two
                    ' lists above. This keeps all three lists the same length.
                    dsSEs3.Add(My.Application.CurrentPELTALINDataInstance.DataSet.SampleEvent.FindBySampleEvent_GUID(row.SampleEvent_GUID))
                Next

                ' The adapter is built only when the protocol holds this method. If the lookup
                ' returns Nothing, dta stays Nothing and the first block below is skipped for
                ' every DataDefinition row, with no message. The other two kinds still run.
                proMethod = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.Method.FindByMethod_GUID(New Guid("eafdb640-b0be-46c4-8063-53226c629134"))
                ' The factory receives the protocol instance, the method row, the sample event
                ' list and the current data instance. The adapter is built once here and then
                ' reused for every DataDefinition row in the second pass.
                If Not proMethod Is Nothing Then dta = My.Application.CurrentPELTALINDataInstance.DataTableFactory.GetDataTableTableAdapter(My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance, proMethod, dsSEs, My.Application.CurrentPELTALINDataInstance)

                ' Same rule as the first method: if it is not found, dtaBL stays Nothing and the
                ' second kind adds no photos.
                proMethod2 = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.Method.FindByMethod_GUID(New Guid("6bdb5ad6-934f-43f8-822b-898370b1553f"))
                ' dtaBL is built from dsSEs2, its own list object, so it shares no list with dta.
                If Not proMethod2 Is Nothing Then dtaBL = My.Application.CurrentPELTALINDataInstance.DataTableFactory.GetDataTableTableAdapter(My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance, proMethod2, dsSEs2, My.Application.CurrentPELTALINDataInstance)

                ' Same rule again: if it is not found, dtaBV stays Nothing and the third kind adds
                ' no photos.
                proMethod3 = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.Method.FindByMethod_GUID(New Guid("4615b42e-7b0c-4a74-a430-81f0d80f1fd1"))
                ' dtaBV is built last. Its lookup does not depend on the outcome of the first two,
                ' so any combination of the three adapters can exist.
                If Not proMethod3 Is Nothing Then dtaBV = My.Application.CurrentPELTALINDataInstance.DataTableFactory.GetDataTableTableAdapter(My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance, proMethod3, dsSEs3, My.Application.CurrentPELTALINDataInstance)

                ' This second pass has to come after all three adapters are built, because each
                ' adapter was created from the complete list gathered in the first pass. Rows
                ' reach Photos in this order: by DataDefinition row; within each, the dta photos,
                ' then dtaBL, then dtaBV; within one kind, by sample data row, then attribute row,
                ' then ascending slot number.
                For Each row As PELTALIN.DataAccessModule.PELTALINDataAccess.PELTALINSummaryDataSet.DataDefinitionRow In SummaryDataSet.DataDefinition.Rows

                    ' dta is not reassigned inside this loop, so this test gives the same result
                    ' for every DataDefinition row.
                    If Not dta Is Nothing Then
                        ' The sample event is looked up again by GUID instead of being taken from
                        ' dsSEs. This pass therefore does not depend on list positions lining up
                        ' with DataDefinition rows.
                        For Each dr As DataRow In dta.GetSampleDataGivenSampleEvent(My.Application.CurrentPELTALINDataInstance.DataSet.SampleEvent.FindBySampleEvent_GUID(row.SampleEvent_GUID))
                            ' Each attribute row of this kind is checked for ten photo slots. For
                            ' example, a sample event with 2 sample data rows of 3 attribute rows
                            ' each can add at most 2 × 3 × 10 = 60 Photos rows from this kind.
                            For Each dr1 As DataRow In dta.GetAttributeDataGivenSampleData(dr)
                                ' NewPhotosRow only creates a detached row with the table's
                                ' schema. The row joins the table at AddPhotosRow below. A
                                ' candidate that is never added leaves nothing behind in
                                ' WorkingDataset.
                                photosRow = WorkingDataset.Photos.NewPhotosRow
                                ' Inside this With block, each member that starts with a dot sets
                                ' a column on the detached row held in photosRow.
                                With photosRow
                                    ' PlotID holds either the stratum or the macroplot, depending
                                    ' on useStrata. Both values come from the same DataDefinition
                                    ' row, so every photo of one sample event carries the same
                                    ' label. Unlike MonStatus, Strata and Macroplot are read with
                                    ' no null test, so the chosen column must hold a value.
                                    If useStrata Then
                                        ' Stratum labels are coarser than macroplot labels. Photos
                                        ' from two macroplots in the same stratum share one PlotID
                                        ' here, so this column alone cannot tell them apart.
                                        .PlotID = row.Strata
                                    Else
                                        ' With macroplot labels, two DataDefinition rows that hold
                                        ' the same Macroplot value give their photos the same
                                        ' PlotID, even when they name different sample events.
                                        .PlotID = row.Macroplot
                                    End If
                                    ' Status and its order are each tested on their own. A Photos
                                    ' row can get one without the other, and a missing value
                                    ' leaves that column unset instead of copying a null.
                                    If Not row.IsMonStatusNull Then .MonStatus = row.MonStatus
                                    ' The source column is MonStatusOrd and the target is
                                    ' MonStatusOrder. Because the names differ, a search for one
                                    ' name will not find the other.
                                    If Not row.IsMonStatusOrdNull Then .MonStatusOrder = row.MonStatusOrd

                                    ' The column names come from the slot number: "PhotoN" holds
                                    ' the file name, "PhotoNAz" the bearing and "PhotoNComm" the
                                    ' comments. If any of these columns is missing from the
                                    ' attribute table, Item throws, and the Catch at the end then
                                    ' stops the whole fill at this point.
                                    If Not IsDBNull(dr1.Item("Photo1")) Then .Filename = CType(dr1.Item("Photo1"), String)
                                    ' The bearing is converted to Decimal. A stored value that
                                    ' cannot be converted throws and, like a missing column, ends
                                    ' the fill here.
                                    If Not IsDBNull(dr1.Item("Photo1Az")) Then .Azimuth = CType(dr1.Item("Photo1Az"), Decimal)
                                    ' The comment is converted to String with CType, so a numeric
                                    ' stored value arrives as its text form.
                                    If Not IsDBNull(dr1.Item("Photo1Comm")) Then .Comments = CType(dr1.Item("Photo1Comm"), String)
                                End With
                                ' The file name alone decides whether a slot is kept. A slot whose
                                ' bearing or comment is filled but whose file name is DBNull is
                                ' dropped, and its bearing and comment go with it. For example, an
                                ' attribute row with Photo1 and Photo3 filled and Photo2 null
                                ' yields two Photos rows, one for slot 1 and one for slot 3.
                                If Not IsDBNull(dr1.Item("Photo1")) Then WorkingDataset.Photos.AddPhotosRow(photosRow)

                                ' Each slot starts from a fresh row. A bearing or comment from the
                                ' previous slot therefore cannot carry over into this one when
                                ' this slot's own columns are null.
                                photosRow = WorkingDataset.Photos.NewPhotosRow
                                ' The slot 2 block reads the same DataDefinition row and attribute
                                ' row as the slot 1 block. Only the slot number in the column
                                ' names changes.
                                With photosRow
                                    ' useStrata is read again, but it cannot change during the
                                    ' call, so slot 2 always gets the same kind of label as slot
                                    ' 1.
                                    If useStrata Then
                                        .PlotID = row.Strata
                                    Else
                                        .PlotID = row.Macroplot
                                    End If
                                    If Not row.IsMonStatusNull Then .MonStatus = row.MonStatus
                                    ' The status values are copied onto every candidate row
                                    ' separately. Each kept Photos row therefore carries its own
                                    ' copy and does not refer back to the DataDefinition row.
                                    If Not row.IsMonStatusOrdNull Then .MonStatusOrder = row.MonStatusOrd

                                    ' Same rules as slot 1. The blocks differ only in the slot
                                    ' number inside the column names, so a change to one block has
                                    ' to be repeated in every slot of all three kinds.
                                    If Not IsDBNull(dr1.Item("Photo2")) Then .Filename = CType(dr1.Item("Photo2"), String)
                                    ' CType to Decimal parses a string value as a number and
                                    ' converts a numeric value directly. A stored 270, for
                                    ' example, becomes Decimal 270 on this row.
                                    If Not IsDBNull(dr1.Item("Photo2Az")) Then .Azimuth = CType(dr1.Item("Photo2Az"), Decimal)
                                    If Not IsDBNull(dr1.Item("Photo2Comm")) Then .Comments = CType(dr1.Item("Photo2Comm"), String)
                                End With
                                ' Example: an attribute row with only Photo1 and Photo2 filled has
                                ' added exactly two rows after this line. The eight candidate rows
                                ' it builds for slots 3 to 10 are all discarded.
                                If Not IsDBNull(dr1.Item("Photo2")) Then WorkingDataset.Photos.AddPhotosRow(photosRow)

                                ' Slot 3 begins. From here to slot 10, each block repeats the same
                                ' steps with the next number in the column names.
                                photosRow = WorkingDataset.Photos.NewPhotosRow
                                With photosRow
                                    If useStrata Then
                                        .PlotID = row.Strata
                                    Else
                                        .PlotID = row.Macroplot
                                    End If
                                    If Not row.IsMonStatusNull Then .MonStatus = row.MonStatus
                                    If Not row.IsMonStatusOrdNull Then .MonStatusOrder = row.MonStatusOrd

                                    If Not IsDBNull(dr1.Item("Photo3")) Then .Filename = CType(dr1.Item("Photo3"), String)
                                    If Not IsDBNull(dr1.Item("Photo3Az")) Then .Azimuth = CType(dr1.Item("Photo3Az"), Decimal)
                                    If Not IsDBNull(dr1.Item("Photo3Comm")) Then .Comments = CType(dr1.Item("Photo3Comm"), String)
                                End With
                                ' After slot 3, an attribute row with every slot filled has added
                                ' three rows. One with every slot null has added none, though it
                                ' has still built three detached rows.
                                If Not IsDBNull(dr1.Item("Photo3")) Then WorkingDataset.Photos.AddPhotosRow(photosRow)

                                photosRow = WorkingDataset.Photos.NewPhotosRow
                                With photosRow
                                    If useStrata Then
                                        .PlotID = row.Strata
                                    Else
                                        .PlotID = row.Macroplot
                                    End If
                                    If Not row.IsMonStatusNull Then .MonStatus = row.MonStatus
                                    If Not row.IsMonStatusOrdNull Then .MonStatusOrder = row.MonStatusOrd

                                    If Not IsDBNull(dr1.Item("Photo4")) Then .Filename = CType(dr1.Item("Photo4"), String)
                                    If Not IsDBNull(dr1.Item("Photo4Az")) Then .Azimuth = CType(dr1.Item("Photo4Az"), Decimal)
                                    If Not IsDBNull(dr1.Item("Photo4Comm")) Then .Comments = CType(dr1.Item("Photo4Comm"), String)
                                End With
                                ' A kept slot 4 row lands after the slot 3 row of the same
                                ' attribute row and before any row of the next attribute row.
                                If Not IsDBNull(dr1.Item("Photo4")) Then WorkingDataset.Photos.AddPhotosRow(photosRow)

                                photosRow = WorkingDataset.Photos.NewPhotosRow
                                With photosRow
                                    If useStrata Then
                                        .PlotID = row.Strata
                                    Else
                                        .PlotID = row.Macroplot
                                    End If
                                    If Not row.IsMonStatusNull Then .MonStatus = row.MonStatus
                                    If Not row.IsMonStatusOrdNull Then .MonStatusOrder = row.MonStatusOrd

                                    If Not IsDBNull(dr1.Item("Photo5")) Then .Filename = CType(dr1.Item("Photo5"), String)
                                    If Not IsDBNull(dr1.Item("Photo5Az")) Then .Azimuth = CType(dr1.Item("Photo5Az"), Decimal)
                                    If Not IsDBNull(dr1.Item("Photo5Comm")) Then .Comments = CType(dr1.Item("Photo5Comm"), String)
                                End With
                                ' After slot 5, an attribute row of this kind can add at most five
                                ' more rows, one for each of slots 6 to 10.
                                If Not IsDBNull(dr1.Item("Photo5")) Then WorkingDataset.Photos.AddPhotosRow(photosRow)

                                photosRow = WorkingDataset.Photos.NewPhotosRow
                                With photosRow
                                    If useStrata Then
                                        .PlotID = row.Strata
                                    Else
                                        .PlotID = row.Macroplot
                                    End If
                                    If Not row.IsMonStatusNull Then .MonStatus = row.MonStatus
                                    If Not row.IsMonStatusOrdNull Then .MonStatusOrder = row.MonStatusOrd

                                    If Not IsDBNull(dr1.Item("Photo6")) Then .Filename = CType(dr1.Item("Photo6"), String)
                                    If Not IsDBNull(dr1.Item("Photo6Az")) Then .Azimuth = CType(dr1.Item("Photo6Az"), Decimal)
                                    If Not IsDBNull(dr1.Item("Photo6Comm")) Then .Comments = CType(dr1.Item("Photo6Comm"), String)
                                End With
                                ' A filled Photo6 with a null Photo6Az gives a kept row with
                                ' Azimuth left unset. No bearing is taken from any other slot.
                                If Not IsDBNull(dr1.Item("Photo6")) Then WorkingDataset.Photos.AddPhotosRow(photosRow)

                                photosRow = WorkingDataset.Photos.NewPhotosRow
                                With photosRow
                                    If useStrata Then
                                        .PlotID = row.Strata
                                    Else
                                        .PlotID = row.Macroplot
                                    End If
                                    If Not row.IsMonStatusNull Then .MonStatus = row.MonStatus
                                    If Not row.IsMonStatusOrdNull Then .MonStatusOrder = row.MonStatusOrd

                                    If Not IsDBNull(dr1.Item("Photo7")) Then .Filename = CType(dr1.Item("Photo7"), String)
                                    If Not IsDBNull(dr1.Item("Photo7Az")) Then .Azimuth = CType(dr1.Item("Photo7Az"), Decimal)
                                    If Not IsDBNull(dr1.Item("Photo7Comm")) Then .Comments = CType(dr1.Item("Photo7Comm"), String)
                                End With
                                ' A slot 7 row is added only when Photo7 itself is filled. A
                                ' filled Photo6 or Photo8 has no effect on this test.
                                If Not IsDBNull(dr1.Item("Photo7")) Then WorkingDataset.Photos.AddPhotosRow(photosRow)

                                photosRow = WorkingDataset.Photos.NewPhotosRow
                                With photosRow
                                    If useStrata Then
                                        .PlotID = row.Strata
                                    Else
                                        .PlotID = row.Macroplot
                                    End If
                                    If Not row.IsMonStatusNull Then .MonStatus = row.MonStatus
                                    If Not row.IsMonStatusOrdNull Then .MonStatusOrder = row.MonStatusOrd

                                    If Not IsDBNull(dr1.Item("Photo8")) Then .Filename = CType(dr1.Item("Photo8"), String)
                                    If Not IsDBNull(dr1.Item("Photo8Az")) Then .Azimuth = CType(dr1.Item("Photo8Az"), Decimal)
                                    If Not IsDBNull(dr1.Item("Photo8Comm")) Then .Comments = CType(dr1.Item("Photo8Comm"), String)
                                End With
                                ' Example: with slots 1, 4 and 8 filled, this add is the third row
                                ' for the attribute row, after the rows for slots 1 and 4.
                                If Not IsDBNull(dr1.Item("Photo8")) Then WorkingDataset.Photos.AddPhotosRow(photosRow)

                                photosRow = WorkingDataset.Photos.NewPhotosRow
                                With photosRow
                                    If useStrata Then
                                        .PlotID = row.Strata
                                    Else
                                        .PlotID = row.Macroplot
                                    End If
                                    If Not row.IsMonStatusNull Then .MonStatus = row.MonStatus
                                    If Not row.IsMonStatusOrdNull Then .MonStatusOrder = row.MonStatusOrd

                                    If Not IsDBNull(dr1.Item("Photo9")) Then .Filename = CType(dr1.Item("Photo9"), String)
                                    If Not IsDBNull(dr1.Item("Photo9Az")) Then .Azimuth = CType(dr1.Item("Photo9Az"), Decimal)
                                    If Not IsDBNull(dr1.Item("Photo9Comm")) Then .Comments = CType(dr1.Item("Photo9Comm"), String)
                                End With
                                ' Slot 9 follows the same add test, so a null Photo9 adds nothing
                                ' even when Photo9Comm holds text.
                                If Not IsDBNull(dr1.Item("Photo9")) Then WorkingDataset.Photos.AddPhotosRow(photosRow)

                                photosRow = WorkingDataset.Photos.NewPhotosRow
                                With photosRow
                                    If useStrata Then
                                        .PlotID = row.Strata
                                    Else
                                        .PlotID = row.Macroplot
                                    End If
                                    If Not row.IsMonStatusNull Then .MonStatus = row.MonStatus
                                    If Not row.IsMonStatusOrdNull Then .MonStatusOrder = row.MonStatusOrd

                                    ' Photo10 is the last file-name column this kind reads. A
                                    ' Photo11 column present in this attribute table is ignored.
                                    If Not IsDBNull(dr1.Item("Photo10")) Then .Filename = CType(dr1.Item("Photo10"), String)
                                    If Not IsDBNull(dr1.Item("Photo10Az")) Then .Azimuth = CType(dr1.Item("Photo10Az"), Decimal)
                                    If Not IsDBNull(dr1.Item("Photo10Comm")) Then .Comments = CType(dr1.Item("Photo10Comm"), String)
                                End With
                                ' After this add, a fully filled attribute row has added ten rows.
                                ' The loop then moves to the next attribute row, or to the next
                                ' sample data row once this one has no more.
                                If Not IsDBNull(dr1.Item("Photo10")) Then WorkingDataset.Photos.AddPhotosRow(photosRow)
                            Next
                        Next
                    Else

                    End If

                    ' The second kind uses the same ten slots and the same rules as the first,
                    ' read through dtaBL. It is skipped for every row when its method is not in
                    ' the protocol.
                    If Not dtaBL Is Nothing Then
                        ' The second kind repeats the GUID lookup itself instead of reusing the
                        ' sample event found for dta. It therefore runs the same way whether or
                        ' not dta exists.
                        For Each dr As DataRow In dtaBL.GetSampleDataGivenSampleEvent(My.Application.CurrentPELTALINDataInstance.DataSet.SampleEvent.FindBySampleEvent_GUID(row.SampleEvent_GUID))
                            ' Every attribute row under each sample data row is read. An event
                            ' with no sample data for this kind adds nothing.
                            For Each dr1 As DataRow In dtaBL.GetAttributeDataGivenSampleData(dr)
                                ' From here, the second kind's slot blocks match the first kind's
                                ' line for line. The only difference is that every read goes
                                ' through attribute rows that dtaBL returned.
                                photosRow = WorkingDataset.Photos.NewPhotosRow
                                With photosRow
                                    If useStrata Then
                                        .PlotID = row.Strata
                                    Else
                                        .PlotID = row.Macroplot
                                    End If
                                    If Not row.IsMonStatusNull Then .MonStatus = row.MonStatus
                                    If Not row.IsMonStatusOrdNull Then .MonStatusOrder = row.MonStatusOrd

                                    If Not IsDBNull(dr1.Item("Photo1")) Then .Filename = CType(dr1.Item("Photo1"), String)
                                    If Not IsDBNull(dr1.Item("Photo1Az")) Then .Azimuth = CType(dr1.Item("Photo1Az"), Decimal)
                                    If Not IsDBNull(dr1.Item("Photo1Comm")) Then .Comments = CType(dr1.Item("Photo1Comm"), String)
                                End With
                                ' For one DataDefinition row, all second-kind rows come after all
                                ' first-kind rows of that row and before any first-kind row of the
                                ' next DataDefinition row.
                                If Not IsDBNull(dr1.Item("Photo1")) Then WorkingDataset.Photos.AddPhotosRow(photosRow)

                                photosRow = WorkingDataset.Photos.NewPhotosRow
                                With photosRow
                                    If useStrata Then
                                        .PlotID = row.Strata
                                    Else
                                        .PlotID = row.Macroplot
                                    End If
                                    If Not row.IsMonStatusNull Then .MonStatus = row.MonStatus
                                    If Not row.IsMonStatusOrdNull Then .MonStatusOrder = row.MonStatusOrd

                                    If Not IsDBNull(dr1.Item("Photo2")) Then .Filename = CType(dr1.Item("Photo2"), String)
                                    If Not IsDBNull(dr1.Item("Photo2Az")) Then .Azimuth = CType(dr1.Item("Photo2Az"), Decimal)
                                    If Not IsDBNull(dr1.Item("Photo2Comm")) Then .Comments = CType(dr1.Item("Photo2Comm"), String)
                                End With
                                ' Example: if the first kind added 4 rows for this DataDefinition
                                ' row, a kept slot 2 row here is at least the sixth row added for
                                ' it.
                                If Not IsDBNull(dr1.Item("Photo2")) Then WorkingDataset.Photos.AddPhotosRow(photosRow)

                                photosRow = WorkingDataset.Photos.NewPhotosRow
                                With photosRow
                                    If useStrata Then
                                        .PlotID = row.Strata
                                    Else
                                        .PlotID = row.Macroplot
                                    End If
                                    If Not row.IsMonStatusNull Then .MonStatus = row.MonStatus
                                    If Not row.IsMonStatusOrdNull Then .MonStatusOrder = row.MonStatusOrd

                                    If Not IsDBNull(dr1.Item("Photo3")) Then .Filename = CType(dr1.Item("Photo3"), String)
                                    If Not IsDBNull(dr1.Item("Photo3Az")) Then .Azimuth = CType(dr1.Item("Photo3Az"), Decimal)
                                    If Not IsDBNull(dr1.Item("Photo3Comm")) Then .Comments = CType(dr1.Item("Photo3Comm"), String)
                                End With
                                ' A Photo3 value that CType cannot turn into a String would throw
                                ' here. The Catch would then end the whole fill, not just this
                                ' kind.
                                If Not IsDBNull(dr1.Item("Photo3")) Then WorkingDataset.Photos.AddPhotosRow(photosRow)

                                photosRow = WorkingDataset.Photos.NewPhotosRow
                                With photosRow
                                    If useStrata Then
                                        .PlotID = row.Strata
                                    Else
                                        .PlotID = row.Macroplot
                                    End If
                                    If Not row.IsMonStatusNull Then .MonStatus = row.MonStatus
                                    If Not row.IsMonStatusOrdNull Then .MonStatusOrder = row.MonStatusOrd

                                    If Not IsDBNull(dr1.Item("Photo4")) Then .Filename = CType(dr1.Item("Photo4"), String)
                                    If Not IsDBNull(dr1.Item("Photo4Az")) Then .Azimuth = CType(dr1.Item("Photo4Az"), Decimal)
                                    If Not IsDBNull(dr1.Item("Photo4Comm")) Then .Comments = CType(dr1.Item("Photo4Comm"), String)
                                End With
                                ' Slot 4 of this kind is tested only on Photo4, the same rule the
                                ' first kind uses. The two kinds never mix slot values because
                                ' each reads its own attribute row dr1.
                                If Not IsDBNull(dr1.Item("Photo4")) Then WorkingDataset.Photos.AddPhotosRow(photosRow)

                                photosRow = WorkingDataset.Photos.NewPhotosRow
                                With photosRow
                                    If useStrata Then
                                        .PlotID = row.Strata
                                    Else
                                        .PlotID = row.Macroplot
                                    End If
                                    If Not row.IsMonStatusNull Then .MonStatus = row.MonStatus
                                    If Not row.IsMonStatusOrdNull Then .MonStatusOrder = row.MonStatusOrd

                                    If Not IsDBNull(dr1.Item("Photo5")) Then .Filename = CType(dr1.Item("Photo5"), String)
                                    If Not IsDBNull(dr1.Item("Photo5Az")) Then .Azimuth = CType(dr1.Item("Photo5Az"), Decimal)
                                    If Not IsDBNull(dr1.Item("Photo5Comm")) Then .Comments = CType(dr1.Item("Photo5Comm"), String)
                                End With
                                ' A kept slot 5 row of this kind carries the same PlotID and
                                ' status as any first-kind row of the same DataDefinition row.
                                ' Both take those values from the same row.
                                If Not IsDBNull(dr1.Item("Photo5")) Then WorkingDataset.Photos.AddPhotosRow(photosRow)

                                photosRow = WorkingDataset.Photos.NewPhotosRow
                                With photosRow
                                    If useStrata Then
                                        .PlotID = row.Strata
                                    Else
                                        .PlotID = row.Macroplot
                                    End If
                                    If Not row.IsMonStatusNull Then .MonStatus = row.MonStatus
                                    If Not row.IsMonStatusOrdNull Then .MonStatusOrder = row.MonStatusOrd

                                    If Not IsDBNull(dr1.Item("Photo6")) Then .Filename = CType(dr1.Item("Photo6"), String)
                                    If Not IsDBNull(dr1.Item("Photo6Az")) Then .Azimuth = CType(dr1.Item("Photo6Az"), Decimal)
                                    If Not IsDBNull(dr1.Item("Photo6Comm")) Then .Comments = CType(dr1.Item("Photo6Comm"), String)
                                End With
                                ' An attribute row with slots 1 to 6 filled has added six rows of
                                ' this kind by this point.
                                If Not IsDBNull(dr1.Item("Photo6")) Then WorkingDataset.Photos.AddPhotosRow(photosRow)

                                photosRow = WorkingDataset.Photos.NewPhotosRow
                                With photosRow
                                    If useStrata Then
                                        .PlotID = row.Strata
                                    Else
                                        .PlotID = row.Macroplot
                                    End If
                                    If Not row.IsMonStatusNull Then .MonStatus = row.MonStatus
                                    If Not row.IsMonStatusOrdNull Then .MonStatusOrder = row.MonStatusOrd

                                    If Not IsDBNull(dr1.Item("Photo7")) Then .Filename = CType(dr1.Item("Photo7"), String)
                                    If Not IsDBNull(dr1.Item("Photo7Az")) Then .Azimuth = CType(dr1.Item("Photo7Az"), Decimal)
                                    If Not IsDBNull(dr1.Item("Photo7Comm")) Then .Comments = CType(dr1.Item("Photo7Comm"), String)
                                End With
                                ' Slot 7 of this kind follows the same bearing rule. A null
                                ' Photo7Az leaves Azimuth unset on the kept row.
                                If Not IsDBNull(dr1.Item("Photo7")) Then WorkingDataset.Photos.AddPhotosRow(photosRow)

                                photosRow = WorkingDataset.Photos.NewPhotosRow
                                With photosRow
                                    If useStrata Then
                                        .PlotID = row.Strata
                                    Else
                                        .PlotID = row.Macroplot
                                    End If
                                    If Not row.IsMonStatusNull Then .MonStatus = row.MonStatus
                                    If Not row.IsMonStatusOrdNull Then .MonStatusOrder = row.MonStatusOrd

                                    If Not IsDBNull(dr1.Item("Photo8")) Then .Filename = CType(dr1.Item("Photo8"), String)
                                    If Not IsDBNull(dr1.Item("Photo8Az")) Then .Azimuth = CType(dr1.Item("Photo8Az"), Decimal)
                                    If Not IsDBNull(dr1.Item("Photo8Comm")) Then .Comments = CType(dr1.Item("Photo8Comm"), String)
                                End With
                                ' Rows for slots 8 and later can still follow for this attribute
                                ' row, so the rows added so far are not final until slot 10.
                                If Not IsDBNull(dr1.Item("Photo8")) Then WorkingDataset.Photos.AddPhotosRow(photosRow)

                                photosRow = WorkingDataset.Photos.NewPhotosRow
                                With photosRow
                                    If useStrata Then
                                        .PlotID = row.Strata
                                    Else
                                        .PlotID = row.Macroplot
                                    End If
                                    If Not row.IsMonStatusNull Then .MonStatus = row.MonStatus
                                    If Not row.IsMonStatusOrdNull Then .MonStatusOrder = row.MonStatusOrd

                                    If Not IsDBNull(dr1.Item("Photo9")) Then .Filename = CType(dr1.Item("Photo9"), String)
                                    If Not IsDBNull(dr1.Item("Photo9Az")) Then .Azimuth = CType(dr1.Item("Photo9Az"), Decimal)
                                    If Not IsDBNull(dr1.Item("Photo9Comm")) Then .Comments = CType(dr1.Item("Photo9Comm"), String)
                                End With
                                ' A null Photo9 discards this candidate row even if Photo9Az and
                                ' Photo9Comm are filled.
                                If Not IsDBNull(dr1.Item("Photo9")) Then WorkingDataset.Photos.AddPhotosRow(photosRow)

                                photosRow = WorkingDataset.Photos.NewPhotosRow
                                With photosRow
                                    If useStrata Then
                                        .PlotID = row.Strata
                                    Else
                                        .PlotID = row.Macroplot
                                    End If
                                    If Not row.IsMonStatusNull Then .MonStatus = row.MonStatus
                                    If Not row.IsMonStatusOrdNull Then .MonStatusOrder = row.MonStatusOrd

                                    If Not IsDBNull(dr1.Item("Photo10")) Then .Filename = CType(dr1.Item("Photo10"), String)
                                    If Not IsDBNull(dr1.Item("Photo10Az")) Then .Azimuth = CType(dr1.Item("Photo10Az"), Decimal)
                                    If Not IsDBNull(dr1.Item("Photo10Comm")) Then .Comments = CType(dr1.Item("Photo10Comm"), String)
                                End With
                                ' After slot 10, the second kind moves on, like the first. Its
                                ' attribute rows are never read past Photo10.
                                If Not IsDBNull(dr1.Item("Photo10")) Then WorkingDataset.Photos.AddPhotosRow(photosRow)
                            Next
                        Next
                    Else

                    End If

                    ' The third kind is read through dtaBV and covers twenty slots, Photo1 to
                    ' Photo20, not ten. Its attribute rows must therefore expose 3 × 20 = 60 named
                    ' columns. One attribute row can add up to 20 Photos rows.
                    If Not dtaBV Is Nothing Then
                        ' GetSampleDataGivenSampleEvent receives whatever FindBySampleEvent_GUID
                        ' returns, so an unmatched GUID passes Nothing to the adapter.
                        For Each dr As DataRow In dtaBV.GetSampleDataGivenSampleEvent(My.Application.CurrentPELTALINDataInstance.DataSet.SampleEvent.FindBySampleEvent_GUID(row.SampleEvent_GUID))
                            ' Every attribute row under each sample data row is read. A sample
                            ' event whose dtaBV sample data is empty adds nothing from this kind.
                            For Each dr1 As DataRow In dtaBV.GetAttributeDataGivenSampleData(dr)
                                ' The third kind's first ten slot blocks match the other kinds'
                                ' blocks, apart from reading through dtaBV.
                                photosRow = WorkingDataset.Photos.NewPhotosRow
                                With photosRow
                                    If useStrata Then
                                        .PlotID = row.Strata
                                    Else
                                        .PlotID = row.Macroplot
                                    End If
                                    If Not row.IsMonStatusNull Then .MonStatus = row.MonStatus
                                    If Not row.IsMonStatusOrdNull Then .MonStatusOrder = row.MonStatusOrd

                                    If Not IsDBNull(dr1.Item("Photo1")) Then .Filename = CType(dr1.Item("Photo1"), String)
                                    If Not IsDBNull(dr1.Item("Photo1Az")) Then .Azimuth = CType(dr1.Item("Photo1Az"), Decimal)
                                    If Not IsDBNull(dr1.Item("Photo1Comm")) Then .Comments = CType(dr1.Item("Photo1Comm"), String)
                                End With
                                ' For each DataDefinition row, rows of the third kind come last,
                                ' after those from dta and dtaBL.
                                If Not IsDBNull(dr1.Item("Photo1")) Then WorkingDataset.Photos.AddPhotosRow(photosRow)

                                photosRow = WorkingDataset.Photos.NewPhotosRow
                                With photosRow
                                    If useStrata Then
                                        .PlotID = row.Strata
                                    Else
                                        .PlotID = row.Macroplot
                                    End If
                                    If Not row.IsMonStatusNull Then .MonStatus = row.MonStatus
                                    If Not row.IsMonStatusOrdNull Then .MonStatusOrder = row.MonStatusOrd

                                    If Not IsDBNull(dr1.Item("Photo2")) Then .Filename = CType(dr1.Item("Photo2"), String)
                                    If Not IsDBNull(dr1.Item("Photo2Az")) Then .Azimuth = CType(dr1.Item("Photo2Az"), Decimal)
                                    If Not IsDBNull(dr1.Item("Photo2Comm")) Then .Comments = CType(dr1.Item("Photo2Comm"), String)
                                End With
                                ' Example: an attribute row with Photo2 and Photo12 filled adds
                                ' two rows, slot 2 here and slot 12 further down, with eight
                                ' discarded candidates between them for slots 3 to 11.
                                If Not IsDBNull(dr1.Item("Photo2")) Then WorkingDataset.Photos.AddPhotosRow(photosRow)

                                photosRow = WorkingDataset.Photos.NewPhotosRow
                                With photosRow
                                    If useStrata Then
                                        .PlotID = row.Strata
                                    Else
                                        .PlotID = row.Macroplot
                                    End If
                                    If Not row.IsMonStatusNull Then .MonStatus = row.MonStatus
                                    If Not row.IsMonStatusOrdNull Then .MonStatusOrder = row.MonStatusOrd

                                    If Not IsDBNull(dr1.Item("Photo3")) Then .Filename = CType(dr1.Item("Photo3"), String)
                                    If Not IsDBNull(dr1.Item("Photo3Az")) Then .Azimuth = CType(dr1.Item("Photo3Az"), Decimal)
                                    If Not IsDBNull(dr1.Item("Photo3Comm")) Then .Comments = CType(dr1.Item("Photo3Comm"), String)
                                End With
                                If Not IsDBNull(dr1.Item("Photo3")) Then WorkingDataset.Photos.AddPhotosRow(photosRow)

                                photosRow = WorkingDataset.Photos.NewPhotosRow
                                With photosRow
                                    If useStrata Then
                                        .PlotID = row.Strata
                                    Else
                                        .PlotID = row.Macroplot
                                    End If
                                    If Not row.IsMonStatusNull Then .MonStatus = row.MonStatus
                                    If Not row.IsMonStatusOrdNull Then .MonStatusOrder = row.MonStatusOrd

                                    If Not IsDBNull(dr1.Item("Photo4")) Then .Filename = CType(dr1.Item("Photo4"), String)
                                    If Not IsDBNull(dr1.Item("Photo4Az")) Then .Azimuth = CType(dr1.Item("Photo4Az"), Decimal)
                                    If Not IsDBNull(dr1.Item("Photo4Comm")) Then .Comments = CType(dr1.Item("Photo4Comm"), String)
                                End With
                                ' A kept slot 4 row of this kind is placed in order among the
                                ' third kind's rows for this attribute row only.
                                If Not IsDBNull(dr1.Item("Photo4")) Then WorkingDataset.Photos.AddPhotosRow(photosRow)

                                photosRow = WorkingDataset.Photos.NewPhotosRow
                                With photosRow
                                    If useStrata Then
                                        .PlotID = row.Strata
                                    Else
                                        .PlotID = row.Macroplot
                                    End If
                                    If Not row.IsMonStatusNull Then .MonStatus = row.MonStatus
                                    If Not row.IsMonStatusOrdNull Then .MonStatusOrder = row.MonStatusOrd

                                    If Not IsDBNull(dr1.Item("Photo5")) Then .Filename = CType(dr1.Item("Photo5"), String)
                                    If Not IsDBNull(dr1.Item("Photo5Az")) Then .Azimuth = CType(dr1.Item("Photo5Az"), Decimal)
                                    If Not IsDBNull(dr1.Item("Photo5Comm")) Then .Comments = CType(dr1.Item("Photo5Comm"), String)
                                End With
                                If Not IsDBNull(dr1.Item("Photo5")) Then WorkingDataset.Photos.AddPhotosRow(photosRow)

                                photosRow = WorkingDataset.Photos.NewPhotosRow
                                With photosRow
                                    If useStrata Then
                                        .PlotID = row.Strata
                                    Else
                                        .PlotID = row.Macroplot
                                    End If
                                    If Not row.IsMonStatusNull Then .MonStatus = row.MonStatus
                                    If Not row.IsMonStatusOrdNull Then .MonStatusOrder = row.MonStatusOrd

                                    If Not IsDBNull(dr1.Item("Photo6")) Then .Filename = CType(dr1.Item("Photo6"), String)
                                    If Not IsDBNull(dr1.Item("Photo6Az")) Then .Azimuth = CType(dr1.Item("Photo6Az"), Decimal)
                                    If Not IsDBNull(dr1.Item("Photo6Comm")) Then .Comments = CType(dr1.Item("Photo6Comm"), String)
                                End With
                                ' Slot 6 of this kind keeps the same pairing as the other kinds.
                                ' Photo6Az and Photo6Comm are copied only onto the slot 6 row.
                                If Not IsDBNull(dr1.Item("Photo6")) Then WorkingDataset.Photos.AddPhotosRow(photosRow)

                                photosRow = WorkingDataset.Photos.NewPhotosRow
                                With photosRow
                                    If useStrata Then
                                        .PlotID = row.Strata
                                    Else
                                        .PlotID = row.Macroplot
                                    End If
                                    If Not row.IsMonStatusNull Then .MonStatus = row.MonStatus
                                    If Not row.IsMonStatusOrdNull Then .MonStatusOrder = row.MonStatusOrd

                                    If Not IsDBNull(dr1.Item("Photo7")) Then .Filename = CType(dr1.Item("Photo7"), String)
                                    If Not IsDBNull(dr1.Item("Photo7Az")) Then .Azimuth = CType(dr1.Item("Photo7Az"), Decimal)
                                    If Not IsDBNull(dr1.Item("Photo7Comm")) Then .Comments = CType(dr1.Item("Photo7Comm"), String)
                                End With
                                If Not IsDBNull(dr1.Item("Photo7")) Then WorkingDataset.Photos.AddPhotosRow(photosRow)

                                photosRow = WorkingDataset.Photos.NewPhotosRow
                                With photosRow
                                    If useStrata Then
                                        .PlotID = row.Strata
                                    Else
                                        .PlotID = row.Macroplot
                                    End If
                                    If Not row.IsMonStatusNull Then .MonStatus = row.MonStatus
                                    If Not row.IsMonStatusOrdNull Then .MonStatusOrder = row.MonStatusOrd

                                    If Not IsDBNull(dr1.Item("Photo8")) Then .Filename = CType(dr1.Item("Photo8"), String)
                                    If Not IsDBNull(dr1.Item("Photo8Az")) Then .Azimuth = CType(dr1.Item("Photo8Az"), Decimal)
                                    If Not IsDBNull(dr1.Item("Photo8Comm")) Then .Comments = CType(dr1.Item("Photo8Comm"), String)
                                End With
                                ' Each of the twenty blocks builds one candidate row, so an
                                ' attribute row of this kind builds twenty detached rows whether
                                ' or not any is kept.
                                If Not IsDBNull(dr1.Item("Photo8")) Then WorkingDataset.Photos.AddPhotosRow(photosRow)

                                photosRow = WorkingDataset.Photos.NewPhotosRow
                                With photosRow
                                    If useStrata Then
                                        .PlotID = row.Strata
                                    Else
                                        .PlotID = row.Macroplot
                                    End If
                                    If Not row.IsMonStatusNull Then .MonStatus = row.MonStatus
                                    If Not row.IsMonStatusOrdNull Then .MonStatusOrder = row.MonStatusOrd

                                    If Not IsDBNull(dr1.Item("Photo9")) Then .Filename = CType(dr1.Item("Photo9"), String)
                                    If Not IsDBNull(dr1.Item("Photo9Az")) Then .Azimuth = CType(dr1.Item("Photo9Az"), Decimal)
                                    If Not IsDBNull(dr1.Item("Photo9Comm")) Then .Comments = CType(dr1.Item("Photo9Comm"), String)
                                End With
                                If Not IsDBNull(dr1.Item("Photo9")) Then WorkingDataset.Photos.AddPhotosRow(photosRow)

                                photosRow = WorkingDataset.Photos.NewPhotosRow
                                With photosRow
                                    If useStrata Then
                                        .PlotID = row.Strata
                                    Else
                                        .PlotID = row.Macroplot
                                    End If
                                    If Not row.IsMonStatusNull Then .MonStatus = row.MonStatus
                                    If Not row.IsMonStatusOrdNull Then .MonStatusOrder = row.MonStatusOrd

                                    If Not IsDBNull(dr1.Item("Photo10")) Then .Filename = CType(dr1.Item("Photo10"), String)
                                    If Not IsDBNull(dr1.Item("Photo10Az")) Then .Azimuth = CType(dr1.Item("Photo10Az"), Decimal)
                                    If Not IsDBNull(dr1.Item("Photo10Comm")) Then .Comments = CType(dr1.Item("Photo10Comm"), String)
                                End With
                                ' At slot 10, the third kind has covered the same slots as the
                                ' other two kinds. The next ten blocks go further.
                                If Not IsDBNull(dr1.Item("Photo10")) Then WorkingDataset.Photos.AddPhotosRow(photosRow)

                                ' Slot 11 starts with a fresh detached row, like every slot before
                                ' it. Nothing from slots 1 to 10 carries into it.
                                photosRow = WorkingDataset.Photos.NewPhotosRow
                                With photosRow
                                    If useStrata Then
                                        .PlotID = row.Strata
                                    Else
                                        .PlotID = row.Macroplot
                                    End If
                                    If Not row.IsMonStatusNull Then .MonStatus = row.MonStatus
                                    If Not row.IsMonStatusOrdNull Then .MonStatusOrder = row.MonStatusOrd

                                    ' Slots 11 to 20 are read only for this kind. The first two
                                    ' kinds stop at Photo10, so their attribute rows need no
                                    ' columns past that.
                                    If Not IsDBNull(dr1.Item("Photo11")) Then .Filename = CType(dr1.Item("Photo11"), String)
                                    If Not IsDBNull(dr1.Item("Photo11Az")) Then .Azimuth = CType(dr1.Item("Photo11Az"), Decimal)
                                    If Not IsDBNull(dr1.Item("Photo11Comm")) Then .Comments = CType(dr1.Item("Photo11Comm"), String)
                                End With
                                ' Example: an attribute row with only Photo11 filled adds a single
                                ' row, and it is the first row this attribute row contributes.
                                If Not IsDBNull(dr1.Item("Photo11")) Then WorkingDataset.Photos.AddPhotosRow(photosRow)

                                photosRow = WorkingDataset.Photos.NewPhotosRow
                                With photosRow
                                    If useStrata Then
                                        .PlotID = row.Strata
                                    Else
                                        .PlotID = row.Macroplot
                                    End If
                                    If Not row.IsMonStatusNull Then .MonStatus = row.MonStatus
                                    If Not row.IsMonStatusOrdNull Then .MonStatusOrder = row.MonStatusOrd

                                    If Not IsDBNull(dr1.Item("Photo12")) Then .Filename = CType(dr1.Item("Photo12"), String)
                                    If Not IsDBNull(dr1.Item("Photo12Az")) Then .Azimuth = CType(dr1.Item("Photo12Az"), Decimal)
                                    If Not IsDBNull(dr1.Item("Photo12Comm")) Then .Comments = CType(dr1.Item("Photo12Comm"), String)
                                End With
                                ' A kept slot 12 row follows any kept rows for slots 1 to 11 of
                                ' the same attribute row.
                                If Not IsDBNull(dr1.Item("Photo12")) Then WorkingDataset.Photos.AddPhotosRow(photosRow)

                                photosRow = WorkingDataset.Photos.NewPhotosRow
                                With photosRow
                                    If useStrata Then
                                        .PlotID = row.Strata
                                    Else
                                        .PlotID = row.Macroplot
                                    End If
                                    If Not row.IsMonStatusNull Then .MonStatus = row.MonStatus
                                    If Not row.IsMonStatusOrdNull Then .MonStatusOrder = row.MonStatusOrd

                                    If Not IsDBNull(dr1.Item("Photo13")) Then .Filename = CType(dr1.Item("Photo13"), String)
                                    If Not IsDBNull(dr1.Item("Photo13Az")) Then .Azimuth = CType(dr1.Item("Photo13Az"), Decimal)
                                    If Not IsDBNull(dr1.Item("Photo13Comm")) Then .Comments = CType(dr1.Item("Photo13Comm"), String)
                                End With
                                ' Slot 13 is read only through dtaBV. If its columns are missing
                                ' from this kind's attribute table, Item throws and the fill stops
                                ' here.
                                If Not IsDBNull(dr1.Item("Photo13")) Then WorkingDataset.Photos.AddPhotosRow(photosRow)

                                photosRow = WorkingDataset.Photos.NewPhotosRow
                                With photosRow
                                    If useStrata Then
                                        .PlotID = row.Strata
                                    Else
                                        .PlotID = row.Macroplot
                                    End If
                                    If Not row.IsMonStatusNull Then .MonStatus = row.MonStatus
                                    If Not row.IsMonStatusOrdNull Then .MonStatusOrder = row.MonStatusOrd

                                    If Not IsDBNull(dr1.Item("Photo14")) Then .Filename = CType(dr1.Item("Photo14"), String)
                                    If Not IsDBNull(dr1.Item("Photo14Az")) Then .Azimuth = CType(dr1.Item("Photo14Az"), Decimal)
                                    If Not IsDBNull(dr1.Item("Photo14Comm")) Then .Comments = CType(dr1.Item("Photo14Comm"), String)
                                End With
                                ' With slots 1 to 14 all filled, an attribute row of this kind has
                                ' added fourteen rows at this point.
                                If Not IsDBNull(dr1.Item("Photo14")) Then WorkingDataset.Photos.AddPhotosRow(photosRow)

                                photosRow = WorkingDataset.Photos.NewPhotosRow
                                With photosRow
                                    If useStrata Then
                                        .PlotID = row.Strata
                                    Else
                                        .PlotID = row.Macroplot
                                    End If
                                    If Not row.IsMonStatusNull Then .MonStatus = row.MonStatus
                                    If Not row.IsMonStatusOrdNull Then .MonStatusOrder = row.MonStatusOrd

                                    If Not IsDBNull(dr1.Item("Photo15")) Then .Filename = CType(dr1.Item("Photo15"), String)
                                    If Not IsDBNull(dr1.Item("Photo15Az")) Then .Azimuth = CType(dr1.Item("Photo15Az"), Decimal)
                                    If Not IsDBNull(dr1.Item("Photo15Comm")) Then .Comments = CType(dr1.Item("Photo15Comm"), String)
                                End With
                                ' Example: an attribute row with only Photo15 filled adds one row,
                                ' and nothing from slots 1 to 14 comes before it.
                                If Not IsDBNull(dr1.Item("Photo15")) Then WorkingDataset.Photos.AddPhotosRow(photosRow)

                                photosRow = WorkingDataset.Photos.NewPhotosRow
                                With photosRow
                                    If useStrata Then
                                        .PlotID = row.Strata
                                    Else
                                        .PlotID = row.Macroplot
                                    End If
                                    If Not row.IsMonStatusNull Then .MonStatus = row.MonStatus
                                    If Not row.IsMonStatusOrdNull Then .MonStatusOrder = row.MonStatusOrd

                                    If Not IsDBNull(dr1.Item("Photo16")) Then .Filename = CType(dr1.Item("Photo16"), String)
                                    If Not IsDBNull(dr1.Item("Photo16Az")) Then .Azimuth = CType(dr1.Item("Photo16Az"), Decimal)
                                    If Not IsDBNull(dr1.Item("Photo16Comm")) Then .Comments = CType(dr1.Item("Photo16Comm"), String)
                                End With
                                ' Slot 16 keeps the bearing and comment rules of every earlier
                                ' slot. Only a filled Photo16 adds the row.
                                If Not IsDBNull(dr1.Item("Photo16")) Then WorkingDataset.Photos.AddPhotosRow(photosRow)

                                photosRow = WorkingDataset.Photos.NewPhotosRow
                                With photosRow
                                    If useStrata Then
                                        .PlotID = row.Strata
                                    Else
                                        .PlotID = row.Macroplot
                                    End If
                                    If Not row.IsMonStatusNull Then .MonStatus = row.MonStatus
                                    If Not row.IsMonStatusOrdNull Then .MonStatusOrder = row.MonStatusOrd

                                    If Not IsDBNull(dr1.Item("Photo17")) Then .Filename = CType(dr1.Item("Photo17"), String)
                                    If Not IsDBNull(dr1.Item("Photo17Az")) Then .Azimuth = CType(dr1.Item("Photo17Az"), Decimal)
                                    If Not IsDBNull(dr1.Item("Photo17Comm")) Then .Comments = CType(dr1.Item("Photo17Comm"), String)
                                End With
                                ' A Photo17 value that cannot be read as a String throws. Any
                                ' earlier rows from this call stay in Photos.
                                If Not IsDBNull(dr1.Item("Photo17")) Then WorkingDataset.Photos.AddPhotosRow(photosRow)

                                photosRow = WorkingDataset.Photos.NewPhotosRow
                                With photosRow
                                    If useStrata Then
                                        .PlotID = row.Strata
                                    Else
                                        .PlotID = row.Macroplot
                                    End If
                                    If Not row.IsMonStatusNull Then .MonStatus = row.MonStatus
                                    If Not row.IsMonStatusOrdNull Then .MonStatusOrder = row.MonStatusOrd

                                    If Not IsDBNull(dr1.Item("Photo18")) Then .Filename = CType(dr1.Item("Photo18"), String)
                                    If Not IsDBNull(dr1.Item("Photo18Az")) Then .Azimuth = CType(dr1.Item("Photo18Az"), Decimal)
                                    If Not IsDBNull(dr1.Item("Photo18Comm")) Then .Comments = CType(dr1.Item("Photo18Comm"), String)
                                End With
                                ' Slot 18 uses the same PlotID choice made before the Try, so a
                                ' label change between slots is impossible.
                                If Not IsDBNull(dr1.Item("Photo18")) Then WorkingDataset.Photos.AddPhotosRow(photosRow)

                                photosRow = WorkingDataset.Photos.NewPhotosRow
                                With photosRow
                                    If useStrata Then
                                        .PlotID = row.Strata
                                    Else
                                        .PlotID = row.Macroplot
                                    End If
                                    If Not row.IsMonStatusNull Then .MonStatus = row.MonStatus
                                    If Not row.IsMonStatusOrdNull Then .MonStatusOrder = row.MonStatusOrd

                                    If Not IsDBNull(dr1.Item("Photo19")) Then .Filename = CType(dr1.Item("Photo19"), String)
                                    If Not IsDBNull(dr1.Item("Photo19Az")) Then .Azimuth = CType(dr1.Item("Photo19Az"), Decimal)
                                    If Not IsDBNull(dr1.Item("Photo19Comm")) Then .Comments = CType(dr1.Item("Photo19Comm"), String)
                                End With
                                ' Example: with two sample data rows of one attribute row each,
                                ' both fully filled, this kind adds 2 × 20 = 40 rows for one
                                ' DataDefinition row.
                                If Not IsDBNull(dr1.Item("Photo19")) Then WorkingDataset.Photos.AddPhotosRow(photosRow)

                                photosRow = WorkingDataset.Photos.NewPhotosRow
                                With photosRow
                                    If useStrata Then
                                        .PlotID = row.Strata
                                    Else
                                        .PlotID = row.Macroplot
                                    End If
                                    If Not row.IsMonStatusNull Then .MonStatus = row.MonStatus
                                    If Not row.IsMonStatusOrdNull Then .MonStatusOrder = row.MonStatusOrd

                                    If Not IsDBNull(dr1.Item("Photo20")) Then .Filename = CType(dr1.Item("Photo20"), String)
                                    If Not IsDBNull(dr1.Item("Photo20Az")) Then .Azimuth = CType(dr1.Item("Photo20Az"), Decimal)
                                    If Not IsDBNull(dr1.Item("Photo20Comm")) Then .Comments = CType(dr1.Item("Photo20Comm"), String)
                                End With
                                ' After slot 20, the attribute loop continues. A fully filled
                                ' attribute row of this kind has added 20 rows, twice the most
                                ' that either of the other kinds adds for one attribute row.
                                If Not IsDBNull(dr1.Item("Photo20")) Then WorkingDataset.Photos.AddPhotosRow(photosRow)
                            Next
                        Next
                    Else

                    End If

                Next
            Catch ex As Exception
                ' Any exception from the loops is logged here and not rethrown. The caller returns
                ' normally, and WorkingDataset keeps whatever rows were added before the failure.
                ' The loops do not resume, so every later slot, kind and DataDefinition row is
                ' left out of the report.
                PELTALIN.ErrorModule.ExceptionHandling.LogExceptionInFunction(ex, False)
            End Try
        End Sub

#End Region

#End Region


    End Class

End Namespace
