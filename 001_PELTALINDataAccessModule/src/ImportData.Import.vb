' Cuts an exported PELTALIN data set down to one registration unit, and optionally one project
' unit, then reconciles it with the rows already held in the local data instance. Import first
' drops the sample events listed as no-change, together with their sample rows, sample data and
' attribute rows. It then moves every remaining registration-scoped row under
' registrationUnitGUID, and merges local species that match existing ones. Ownership checks
' against dataInstance stop the import if imported project units, macro plots, monitoring
' statuses, sample events or data rows already belong elsewhere. All of this pruning and checking
' is skipped when registrationUnitGUID is empty, and the result goes to UpdatePELTALINDatabase
' through the first open form.
Imports System.Data.SqlServerCe
Imports PELTALIN.Utilities.GUIDTools

Partial Public Class ImportData

    ''' <summary>
    ''' Prunes dsImport in place to the given registration and project unit, merges local species,
    ''' and halts on data owned by another unit. It then hands the result to UpdatePELTALINDatabase.
    ''' Returns 1 after the update or when halted on a conflict, and 0 when an exception is caught.
    ''' </summary>
    Private Function Import(ByRef dsImport As PELTALINExportImport, _
                            ByVal dataInstance As PELTALINDataAccess.IDataInstance, _
                            ByVal registrationUnitGUID As Guid, _
                            ByVal projectUnitGUID As Guid, _
                            ByVal noChangeOriginalGuids As String, _
                            ByVal appendOriginalGuids As String, _
                            ByVal replaceOriginalGuids As String, _
                            Optional ByVal appendMacroPlotGuids As String = Nothing, _
                            Optional ByVal replaceMacroPlotGuids As String = Nothing, _
                            Optional ByVal importSettings As Boolean = False, _
                            Optional ByVal auditingEnabled As Boolean = False _
                            ) As Integer

        Try
            Dim currentUser As String
            currentUser = System.Environment.UserDomainName & "\" & System.Environment.UserName

            ' The five GUID strings are parsed once here. Only the no-change and replace lists
            ' shape the pruning below, while the append and replace lists are what finally reach
            ' UpdatePELTALINDatabase.
            Dim listNoChangeGuids As List(Of Guid) = Utilities.DataViewTools.TransformGuidStringsToList(noChangeOriginalGuids)
            Dim listAppendGuids As List(Of Guid) = Utilities.DataViewTools.TransformGuidStringsToList(appendOriginalGuids)
            Dim listReplaceGuids As List(Of Guid) = Utilities.DataViewTools.TransformGuidStringsToList(replaceOriginalGuids)
            Dim listAppendMacroPlotGuids As List(Of Guid) = Utilities.DataViewTools.TransformGuidStringsToList(appendMacroPlotGuids)
            Dim listReplaceMacroPlotGuids As List(Of Guid) = Utilities.DataViewTools.TransformGuidStringsToList(replaceMacroPlotGuids)

            ' These lists collect the keys of rows to strip from dsImport: sample event GUIDs,
            ' then the SampleRow IDs of their sample data, then the DataRow IDs of attribute data
            ' hanging off those sample rows.
            Dim listSampleEventGuidsNotToImport As New List(Of Guid)
            Dim listSampleDataIDsNotToImport As New List(Of Integer)
            Dim listAttributeDataIDsNotToImport As New List(Of Integer)

            ' In Visual Basic, Nothing for a Guid is Guid.Empty, so both tests are the same check.
            ' With an empty registration GUID, dsImport goes to the update untouched apart from
            ' the master species date step.
            If Not (registrationUnitGUID = Nothing Or registrationUnitGUID = Guid.Empty) Then

                ' Gather data rows that need to be removed

                For Each sampleEventRow As PELTALINExportImport.SampleEventRow In dsImport.SampleEvent
                    ' Only events named in the no-change list and present in dsImport are
                    ' collected. Their SampleData rows are found by filtering on the event GUID so
                    ' that their SampleRow IDs can be gathered.
                    If listNoChangeGuids.Contains(sampleEventRow.SampleEvent_GUID) Then
                        listSampleEventGuidsNotToImport.Add(sampleEventRow.SampleEvent_GUID)
                        Dim sampleDataView As DataView
                        sampleDataView = New DataView(dsImport.SampleData)
                        sampleDataView.RowFilter = Utilities.DataViewTools.GetFilterStringByGuid(dsImport.SampleData.SampleData_SampleEvent_GUIDColumn.ColumnName, _
                                                                                        sampleEventRow.SampleEvent_GUID)
                        For Each sampleDataRowView As DataRowView In sampleDataView
                            Dim sampleDataRow As PELTALINExportImport.SampleDataRow = CType(sampleDataRowView.Row, PELTALINExportImport.SampleDataRow)
                            ' The Contains check keeps the ID list free of duplicates, because
                            ' several SampleData rows of one event usually share a SampleRow ID.
                            If Not listSampleDataIDsNotToImport.Contains(sampleDataRow.SampleData_SampleRow_ID) Then listSampleDataIDsNotToImport.Add(sampleDataRow.SampleData_SampleRow_ID)
                        Next
                    End If
                Next

                ' This pass must run after the event loop has finished, because it matches
                ' attribute data against the complete set of SampleRow IDs gathered there.
                For Each attributeDataRow As PELTALINExportImport.AttributeDataRow In dsImport.AttributeData
                    If listSampleDataIDsNotToImport.Contains(attributeDataRow.AttributeData_SampleRow_ID) Then
                        ' The attribute DataRow ID is recorded so that the AttributeRow parent can
                        ' be removed below, after its AttributeData children are gone.
                        If Not listAttributeDataIDsNotToImport.Contains(attributeDataRow.AttributeData_DataRow_ID) Then listAttributeDataIDsNotToImport.Add(attributeDataRow.AttributeData_DataRow_ID)
                    End If
                Next

                ' Remove data rows

                If listSampleDataIDsNotToImport.Any Then
                    ' AttributeData and SampleData both carry the SampleRow ID, so they are pruned
                    ' before SampleRow itself, the table that owns that ID.
                    RemoveRows(dsImport.AttributeData, dsImport.AttributeData.AttributeData_SampleRow_IDColumn.ColumnName, listSampleDataIDsNotToImport)
                    RemoveRows(dsImport.SampleData, dsImport.SampleData.SampleData_SampleRow_IDColumn.ColumnName, listSampleDataIDsNotToImport)
                    RemoveRows(dsImport.SampleRow, dsImport.SampleRow.SampleRow_IDColumn.ColumnName, listSampleDataIDsNotToImport)
                End If

                If listAttributeDataIDsNotToImport.Any Then
                    ' AttributeRow is pruned by the DataRow IDs gathered from attribute data. This
                    ' happens after AttributeData has already been emptied of those rows.
                    RemoveRows(dsImport.AttributeRow, dsImport.AttributeRow.AttributeRow_IDColumn.ColumnName, listAttributeDataIDsNotToImport)
                End If

                ' The link tables keyed by sample event GUID are pruned before SampleEvent. Only
                ' events actually found in dsImport are in listSampleEventGuidsNotToImport.
                If listNoChangeGuids.Any Then
                    RemoveRows(dsImport.MM_SampleEvent_Protocol, dsImport.MM_SampleEvent_Protocol.MM_SampleEvent_GUIDColumn.ColumnName, listSampleEventGuidsNotToImport)
                    RemoveRows(dsImport.MM_MonitoringStatus_SampleEvent, dsImport.MM_MonitoringStatus_SampleEvent.MM_SampleEvent_GUIDColumn.ColumnName, listSampleEventGuidsNotToImport)
                    RemoveRows(dsImport.SampleEvent, dsImport.SampleEvent.SampleEvent_GUIDColumn.ColumnName, listSampleEventGuidsNotToImport)
                End If

                listSampleDataIDsNotToImport.Clear()
                listAttributeDataIDsNotToImport.Clear()

                ' Create registration unit row

                If dsImport.RegistrationUnit.FindByRegistrationUnit_GUID(registrationUnitGUID) Is Nothing Then

                    Dim rowRegistrationUnit As PELTALINDataAccess.PELTALINDataSet.RegistrationUnitRow
                    rowRegistrationUnit = dataInstance.DataSet.RegistrationUnit.FindByRegistrationUnit_GUID(registrationUnitGUID)
                    Dim rowRegistrationUnitImp As PELTALINExportImport.RegistrationUnitRow
                    rowRegistrationUnitImp = dsImport.RegistrationUnit.NewRegistrationUnitRow
                    TransformRegistrationRow(rowRegistrationUnit, rowRegistrationUnitImp)
                    dsImport.RegistrationUnit.AddRegistrationUnitRow(rowRegistrationUnitImp)
                    ' AcceptChanges sets the new row's state to Unchanged rather than Added.
                    rowRegistrationUnitImp.AcceptChanges()
                End If

                ' Update GUIDs

                For Each rowAuxSpecies As PELTALINExportImport.AuxSpeciesRow In dsImport.AuxSpecies
                    ' Every registration-scoped table in dsImport is moved under the target unit.
                    ' The ownership checks further down compare against this GUID, so these loops
                    ' must run before them.
                    rowAuxSpecies.AuxSpecies_RegistrationUnitGUID = registrationUnitGUID
                Next

                For Each rowSpeciesPickList As PELTALINExportImport.SpeciesPickListRow In dsImport.SpeciesPickList
                    rowSpeciesPickList.SpeciesPickList_RegistrationUnitGUID = registrationUnitGUID
                Next

                For Each rowLocalSpecies As PELTALINExportImport.LocalSpeciesRow In dsImport.LocalSpecies
                    rowLocalSpecies.LocalSpecies_RegistrationUnitGUID = registrationUnitGUID
                Next

                For Each rowCandidatePlot As PELTALINExportImport.CandidatePlotRow In dsImport.CandidatePlot
                    rowCandidatePlot.CandidatePlot_RegistrationUnitGUID = registrationUnitGUID
                Next

                For Each rowProjectUnit As PELTALINExportImport.ProjectUnitRow In dsImport.ProjectUnit
                    rowProjectUnit.ProjectUnit_RegistrationUnitGUID = registrationUnitGUID
                Next

                For Each rowMacroPlot As PELTALINExportImport.MacroPlotRow In dsImport.MacroPlot
                    rowMacroPlot.MacroPlot_RegistrationUnit_GUID = registrationUnitGUID
                Next

                ' Remove other registration units

                Dim listKeepRegistrationUnitGuids As New List(Of Guid)
                listKeepRegistrationUnitGuids.Add(registrationUnitGUID)

                ' Once all child rows point at registrationUnitGUID, every other registration unit
                ' row is dropped, leaving exactly the one added or found above.
                KeepRows(dsImport.RegistrationUnit, dsImport.RegistrationUnit.RegistrationUnit_GUIDColumn.ColumnName, listKeepRegistrationUnitGuids)

                ' Merge local species with matching species already in the database

                Dim listLocalSpeciesGuidsToKeep As List(Of Guid) = New List(Of Guid)
                Dim listAuxSpeciesGuidsToKeep As List(Of Guid) = New List(Of Guid)

                Dim localSpeciesTable As PELTALINDataAccess.PELTALINDataSet.LocalSpeciesDataTable = dataInstance.DataSet.LocalSpecies
                ' A HashSet of the GUIDs already in the database lets each imported species be
                ' classed as new or existing with a constant-time lookup.
                Dim existingLocalSpeciesGuids As New HashSet(Of Guid)(localSpeciesTable.AsEnumerable.Select(Function(m) m.LocalSpecies_GUID))

                For Each newRowImp As PELTALINExportImport.LocalSpeciesRow In dsImport.LocalSpecies

                    ' A species with a new GUID is compared field by field against every database
                    ' species. The first row with identical content becomes the target of the
                    ' merge.
                    If Not existingLocalSpeciesGuids.Contains(newRowImp.LocalSpecies_GUID) Then

                        Dim unchangedRows() As DataRow = localSpeciesTable.Select(String.Format( _
                                                                               "LocalSpecies_GUID <> {0}", _
                                                                                  GuidToSQL_String(newRowImp.LocalSpecies_GUID)))

                        For Each unchangedRow As PELTALINDataAccess.PELTALINDataSet.LocalSpeciesRow In unchangedRows

                            ' Each column is read through NotNullAsString with a default, so a
                            ' null on both sides counts as equal. The preferred life form falls
                            ' back to Guid.Empty instead of an empty string.
                            If Utilities.DataRowTools.NotNullAsString(newRowImp.Item("LocalSpecies_Symbol"), "") = _
                            Utilities.DataRowTools.NotNullAsString(unchangedRow.Item("LocalSpecies_Symbol"), "") AndAlso _
                            Utilities.DataRowTools.NotNullAsString(newRowImp.Item("LocalSpecies_RegistrationUnitGUID"), "") = _
                            Utilities.DataRowTools.NotNullAsString(unchangedRow.Item("LocalSpecies_RegistrationUnitGUID"), "") AndAlso _
                            Utilities.DataRowTools.NotNullAsString(newRowImp.Item("LocalSpecies_Description"), "") = _
                            Utilities.DataRowTools.NotNullAsString(unchangedRow.Item("LocalSpecies_Description"), "") AndAlso _
                            Utilities.DataRowTools.NotNullAsString(Of Object)(newRowImp.Item("LocalSpecies_PreferedLifeForm_GUID"), Guid.Empty) = _
                            Utilities.DataRowTools.NotNullAsString(Of Object)(unchangedRow.Item("LocalSpecies_PreferedLifeForm_GUID"), Guid.Empty) AndAlso _
                            Utilities.DataRowTools.NotNullAsString(newRowImp.Item("LocalSpecies_CommonName"), "") = _
                            Utilities.DataRowTools.NotNullAsString(unchangedRow.Item("LocalSpecies_CommonName"), "") AndAlso _
                            Utilities.DataRowTools.NotNullAsString(newRowImp.Item("LocalSpecies_LifeCycle"), "") = _
                            Utilities.DataRowTools.NotNullAsString(unchangedRow.Item("LocalSpecies_LifeCycle"), "") AndAlso _
                            Utilities.DataRowTools.NotNullAsString(newRowImp.Item("LocalSpecies_UserAdded"), "") = _
                            Utilities.DataRowTools.NotNullAsString(unchangedRow.Item("LocalSpecies_UserAdded"), "") AndAlso _
                            Utilities.DataRowTools.NotNullAsString(newRowImp.Item("LocalSpecies_Nativity"), "") = _
                            Utilities.DataRowTools.NotNullAsString(unchangedRow.Item("LocalSpecies_Nativity"), "") AndAlso _
                            Utilities.DataRowTools.NotNullAsString(newRowImp.Item("LocalSpecies_Invasive"), "") = _
                            Utilities.DataRowTools.NotNullAsString(unchangedRow.Item("LocalSpecies_Invasive"), "") AndAlso _
                            Utilities.DataRowTools.NotNullAsString(newRowImp.Item("LocalSpecies_Cultural"), "") = _
                            Utilities.DataRowTools.NotNullAsString(unchangedRow.Item("LocalSpecies_Cultural"), "") AndAlso _
                            Utilities.DataRowTools.NotNullAsString(newRowImp.Item("LocalSpecies_Concern"), "") = _
                            Utilities.DataRowTools.NotNullAsString(unchangedRow.Item("LocalSpecies_Concern"), "") AndAlso _
                            Utilities.DataRowTools.NotNullAsString(newRowImp.Item("LocalSpecies_Retired"), "") = _
                            Utilities.DataRowTools.NotNullAsString(unchangedRow.Item("LocalSpecies_Retired"), "") AndAlso _
                            Utilities.DataRowTools.NotNullAsString(newRowImp.Item("LocalSpecies_Comment"), "") = _
                            Utilities.DataRowTools.NotNullAsString(unchangedRow.Item("LocalSpecies_Comment"), "") AndAlso _
                            Utilities.DataRowTools.NotNullAsString(newRowImp.Item("LocalSpecies_UV1"), "") = _
                            Utilities.DataRowTools.NotNullAsString(unchangedRow.Item("LocalSpecies_UV1"), "") AndAlso _
                            Utilities.DataRowTools.NotNullAsString(newRowImp.Item("LocalSpecies_UV2"), "") = _
                            Utilities.DataRowTools.NotNullAsString(unchangedRow.Item("LocalSpecies_UV2"), "") AndAlso _
                            Utilities.DataRowTools.NotNullAsString(newRowImp.Item("LocalSpecies_UV3"), "") = _
                            Utilities.DataRowTools.NotNullAsString(unchangedRow.Item("LocalSpecies_UV3"), "") _
                            Then

                                ' Sample and attribute values that hold the imported species GUID
                                ' are passed with the matching database GUID, so the data refers
                                ' to the existing species rather than the duplicate.
                                AlterRowData(dsImport.AttributeData, dsImport.AttributeData.AttributeData_ValueColumn.ColumnName, _
                                             newRowImp.LocalSpecies_GUID, unchangedRow.LocalSpecies_GUID)
                                AlterRowData(dsImport.SampleData, dsImport.SampleData.SampleData_ValueColumn.ColumnName, _
                                             newRowImp.LocalSpecies_GUID, unchangedRow.LocalSpecies_GUID)
                                ' Pick up the link before it's broken.
                                Dim listSpeciesGuidsFromPickList As New List(Of Guid)
                                ' These links already point at the database species. For each one,
                                ' the code looks for a link from the imported species to the same
                                ' pick list, which would become a duplicate once the imported GUID
                                ' is remapped.
                                Dim existingLinks() As DataRow = dsImport.MM_LocalSpecies_SpeciesPickList.Select(String.Format( _
                                                                                      "MM_LocalSpecies_GUID = {0}", _
                                                                                         GuidToSQL_String(unchangedRow.LocalSpecies_GUID)))
                                For Each existingRowLink As PELTALINExportImport.MM_LocalSpecies_SpeciesPickListRow In existingLinks

                                    Dim matchingLinks() As DataRow = dsImport.MM_LocalSpecies_SpeciesPickList.Select(String.Format( _
                                                                                          "MM_LocalSpecies_GUID = {0} AND MM_SpeciesPickList_GUID = {1}", _
                                                                                              GuidToSQL_String(newRowImp.LocalSpecies_GUID), _
                                                                                              GuidToSQL_String(existingRowLink.MM_SpeciesPickList_GUID)))
                                    ' Only the first matching link is used, and its pick list GUID
                                    ' marks a link from the imported species that has to be
                                    ' dropped.
                                    If matchingLinks.Count > 0 Then
                                        Dim rowLinkImp As PELTALINExportImport.MM_LocalSpecies_SpeciesPickListRow = CType(matchingLinks(0), PELTALINExportImport.MM_LocalSpecies_SpeciesPickListRow)
                                        listSpeciesGuidsFromPickList.Add(rowLinkImp.MM_SpeciesPickList_GUID)
                                    End If
                                Next
                                Dim strSelect As New System.Text.StringBuilder
                                Dim selectCounter As Integer = 0
                                ' The filter keeps every link except those from the imported
                                ' species to the collected pick lists. With pick lists P1 and P2
                                ' it reads "MM_LocalSpecies_GUID <> A OR MM_SpeciesPickList_GUID
                                ' NOT IN (P1, P2)", where the NOT IN list is opened by the first
                                ' GUID and closed after the loop.
                                For Each speciesGuidFromPickList As Guid In listSpeciesGuidsFromPickList
                                    selectCounter += 1
                                    If selectCounter = 1 Then
                                        strSelect.Append(String.Format(
                                                         "MM_LocalSpecies_GUID <> {0} OR MM_SpeciesPickList_GUID NOT IN ({1}",
                                                            GuidToSQL_String(newRowImp.LocalSpecies_GUID),
                                                            GuidToSQL_String(speciesGuidFromPickList)))
                                    Else
                                        strSelect.Append(String.Format(", {0}", GuidToSQL_String(speciesGuidFromPickList)))
                                    End If
                                Next
                                ' When no duplicate links were found, selectCounter stays 0 and
                                ' the link table is left as it is.
                                If selectCounter > 0 Then
                                    strSelect.Append(")")
                                    Dim linksToKeep() As DataRow = dsImport.MM_LocalSpecies_SpeciesPickList.Select(strSelect.ToString)
                                    Dim dtUnbrokenLinksToKeep As DataTable
                                    ' CopyToDataTable throws on an empty sequence, so an empty
                                    ' DataTable is used instead. Merging it after Clear leaves the
                                    ' link table empty.
                                    If linksToKeep.Count > 0 Then
                                        dtUnbrokenLinksToKeep = linksToKeep.CopyToDataTable
                                    Else
                                        dtUnbrokenLinksToKeep = New DataTable
                                    End If
                                    ' The link table is rebuilt by clearing it and merging back
                                    ' the surviving rows, which removes the duplicate links in one
                                    ' step.
                                    dsImport.MM_LocalSpecies_SpeciesPickList.Clear()
                                    dsImport.MM_LocalSpecies_SpeciesPickList.Merge(dtUnbrokenLinksToKeep)
                                    dtUnbrokenLinksToKeep.Dispose()
                                End If
                                ' Once duplicates are gone, the remaining links of the imported
                                ' species are remapped to the database species GUID, just as the
                                ' sample and attribute values were above.
                                AlterRowData(dsImport.MM_LocalSpecies_SpeciesPickList, dsImport.MM_LocalSpecies_SpeciesPickList.MM_LocalSpecies_GUIDColumn.ColumnName, _
                                             newRowImp.LocalSpecies_GUID, unchangedRow.LocalSpecies_GUID)
                                If Not listLocalSpeciesGuidsToKeep.Contains(newRowImp.LocalSpecies_GUID) Then listLocalSpeciesGuidsToKeep.Add(newRowImp.LocalSpecies_GUID)
                                ' Exit For stops at the first identical database species, so an
                                ' imported species is merged into at most one existing row.
                                Exit For
                            End If
                        Next

                    Else

                        ' For a species whose GUID already exists, only Description, Comment and
                        ' UV1 to UV3 are reconciled. Differing values are written straight into
                        ' dataInstance's row, not into dsImport.
                        Dim rowChanged As Boolean = False

                        ' This filter wraps the GUID in quotes through String.Format, whereas the
                        ' other filters in this method build their GUID literals with
                        ' GuidToSQL_String.
                        For Each rowChanging As PELTALINDataAccess.PELTALINDataSet.LocalSpeciesRow In localSpeciesTable.Select(String.Format( _
                                                                                                                      "LocalSpecies_GUID = '{0}'", newRowImp.LocalSpecies_GUID))

                            If Utilities.DataRowTools.NotNullAsString(newRowImp.Item("LocalSpecies_Description"), "") <> _
                               Utilities.DataRowTools.NotNullAsString(rowChanging("LocalSpecies_Description"), "") Then
                                rowChanged = True
                                rowChanging("LocalSpecies_Description") = newRowImp.Item("LocalSpecies_Description")
                            End If

                            If Utilities.DataRowTools.NotNullAsString(newRowImp.Item("LocalSpecies_Comment"), "") <> _
                               Utilities.DataRowTools.NotNullAsString(rowChanging("LocalSpecies_Comment"), "") Then
                                rowChanged = True
                                rowChanging("LocalSpecies_Comment") = newRowImp.Item("LocalSpecies_Comment")
                            End If

                            If Utilities.DataRowTools.NotNullAsString(newRowImp.Item("LocalSpecies_UV1"), "") <> _
                               Utilities.DataRowTools.NotNullAsString(rowChanging("LocalSpecies_UV1"), "") Then
                                rowChanged = True
                                rowChanging("LocalSpecies_UV1") = newRowImp.Item("LocalSpecies_UV1")
                            End If

                            If Utilities.DataRowTools.NotNullAsString(newRowImp.Item("LocalSpecies_UV2"), "") <> _
                               Utilities.DataRowTools.NotNullAsString(rowChanging("LocalSpecies_UV2"), "") Then
                                rowChanged = True
                                rowChanging("LocalSpecies_UV2") = newRowImp.Item("LocalSpecies_UV2")
                            End If

                            If Utilities.DataRowTools.NotNullAsString(newRowImp.Item("LocalSpecies_UV3"), "") <> _
                               Utilities.DataRowTools.NotNullAsString(rowChanging("LocalSpecies_UV3"), "") Then
                                rowChanged = True
                                rowChanging("LocalSpecies_UV3") = newRowImp.Item("LocalSpecies_UV3")
                            End If

                            ' A changed species is added to the removal list. Its edits already
                            ' live in dataInstance, so the imported copy is not carried forward.
                            If rowChanged Then
                                If Not listLocalSpeciesGuidsToKeep.Contains(newRowImp.LocalSpecies_GUID) Then listLocalSpeciesGuidsToKeep.Add(newRowImp.LocalSpecies_GUID)
                            End If
                        Next
                    End If

                    ' Aux species are kept only for local species that stay in dsImport and carry
                    ' an aux species GUID. A species that was merged or updated contributes no aux
                    ' species.
                    If Not listLocalSpeciesGuidsToKeep.Contains(newRowImp.LocalSpecies_GUID) AndAlso _
                        Not newRowImp.IsLocalSpecies_AuxSpeciesGUIDNull Then

                        If Not listAuxSpeciesGuidsToKeep.Contains(newRowImp.LocalSpecies_AuxSpeciesGUID) Then
                            listAuxSpeciesGuidsToKeep.Add(newRowImp.LocalSpecies_AuxSpeciesGUID)
                        End If
                    End If
                Next

                ' Merged and updated local species leave dsImport here. Unchanged ones that
                ' already exist in the database, and new ones with no match, stay in.
                RemoveRows(dsImport.LocalSpecies, dsImport.LocalSpecies.LocalSpecies_GUIDColumn.ColumnName, listLocalSpeciesGuidsToKeep)

                ' Aux species referenced only by removed local species are dropped with them.
                KeepRows(dsImport.AuxSpecies, dsImport.AuxSpecies.AuxSpecies_GUIDColumn.ColumnName, listAuxSpeciesGuidsToKeep)

                ' Remove project units and macro plots from other registration units

                If Not (projectUnitGUID = Nothing Or projectUnitGUID = Guid.Empty) Then

                    Dim rowProjectUnitImp As PELTALINExportImport.ProjectUnitRow = dsImport.ProjectUnit.FindByProjectUnit_GUID(projectUnitGUID)
                    ' If the export lacks the target project unit but the local database has it,
                    ' an import row is built from the database row. If neither has it, no row is
                    ' added.
                    If rowProjectUnitImp Is Nothing Then

                        Dim rowProjectUnit As PELTALINDataAccess.PELTALINDataSet.ProjectUnitRow = dataInstance.DataSet.ProjectUnit.FindByProjectUnit_GUID(projectUnitGUID)
                        If Not rowProjectUnit Is Nothing Then

                            ' The registration unit row is always present in dsImport at this
                            ' point, because it was added above if missing and then kept by
                            ' KeepRows.
                            Dim rowRegistrationUnitImp As PELTALINExportImport.RegistrationUnitRow = dsImport.RegistrationUnit.FindByRegistrationUnit_GUID(registrationUnitGUID)

                            rowProjectUnitImp = dsImport.ProjectUnit.NewProjectUnitRow
                            rowProjectUnitImp.Item("ProjectUnit_GUID") = rowProjectUnit.Item("ProjectUnit_GUID")
                            ' The registration GUID is taken from the import's registration row
                            ' rather than the database row, so the copy is owned by the unit being
                            ' imported into.
                            rowProjectUnitImp.Item("ProjectUnit_RegistrationUnitGUID") = rowRegistrationUnitImp.RegistrationUnit_GUID
                            rowProjectUnitImp.Item("ProjectUnit_Name") = rowProjectUnit.Item("ProjectUnit_Name")
                            rowProjectUnitImp.Item("ProjectUnit_Agency") = rowProjectUnit.Item("ProjectUnit_Agency")
                            rowProjectUnitImp.Item("ProjectUnit_Area") = rowProjectUnit.Item("ProjectUnit_Area")
                            rowProjectUnitImp.Item("ProjectUnit_DateIn") = rowProjectUnit.Item("ProjectUnit_DateIn")
                            rowProjectUnitImp.Item("ProjectUnit_DateOut") = rowProjectUnit.Item("ProjectUnit_DateOut")
                            rowProjectUnitImp.Item("ProjectUnit_Grid") = rowProjectUnit.Item("ProjectUnit_Grid")
                            rowProjectUnitImp.Item("ProjectUnit_Objective") = rowProjectUnit.Item("ProjectUnit_Objective")
                            rowProjectUnitImp.Item("ProjectUnit_Description") = rowProjectUnit.Item("ProjectUnit_Description")
                            rowProjectUnitImp.Item("ProjectUnit_CreateCode") = rowProjectUnit.Item("ProjectUnit_CreateCode")
                            rowProjectUnitImp.Item("ProjectUnit_Comment") = rowProjectUnit.Item("ProjectUnit_Comment")
                            rowProjectUnitImp.Item("ProjectUnit_UV1") = rowProjectUnit.Item("ProjectUnit_UV1")
                            rowProjectUnitImp.Item("ProjectUnit_UV2") = rowProjectUnit.Item("ProjectUnit_UV2")
                            rowProjectUnitImp.Item("ProjectUnit_UV3") = rowProjectUnit.Item("ProjectUnit_UV3")
                            rowProjectUnitImp.Item("ProjectUnit_Original_GUID") = rowProjectUnit.Item("ProjectUnit_Original_GUID")
                            rowProjectUnitImp.Item("ProjectUnit_AreaUnits") = rowProjectUnit.Item("ProjectUnit_AreaUnits")
                            rowProjectUnitImp.Item("ProjectUnit_CreatedBy") = rowProjectUnit.Item("ProjectUnit_CreatedBy")
                            rowProjectUnitImp.Item("ProjectUnit_CreatedDate") = rowProjectUnit.Item("ProjectUnit_CreatedDate")
                            rowProjectUnitImp.Item("ProjectUnit_ModifiedBy") = rowProjectUnit.Item("ProjectUnit_ModifiedBy")
                            rowProjectUnitImp.Item("ProjectUnit_ModifiedDate") = rowProjectUnit.Item("ProjectUnit_ModifiedDate")
                            dsImport.ProjectUnit.AddProjectUnitRow(rowProjectUnitImp)
                            ' As with the registration unit row, AcceptChanges makes the copied
                            ' project unit read as Unchanged.
                            rowProjectUnitImp.AcceptChanges()
                        End If
                    End If
                    ' Existing project-to-plot links are discarded. Every imported macro plot is
                    ' then linked to the one target project unit.
                    dsImport.MM_ProjectUnit_MacroPlot.Clear()
                    Dim rowMacroPlot As PELTALINExportImport.MacroPlotRow
                    For Each rowMacroPlot In dsImport.MacroPlot
                        dsImport.MM_ProjectUnit_MacroPlot.AddMM_ProjectUnit_MacroPlotRow(rowProjectUnitImp, rowMacroPlot)
                    Next

                    Dim listKeepProjectUnitGuids As New List(Of Guid)
                    listKeepProjectUnitGuids.Add(projectUnitGUID)

                    KeepRows(dsImport.MM_ProjectUnit_MacroPlot, dsImport.MM_ProjectUnit_MacroPlot.MM_ProjectUnit_GUIDColumn.ColumnName, listKeepProjectUnitGuids)

                    Dim listMonitoringStatusGuids As New List(Of Guid)

                    Dim rowMonitoringStatus As PELTALINExportImport.MonitoringStatusRow
                    ' The GUIDs of the target project unit's monitoring statuses are gathered
                    ' before the status table is pruned. The status-to-event link table is then
                    ' cut to those statuses.
                    For Each rowMonitoringStatus In dsImport.MonitoringStatus.Select(Utilities.DataViewTools.GetFilterString(dsImport.MonitoringStatus.MonitoringStatus_ProjectUnit_GUIDColumn.ColumnName, projectUnitGUID))
                        listMonitoringStatusGuids.Add(rowMonitoringStatus.MonitoringStatus_GUID)
                    Next

                    KeepRows(dsImport.MM_MonitoringStatus_SampleEvent, dsImport.MM_MonitoringStatus_SampleEvent.MM_MonitoringStatus_GUIDColumn.ColumnName, listMonitoringStatusGuids)

                    ' Monitoring status, metadata and candidate plot rows are kept only where
                    ' their project unit is the target one.
                    KeepRows(dsImport.MonitoringStatus, dsImport.MonitoringStatus.MonitoringStatus_ProjectUnit_GUIDColumn.ColumnName, listKeepProjectUnitGuids)
                    KeepRows(dsImport.MetaData, dsImport.MetaData.MetaData_ProjectUnit_GUIDColumn.ColumnName, listKeepProjectUnitGuids)

                    KeepRows(dsImport.CandidatePlot, dsImport.CandidatePlot.CandidatePlot_ProjectUnit_GUIDColumn.ColumnName, listKeepProjectUnitGuids)

                End If

                ' Check for projects and macro plots already in another registration.

                For Each rowProjectUnitImp As PELTALINExportImport.ProjectUnitRow In dsImport.ProjectUnit

                    Dim rowProjectUnit As PELTALINDataAccess.PELTALINDataSet.ProjectUnitRow
                    rowProjectUnit = dataInstance.DataSet.ProjectUnit.FindByProjectUnit_GUID(rowProjectUnitImp.ProjectUnit_GUID)

                    ' After the GUID rewrite above, every imported project unit claims
                    ' registrationUnitGUID. A local copy under a different unit means the two
                    ' databases disagree on ownership, and the import stops.
                    If Not rowProjectUnit Is Nothing AndAlso _
                    rowProjectUnitImp.ProjectUnit_RegistrationUnitGUID <> rowProjectUnit.ProjectUnit_RegistrationUnitGUID Then

                        ErrorModule.ExceptionHandling.ShowInfoMessage("A different Admin Unit in your PELTALIN database already contains a Project Unit you are trying to import. Import halted.")
                        ' Halting returns 1, the same value as a completed import. Local species
                        ' edited above stay changed in dataInstance.
                        Import = 1
                        Exit Function
                    End If

                Next

                ' The same ownership test is applied to macro plots, comparing the rewritten
                ' registration GUID with the local row's.
                For Each rowMacroPlotImp As PELTALINExportImport.MacroPlotRow In dsImport.MacroPlot
                    Dim rowMacroPlot As PELTALINDataAccess.PELTALINDataSet.MacroPlotRow
                    rowMacroPlot = dataInstance.DataSet.MacroPlot.FindByMacroPlot_GUID(rowMacroPlotImp.MacroPlot_GUID)
                    If Not rowMacroPlot Is Nothing AndAlso _
                    rowMacroPlotImp.MacroPlot_RegistrationUnit_GUID <> rowMacroPlot.MacroPlot_RegistrationUnit_GUID Then
                        ErrorModule.ExceptionHandling.ShowInfoMessage("A different Admin Unit in your PELTALIN database already contains a Macro Plot you are trying to import. Import halted.")
                        Import = 1
                        Exit Function
                    End If
                Next


                For Each rowMonitoringStatusImp As PELTALINExportImport.MonitoringStatusRow In dsImport.MonitoringStatus
                    ' Monitoring statuses are checked through their project unit parents on both
                    ' sides, because the status rows carry no registration GUID of their own.
                    If rowMonitoringStatusImp.ProjectUnitRow.ProjectUnit_RegistrationUnitGUID = registrationUnitGUID Then
                        Dim rowMonitoringStatus As PELTALINDataAccess.PELTALINDataSet.MonitoringStatusRow
                        rowMonitoringStatus = dataInstance.DataSet.MonitoringStatus.FindByMonitoringStatus_GUID(rowMonitoringStatusImp.MonitoringStatus_GUID)
                        If Not rowMonitoringStatus Is Nothing AndAlso _
                        rowMonitoringStatus.ProjectUnitRow.ProjectUnit_RegistrationUnitGUID <> registrationUnitGUID Then
                            ErrorModule.ExceptionHandling.ShowInfoMessage("A different Admin Unit in your PELTALIN database already contains a Monitoring Status you are trying to import. Import halted.")
                            Import = 1
                            Exit Function
                        End If
                    End If
                Next

                For Each rowSampleEventImp As PELTALINExportImport.SampleEventRow In dsImport.SampleEvent
                    ' Sample events are checked through their macro plot parents. The owning
                    ' registration unit is read from the macro plot on each side.
                    If rowSampleEventImp.MacroPlotRow.MacroPlot_RegistrationUnit_GUID = registrationUnitGUID Then
                        Dim rowSampleEvent As PELTALINDataAccess.PELTALINDataSet.SampleEventRow
                        rowSampleEvent = dataInstance.DataSet.SampleEvent.FindBySampleEvent_GUID(rowSampleEventImp.SampleEvent_GUID)
                        If Not rowSampleEvent Is Nothing AndAlso _
                        rowSampleEvent.MacroPlotRow.MacroPlot_RegistrationUnit_GUID <> registrationUnitGUID Then
                            ErrorModule.ExceptionHandling.ShowInfoMessage("A different Admin Unit in your PELTALIN database already contains a Sample Event you are trying to import. Import halted.")
                            Import = 1
                            Exit Function
                        End If
                    End If
                Next

                ' Delete sample events originally not deleted on site

                If Not auditingEnabled AndAlso listReplaceGuids.Count > 0 Then
                    ' Without auditing, the local copies of events to be replaced are deleted
                    ' once the ownership checks above have passed. A GUID whose delete fails is
                    ' taken off the replace list that is passed to UpdatePELTALINDatabase.
                    Dim rowSampleEvent As PELTALINDataAccess.PELTALINDataSet.SampleEventRow
                    ' Select returns an array, so removing GUIDs from listReplaceGuids inside the
                    ' loop does not change the rows being iterated.
                    For Each rowSampleEvent In dataInstance.DataSet.SampleEvent.Select(Utilities.DataViewTools.GetFilterStringByGuids(dataInstance.DataSet.SampleEvent.SampleEvent_GUIDColumn.ColumnName, _
                                                                                                                                      listReplaceGuids, False))
                        If Not dataInstance.DeleteSampleEvent(rowSampleEvent.SampleEvent_GUID) Then
                            listReplaceGuids.Remove(rowSampleEvent.SampleEvent_GUID)
                        End If
                    Next
                End If

                ' Check the sample data of each method already in the database.

                Dim listSampleEventGuids = (From i As PELTALINExportImport.SampleDataRow In dsImport.SampleData _
                                            Where SePredicate(i) _
                                            Select i.SampleData_SampleEvent_GUID).Distinct

                For Each sampleEventGuid As Guid In listSampleEventGuids

                    ' Copying the loop variable into a local gives each iteration its own variable
                    ' for the deferred LINQ queries below to capture.
                    Dim sampleEventGuidLocal As Guid = sampleEventGuid

                    Dim listMethodGuids = (From i As PELTALINExportImport.SampleDataRow In dsImport.SampleData _
                                           Join isa As PELTALINExportImport.SampleAttributeRow In dsImport.SampleAttribute _
                                           On i.SampleData_SampleAtt_ID Equals isa.SampleAtt_ID _
                                           Where i.SampleData_SampleEvent_GUID = sampleEventGuidLocal _
                                           Select isa.SampleAtt_Method_GUID).Distinct

                    For Each methodGuid As Guid In listMethodGuids

                        Dim methodGuidLocal As Guid = methodGuid

                        ' First throws if the method is missing from the protocol data. The Catch
                        ' below then turns that into a return value of 0.
                        Dim rowMethod As ProtocolManagerDataAccess.PMDataSet.MethodRow = _
                        (From m As ProtocolManagerDataAccess.PMDataSet.MethodRow In dataInstance.ProtocolDataInstance.DataSet.Method _
                         Where m.Method_GUID = methodGuidLocal _
                         Select m).First

                        ' The adapter for this method exposes the database's existing sample
                        ' attribute and method attribute tables. The joins below compare these
                        ' with dsImport.
                        Dim dbAccess As PELTALINDataAccess.DataTableTableAdapter = dataInstance.DataTableFactory.GetDataTableTableAdapter(dataInstance.ProtocolDataInstance, rowMethod, dataInstance)
                        Dim rowMethodName As String = rowMethod.Method_Name
                        Dim currentSampleAttributeCount As Integer = dbAccess.SampleAttributeDataTable.Rows.Count
                        Dim currentMethodAttributeCount As Integer = dbAccess.MethodAttributeDataTable.Rows.Count

                        Dim sampleRowRowOfConflict As PELTALINExportImport.SampleRowRow
                        ' The join finds imported sample rows of this event and method whose
                        ' DataRow GUID already appears in the database's sample attribute data,
                        ' with a matching local sample event. Any such row halts the import.
                        For Each sampleRowRowOfConflict In _
                            From isr As PELTALINExportImport.SampleRowRow In dsImport.SampleRow _
                            Join isd As PELTALINExportImport.SampleDataRow In dsImport.SampleData _
                            On isr.SampleRow_ID Equals isd.SampleData_SampleRow_ID _
                            Join isa As PELTALINExportImport.SampleAttributeRow In dsImport.SampleAttribute _
                            On isd.SampleData_SampleAtt_ID Equals isa.SampleAtt_ID _
                            Join sd As DataRow In dbAccess.SampleAttributeDataTable _
                            On isr.SampleRow_DataRow_GUID Equals sd("SampleData_SampleRow_GUID") _
                            Join se As PELTALINDataAccess.PELTALINDataSet.SampleEventRow In dataInstance.DataSet.SampleEvent _
                            On sd("SampleData_SampleEvent_GUID") Equals se.SampleEvent_GUID _
                            Where isd.SampleData_SampleEvent_GUID = sampleEventGuidLocal AndAlso _
                                  isa.SampleAtt_Method_GUID = methodGuidLocal _
                            Select isr Distinct
                            ' The loop body runs at most once, because the first conflicting row
                            ' exits the function.
                            ErrorModule.ExceptionHandling.ShowInfoMessage("A different Admin Unit in your PELTALIN database already contains sample attribute data you are trying to import. Import halted.")
                            Import = 1
                            Exit Function
                        Next
                    Next
                Next

                'Attempts to add attribute data when it already exists will cause foreign key violations.
                Dim listMethodGuids2 = (From i As PELTALINExportImport.SampleDataRow In dsImport.SampleData _
                                        Join isa As PELTALINExportImport.SampleAttributeRow In dsImport.SampleAttribute _
                                        On i.SampleData_SampleAtt_ID Equals isa.SampleAtt_ID _
                                        Select isa.SampleAtt_Method_GUID).Distinct

                ' This pass covers every method in the import, not just events that pass
                ' SePredicate. Attribute rows whose DataRow GUID already exists in the method's
                ' attribute table halt the import.
                For Each methodGuid2 As Guid In listMethodGuids2

                    Dim methodGuidLocal2 As Guid = methodGuid2

                    Dim rowMethod2 As ProtocolManagerDataAccess.PMDataSet.MethodRow = _
                        (From m As ProtocolManagerDataAccess.PMDataSet.MethodRow In dataInstance.ProtocolDataInstance.DataSet.Method _
                         Where m.Method_GUID = methodGuidLocal2 _
                         Select m).First

                    Dim dbAccess As PELTALINDataAccess.DataTableTableAdapter = dataInstance.DataTableFactory.GetDataTableTableAdapter(dataInstance.ProtocolDataInstance, rowMethod2, dataInstance)
                    Dim rowMethodname As String = rowMethod2.Method_Name
                    Dim currentSampleAttributeCount As Integer = dbAccess.SampleAttributeDataTable.Rows.Count
                    Dim currentMethodAttributeCount As Integer = dbAccess.MethodAttributeDataTable.Rows.Count

                    Dim attributeRowOfConflict As PELTALINExportImport.AttributeRowRow
                    ' The chain links each imported attribute row to its sample row, sample data
                    ' and method. It then requires both the attribute row and its sample row to
                    ' exist already in the database's tables for that method.
                    For Each attributeRowOfConflict In _
                        From iar As PELTALINExportImport.AttributeRowRow In dsImport.AttributeRow _
                        Join iad As PELTALINExportImport.AttributeDataRow In dsImport.AttributeData _
                        On iar.AttributeRow_ID Equals iad.AttributeData_DataRow_ID _
                        Join isr As PELTALINExportImport.SampleRowRow In dsImport.SampleRow _
                        On iad.AttributeData_SampleRow_ID Equals isr.SampleRow_ID _
                        Join isd As PELTALINExportImport.SampleDataRow In dsImport.SampleData _
                        On isr.SampleRow_ID Equals isd.SampleData_SampleRow_ID _
                        Join isa As PELTALINExportImport.SampleAttributeRow In dsImport.SampleAttribute _
                        On isd.SampleData_SampleAtt_ID Equals isa.SampleAtt_ID _
                        Join ad As DataRow In dbAccess.MethodAttributeDataTable _
                        On iar.AttributeRow_DataRow_GUID Equals ad("MethodAttribute_DataRow_GUID") _
                        Join sd As DataRow In dbAccess.SampleAttributeDataTable _
                        On isr.SampleRow_DataRow_GUID Equals sd("SampleData_SampleRow_GUID") _
                        Join se As PELTALINDataAccess.PELTALINDataSet.SampleEventRow In dataInstance.DataSet.SampleEvent _
                        On sd("SampleData_SampleEvent_GUID") Equals se.SampleEvent_GUID _
                        Where isa.SampleAtt_Method_GUID = methodGuidLocal2 _
                        Select iar Distinct
                        ErrorModule.ExceptionHandling.ShowInfoMessage("A different Admin Unit in your PELTALIN database already contains method attribute data you are trying to import. Import halted.")
                        Import = 1
                        Exit Function
                    Next
                Next

            End If

            ' This runs even when registration pruning was skipped. The local master species date
            ' is raised to the imported one only when the import's is later, or created from it
            ' when the local table is empty, and only row 0 is compared.
            With dataInstance.DataSet
                If dsImport.MasterSpecies_LastModified.Count > 0 Then
                    If .MasterSpecies_LastModified.Count = 0 Then
                        .MasterSpecies_LastModified.AddMasterSpecies_LastModifiedRow(dsImport.MasterSpecies_LastModified(0).modify_date)
                    ElseIf dsImport.MasterSpecies_LastModified(0).modify_date > .MasterSpecies_LastModified(0).modify_date Then
                        .MasterSpecies_LastModified(0).modify_date = dsImport.MasterSpecies_LastModified(0).modify_date
                    End If
                End If
            End With

            ' Control.Invoke runs UpdatePELTALINDatabase on the first open form's UI thread and
            ' blocks until it returns. It receives the possibly reduced listReplaceGuids, and an
            ' exception thrown inside it reaches the Catch below.
            Application.OpenForms(0).Invoke(New UpdatePELTALINDatabaseDelegate(AddressOf UpdatePELTALINDatabase), dsImport, dataInstance, listAppendGuids, listReplaceGuids, listAppendMacroPlotGuids, listReplaceMacroPlotGuids, importSettings, auditingEnabled)
            Return 1

        Catch ex As Exception
            ' On any failure the stack trace is shown and the exception is logged, and the
            ' function returns 0. Changes already made to dataInstance before the exception are
            ' not rolled back here.
            MsgBox(ex.StackTrace)
            Import = 0
            ErrorModule.ExceptionHandling.LogExceptionInFormNew(ex, False)
        Finally

        End Try

    End Function

End Class
