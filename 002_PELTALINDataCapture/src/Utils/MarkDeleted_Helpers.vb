' Removes entities from the in-memory field-data and protocol datasets along with the child and
' link rows that point at them, through helpers that call one another recursively. Parent helpers
' fan out to child helpers, which may fan out again, down to leaf helpers that only delete their
' own row. Link tables of the protocol dataset are cleared through a filtered DataView that
' matches a GUID on either side of the link, not through a typed relation. Failures inside a
' helper's Try block are logged and swallowed, so the calling helper goes on with its remaining
' children and still deletes its own row.
Option Strict On
Option Explicit On
Option Infer On

Imports System.Text
Imports PELTALIN.ErrorModule
Imports PELTALIN.DataAccessModule.PELTALINDataAccess
Imports PELTALIN.Utilities


Namespace Utils

    ''' <summary>
    ''' Cascading "mark deleted" helpers for two in-memory datasets. PELTALINDataSet rows are passed in
    ''' directly, and PMDataSet rows are looked up by GUID in the current protocol data instance.
    ''' Each helper marks the linked rows first and the row itself last, because the typed
    ''' Get...Rows calls can only read a row that is not yet deleted. DataRow.Delete removes a newly
    ''' added row outright and otherwise leaves it in the table with the Deleted state until changes
    ''' are accepted.
    ''' </summary>
    Module MarkDeleted_Helpers

#Region "ProjectUnit:"

        ''' <summary>
        ''' Cascades over four kinds of child rows. For macro plots, only the
        ''' MM_ProjectUnit_MacroPlot link rows are removed, so the macro plots stay in the dataset.
        ''' Candidate plots, metadata and monitoring statuses are removed, and monitoring statuses
        ''' take their own link rows with them. A Nothing argument makes the call a no-op.
        ''' </summary>
        Public Sub ProjectUnitMarkDeleted(ByVal ProjectUnitRow As PELTALINDataSet.ProjectUnitRow)
            Try
                If ProjectUnitRow Is Nothing Then Exit Sub

                ' Get...Rows wraps DataRow.GetChildRows, which returns an array, so deleting rows
                ' inside the loop does not disturb the enumeration.
                For Each MetaDataRow As PELTALINDataSet.MetaDataRow In ProjectUnitRow.GetMetaDataRows()
                    MetaDataMarkDeleted(MetaDataRow)
                Next

                ' Drops only the links between this project unit and its macro plots.
                ' MacroPlotMarkDeleted removes these same link rows from the macro plot side.
                For Each mm_pumRow As PELTALINDataSet.MM_ProjectUnit_MacroPlotRow In ProjectUnitRow.GetMM_ProjectUnit_MacroPlotRows()
                    MM_ProjectUnit_MacroPlotMarkDeleted(mm_pumRow)
                Next

                For Each CandidatePlotRow As PELTALINDataSet.CandidatePlotRow In ProjectUnitRow.GetCandidatePlotRows
                    CandidatePlotMarkDeleted(CandidatePlotRow)
                Next

                ' MonitoringStatusMarkDeleted removes each status's
                ' MM_MonitoringStatus_SampleEvent links before removing the status itself.
                For Each MonitoringStatusRow As PELTALINDataSet.MonitoringStatusRow In ProjectUnitRow.GetMonitoringStatusRows
                    MonitoringStatusMarkDeleted(MonitoringStatusRow)
                Next

                ProjectUnitRow.Delete()

            Catch ex As Exception
                ' Only exceptions thrown directly in this method land here. A child helper that
                ' fails logs the error itself and returns normally, so the loops go on and the
                ' project unit row can be deleted while some children remain.
                LogExceptionInFunction(ex, False)
            End Try

        End Sub

        ''' <summary>
        ''' Leaf helper that deletes only the metadata row. A Nothing argument is ignored.
        ''' </summary>
        Public Sub MetaDataMarkDeleted(ByVal MetaDataRow As PELTALINDataSet.MetaDataRow)
            Try
                If MetaDataRow Is Nothing Then Exit Sub

                MetaDataRow.Delete()
            Catch ex As Exception
                LogExceptionInFunction(ex, False)
            End Try

        End Sub

        ''' <summary>
        ''' Removes a monitoring status after its link rows to sample events. The sample events
        ''' themselves are not touched.
        ''' </summary>
        Public Sub MonitoringStatusMarkDeleted(ByVal MonitoringStatusRow As PELTALINDataSet.MonitoringStatusRow)
            Try
                If MonitoringStatusRow Is Nothing Then Exit Sub

                For Each mm_msseRow As PELTALINDataSet.MM_MonitoringStatus_SampleEventRow In MonitoringStatusRow.GetMM_MonitoringStatus_SampleEventRows()
                    MM_MonitoringStatus_SampleEventMarkDeleted(mm_msseRow)
                Next

                MonitoringStatusRow.Delete()
            Catch ex As Exception
                LogExceptionInFunction(ex, False)
            End Try

        End Sub

#End Region

#Region "MacroPlot:"

        ''' <summary>
        ''' Removes a macro plot, its links to project units and, fully, its sample events. Each
        ''' sample event in turn clears its links to monitoring statuses and protocols, so this
        ''' cascade reaches three levels.
        ''' </summary>
        Public Sub MacroPlotMarkDeleted(ByVal MacroPlotRow As PELTALINDataSet.MacroPlotRow)
            Try
                If MacroPlotRow Is Nothing Then Exit Sub

                ' Only the link rows go. The project units on the other side of each link stay.
                For Each mm_pumRow As PELTALINDataSet.MM_ProjectUnit_MacroPlotRow In MacroPlotRow.GetMM_ProjectUnit_MacroPlotRows()
                    MM_ProjectUnit_MacroPlotMarkDeleted(mm_pumRow)
                Next

                For Each SampleEventRow As PELTALINDataSet.SampleEventRow In MacroPlotRow.GetSampleEventRows()
                    SampleEventMarkDeleted(SampleEventRow)
                Next

                MacroPlotRow.Delete()
            Catch ex As Exception
                LogExceptionInFunction(ex, False)
            End Try

        End Sub

#End Region

#Region "CandidatePlot:"

        ''' <summary>
        ''' Leaf helper for candidate plots, reached from ProjectUnitMarkDeleted or called directly.
        ''' A Nothing argument is ignored.
        ''' </summary>
        Public Sub CandidatePlotMarkDeleted(ByVal CandidatePlotRow As PELTALINDataSet.CandidatePlotRow)
            Try
                If CandidatePlotRow Is Nothing Then Exit Sub

                CandidatePlotRow.Delete()
            Catch ex As Exception
                LogExceptionInFunction(ex, False)
            End Try

        End Sub

#End Region

#Region "SampleEvent:"

        ''' <summary>
        ''' Removes a sample event after its link rows to monitoring statuses and to protocols. The
        ''' linked monitoring statuses and protocols remain.
        ''' </summary>
        Public Sub SampleEventMarkDeleted(ByVal SampleEventRow As PELTALINDataSet.SampleEventRow)
            Try
                If SampleEventRow Is Nothing Then Exit Sub

                For Each msseRow As PELTALINDataSet.MM_MonitoringStatus_SampleEventRow In SampleEventRow.GetMM_MonitoringStatus_SampleEventRows()
                    MM_MonitoringStatus_SampleEventMarkDeleted(msseRow)
                Next

                For Each mmsep As PELTALINDataSet.MM_SampleEvent_ProtocolRow In SampleEventRow.GetMM_SampleEvent_ProtocolRows()
                    MM_SampleEvent_ProtocolMarkDeleted(mmsep)
                Next

                SampleEventRow.Delete()
            Catch ex As Exception
                LogExceptionInFunction(ex, False)
            End Try

        End Sub

        ''' <summary>
        ''' Leaf helper that deletes a single sample-event-to-protocol link row.
        ''' </summary>
        Public Sub MM_SampleEvent_ProtocolMarkDeleted(ByVal MM_SampleEvent_ProtocolRow As PELTALINDataSet.MM_SampleEvent_ProtocolRow)
            Try
                If MM_SampleEvent_ProtocolRow Is Nothing Then Exit Sub

                MM_SampleEvent_ProtocolRow.Delete()
            Catch ex As Exception
                LogExceptionInFunction(ex, False)
            End Try

        End Sub

#End Region

#Region "LocalSpecies:"


        ''' <summary>
        ''' Leaf helper for the local species to pick list link. It is reached from
        ''' LocalSpeciesMarkDeleted and from SpeciesPickListMarkDeleted, so the link goes whichever
        ''' side is deleted.
        ''' </summary>
        Public Sub MM_LocalSpecies_SpeciesPickListMarkDeleted(ByVal MM_LocalSpecies_SpeciesPickListRow As PELTALINDataSet.MM_LocalSpecies_SpeciesPickListRow)
            Try
                If MM_LocalSpecies_SpeciesPickListRow Is Nothing Then Exit Sub

                MM_LocalSpecies_SpeciesPickListRow.Delete()
            Catch ex As Exception
                LogExceptionInFunction(ex, False)
            End Try

        End Sub

#End Region

#Region "Associive Entities:"

        ''' <summary>
        ''' Leaf helper for project unit to macro plot links, reached from both
        ''' ProjectUnitMarkDeleted and MacroPlotMarkDeleted.
        ''' </summary>
        Public Sub MM_ProjectUnit_MacroPlotMarkDeleted(ByVal MM_ProjectUnit_MacroPlotRow As PELTALINDataSet.MM_ProjectUnit_MacroPlotRow)
            Try
                If MM_ProjectUnit_MacroPlotRow Is Nothing Then Exit Sub

                MM_ProjectUnit_MacroPlotRow.Delete()
            Catch ex As Exception
                LogExceptionInFunction(ex, False)
            End Try

        End Sub

        ''' <summary>
        ''' Leaf helper for monitoring status to sample event links, reached from both
        ''' MonitoringStatusMarkDeleted and SampleEventMarkDeleted.
        ''' </summary>
        Public Sub MM_MonitoringStatus_SampleEventMarkDeleted(ByVal MM_MonitoringStatus_SampleEventRow As PELTALINDataSet.MM_MonitoringStatus_SampleEventRow)
            Try
                If MM_MonitoringStatus_SampleEventRow Is Nothing Then Exit Sub

                MM_MonitoringStatus_SampleEventRow.Delete()
            Catch ex As Exception
                LogExceptionInFunction(ex, False)
            End Try

        End Sub

#End Region

#Region "======= Protocol related mark deletes ========"

        ''' <summary>
        ''' Removes a local species after its pick list link rows. The pick lists themselves stay.
        ''' </summary>
        Public Sub LocalSpeciesMarkDeleted(ByVal LocalSpeciesRow As PELTALINDataSet.LocalSpeciesRow)
            Try
                If LocalSpeciesRow Is Nothing Then Exit Sub

                For Each mmRow As PELTALINDataSet.MM_LocalSpecies_SpeciesPickListRow In LocalSpeciesRow.GetMM_LocalSpecies_SpeciesPickListRows()
                    MM_LocalSpecies_SpeciesPickListMarkDeleted(mmRow)
                Next

                LocalSpeciesRow.Delete()
            Catch ex As Exception
                LogExceptionInFunction(ex, False)
            End Try

        End Sub

        ''' <summary>
        ''' Mirror of LocalSpeciesMarkDeleted from the pick list side. The links go and the local
        ''' species stay.
        ''' </summary>
        Public Sub SpeciesPickListMarkDeleted(ByVal SpeciesPickListRow As PELTALINDataSet.SpeciesPickListRow)
            Try
                If SpeciesPickListRow Is Nothing Then Exit Sub

                For Each mmRow As PELTALINDataSet.MM_LocalSpecies_SpeciesPickListRow In SpeciesPickListRow.GetMM_LocalSpecies_SpeciesPickListRows()
                    MM_LocalSpecies_SpeciesPickListMarkDeleted(mmRow)
                Next

                SpeciesPickListRow.Delete()
            Catch ex As Exception
                LogExceptionInFunction(ex, False)
            End Try

        End Sub

        ''' <summary>
        ''' Two-level cascade. Each local species under this aux species is deleted, which first
        ''' clears that species' pick list links.
        ''' </summary>
        Public Sub AuxSpeciesMarkDeleted(ByVal AuxSpeciesRow As PELTALINDataSet.AuxSpeciesRow)
            Try
                If AuxSpeciesRow Is Nothing Then Exit Sub

                For Each lsRow As PELTALINDataSet.LocalSpeciesRow In AuxSpeciesRow.GetLocalSpeciesRows()
                    LocalSpeciesMarkDeleted(lsRow)
                Next

                AuxSpeciesRow.Delete()
            Catch ex As Exception
                LogExceptionInFunction(ex, False)
            End Try

        End Sub

#Region "Reference:"

        ''' <summary>
        ''' Takes a GUID rather than a row because the row lives in the protocol dataset of the
        ''' current data instance. An unknown GUID exits before any link rows are touched.
        ''' </summary>
        Public Sub ReferenceBookMarkDeleted(ByVal Book_GUID As Guid)

            Try
                Dim ReferenceBookRow As DataAccessModule.ProtocolManagerDataAccess.PMDataSet.Reference_BookRow

                ' FindBy... searches on the table's primary key and yields Nothing when no row has
                ' that GUID, which the next line treats as nothing to do.
                ReferenceBookRow = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.Reference_Book.FindByBook_GUID(Book_GUID)
                If ReferenceBookRow Is Nothing Then Exit Sub

                ' Clears the method-reference link rows that carry this book's GUID before
                ' deleting the book. The either-side filter in MM_Method_ReferenceMarkDeleted
                ' matches the book GUID in the MM_Reference_GUID column.
                MM_Method_ReferenceMarkDeleted(Book_GUID)
                ReferenceBookRow.Delete()

            Catch ex As Exception
                LogExceptionInFunction(ex, False)
            End Try

        End Sub

        ''' <summary>
        ''' Same pattern as ReferenceBookMarkDeleted, applied to journal references.
        ''' </summary>
        Public Sub ReferenceJournalMarkDeleted(ByVal Journal_GUID As Guid)

            Try
                Dim ReferenceJournalRow As DataAccessModule.ProtocolManagerDataAccess.PMDataSet.Reference_JournalRow

                ReferenceJournalRow = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.Reference_Journal.FindByJournal_GUID(Journal_GUID)
                If ReferenceJournalRow Is Nothing Then Exit Sub

                MM_Method_ReferenceMarkDeleted(Journal_GUID)
                ReferenceJournalRow.Delete()

            Catch ex As Exception
                LogExceptionInFunction(ex, False)
            End Try

        End Sub

        ''' <summary>
        ''' Same pattern as ReferenceBookMarkDeleted, applied to website references.
        ''' </summary>
        Public Sub ReferenceWebsiteMarkDeleted(ByVal WebSite_GUID As Guid)

            Try
                Dim ReferenceWebsiteRow As DataAccessModule.ProtocolManagerDataAccess.PMDataSet.Reference_WebSiteRow

                ReferenceWebsiteRow = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.Reference_WebSite.FindByWebSite_GUID(WebSite_GUID)
                If ReferenceWebsiteRow Is Nothing Then Exit Sub

                MM_Method_ReferenceMarkDeleted(WebSite_GUID)
                ReferenceWebsiteRow.Delete()

            Catch ex As Exception
                LogExceptionInFunction(ex, False)
            End Try

        End Sub

#End Region

#Region "Method/Protocol:"


        ''' <summary>
        ''' Leaf helper that deletes a single method version found by GUID. It is called per version
        ''' from MethodMarkDeleted.
        ''' </summary>
        Public Sub MethodVersionMarkDeleted(ByVal MethodVersion_GUID As Guid)

            Try
                Dim MethodVersionRow As DataAccessModule.ProtocolManagerDataAccess.PMDataSet.MethodVersionRow

                MethodVersionRow = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.MethodVersion.FindByMethodVersion_GUID(MethodVersion_GUID)
                If MethodVersionRow Is Nothing Then Exit Sub

                MethodVersionRow.Delete()

            Catch ex As Exception
                LogExceptionInFunction(ex, False)
            End Try

        End Sub

        ''' <summary>
        ''' Leaf helper that deletes a single protocol version found by GUID. It is called per
        ''' version from ProtocolMarkDeleted.
        ''' </summary>
        Public Sub ProtocolVersionMarkDeleted(ByVal ProtocolVersion_GUID As Guid)

            Try
                Dim ProtocolVersionRow As DataAccessModule.ProtocolManagerDataAccess.PMDataSet.ProtocolVersionRow

                ProtocolVersionRow = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.ProtocolVersion.FindByProtocolVersion_GUID(ProtocolVersion_GUID)
                If ProtocolVersionRow Is Nothing Then Exit Sub

                ProtocolVersionRow.Delete()

            Catch ex As Exception
                LogExceptionInFunction(ex, False)
            End Try

        End Sub


        ''' <summary>
        ''' Deletes every MM_Method_Reference row in which the GUID appears as either the method or
        ''' the reference. This lets the same helper serve MethodMarkDeleted and the three reference
        ''' helpers.
        ''' </summary>
        Public Sub MM_Method_ReferenceMarkDeleted(ByVal MethodOrReference_GUID As Guid)

            ' The view starts with the default row-state filter of current rows. Rows already
            ' marked Deleted are therefore excluded, and repeated calls find nothing new to
            ' delete.
            Dim aView As DataView = New DataView(My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.MM_Method_Reference)
            Dim sb As New StringBuilder()

            Try

                ' Builds "(method match) OR (reference match)" from two GetFilterStringByGuid
                ' fragments, both using the same GUID, so the caller never has to say which side
                ' of the link it holds.
                sb.Append("(")
                sb.Append(Utilities.DataViewTools.GetFilterStringByGuid("MM_Method_GUID", MethodOrReference_GUID))
                sb.Append(") OR (")
                sb.Append(Utilities.DataViewTools.GetFilterStringByGuid("MM_Reference_GUID", MethodOrReference_GUID))
                sb.Append(")")

                ' Setting RowFilter re-evaluates the view immediately, so Count below reflects
                ' only the matching, not-yet-deleted link rows.
                aView.RowFilter = sb.ToString()

                ' Deleting a row drops it from the view, so indexes shift down. Walking from the
                ' end keeps every remaining index valid. With 3 matches: i=3 deletes item 2, i=2
                ' deletes item 1, i=1 deletes item 0. A forward loop would skip every second row.
                For i As Integer = aView.Count To 1 Step -1
                    aView.Item(i - 1).Row.Delete()
                Next


            Catch ex As Exception
                LogExceptionInFunction(ex, False)
            End Try


        End Sub

        ''' <summary>
        ''' Either-side link cleanup for protocol-method rows, used with a method GUID by
        ''' MethodMarkDeleted and with a protocol GUID by ProtocolMarkDeleted. It uses the same
        ''' filter and backward loop as MM_Method_ReferenceMarkDeleted.
        ''' </summary>
        Public Sub MM_Protocol_MethodMarkDeleted(ByVal ProtocolOrMethod_GUID As Guid)

            Dim aView As DataView = New DataView(My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.MM_Protocol_Method)
            Dim sb As New StringBuilder()

            Try

                sb.Append("(")
                sb.Append(Utilities.DataViewTools.GetFilterStringByGuid("MM_Protocol_GUID", ProtocolOrMethod_GUID))
                sb.Append(") OR (")
                sb.Append(Utilities.DataViewTools.GetFilterStringByGuid("MM_Method_GUID", ProtocolOrMethod_GUID))
                sb.Append(")")

                aView.RowFilter = sb.ToString()

                For i As Integer = aView.Count To 1 Step -1
                    aView.Item(i - 1).Row.Delete()
                Next


            Catch ex As Exception
                LogExceptionInFunction(ex, False)
            End Try


        End Sub

        ''' <summary>
        ''' Either-side link cleanup for organization-method rows, built the same way. In this
        ''' module it is called only with a method GUID.
        ''' </summary>
        Public Sub MM_Organization_MethodMarkDeleted(ByVal OrganizationOrMethod_GUID As Guid)

            Dim aView As DataView = New DataView(My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.MM_Organization_Method)
            Dim sb As New StringBuilder()

            Try

                sb.Append("(")
                sb.Append(Utilities.DataViewTools.GetFilterStringByGuid("MM_Organization_GUID", OrganizationOrMethod_GUID))
                sb.Append(") OR (")
                sb.Append(Utilities.DataViewTools.GetFilterStringByGuid("MM_Method_GUID", OrganizationOrMethod_GUID))
                sb.Append(")")

                aView.RowFilter = sb.ToString()

                For i As Integer = aView.Count To 1 Step -1
                    aView.Item(i - 1).Row.Delete()
                Next


            Catch ex As Exception
                LogExceptionInFunction(ex, False)
            End Try


        End Sub


        ''' <summary>
        ''' Removes a method with all its links, attributes and versions, and deletes the method row
        ''' only after every dependent step has run. An unknown GUID does nothing at all.
        ''' </summary>
        Public Sub MethodMarkDeleted(ByVal Method_GUID As Guid)

            Try
                Dim MethodRow As DataAccessModule.ProtocolManagerDataAccess.PMDataSet.MethodRow

                MethodRow = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.Method.FindByMethod_GUID(Method_GUID)
                If MethodRow Is Nothing Then Exit Sub

                ' Removes the link rows to protocols, organizations and references. The protocols,
                ' organizations and references themselves remain.
                MM_Protocol_MethodMarkDeleted(Method_GUID)
                MM_Organization_MethodMarkDeleted(Method_GUID)
                MM_Method_ReferenceMarkDeleted(Method_GUID)

                ' Takes each GUID that GetRelatedGUIDs returns from the SampleAttribute table,
                ' keyed on SampleAtt_Method_GUID and returning SampleAtt_GUID, and deletes it by
                ' GUID so that its attribute codes are removed first.
                For Each SampleAttributeGUID As Guid In _
                    PELTALIN.Utilities.RelationshipTools.GetRelatedGUIDs( _
                        My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.SampleAttribute, _
                        "SampleAtt_Method_GUID", _
                        Method_GUID, _
                        "SampleAtt_GUID")

                    SampleAttributeMarkDeleted(SampleAttributeGUID)

                Next

                ' Same two-level cascade for method attributes and their MethodAttributeCode rows.
                For Each MethodAttributeGUID As Guid In _
                    PELTALIN.Utilities.RelationshipTools.GetRelatedGUIDs( _
                        My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.MethodAttribute, _
                        "MethodAtt_Method_GUID", _
                        Method_GUID, _
                        "MethodAtt_GUID")

                    MethodAttributeMarkDeleted(MethodAttributeGUID)

                Next

                ' Column names come from the typed column objects here rather than from string
                ' literals. Method versions have no children, so each is a single deletion.
                For Each MethodVersionGUID As Guid In _
                    PELTALIN.Utilities.RelationshipTools.GetRelatedGUIDs( _
                        My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.MethodVersion, _
                        My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.MethodVersion.MethodVersion_Method_GUIDColumn.ColumnName, _
                        Method_GUID, _
                        My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.MethodVersion.MethodVersion_GUIDColumn.ColumnName)

                    MethodVersionMarkDeleted(MethodVersionGUID)

                Next

                MethodRow.Delete()

            Catch ex As Exception
                LogExceptionInFunction(ex, False)
            End Try

        End Sub

        ''' <summary>
        ''' Removes a protocol together with its contact, its project and method links and its
        ''' versions. The methods linked to it are not deleted, only the links.
        ''' </summary>
        Public Sub ProtocolMarkDeleted(ByVal Protocol_GUID As Guid)

            Try
                Dim ProtocolRow As DataAccessModule.ProtocolManagerDataAccess.PMDataSet.ProtocolRow

                ProtocolRow = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.Protocol.FindByProtocol_GUID(Protocol_GUID)
                If ProtocolRow Is Nothing Then Exit Sub

                ' The typed Protocol_Contact_GUID property throws when the column holds DBNull, so
                ' the null check must come first. With no contact, this step is skipped and the
                ' protocol is still removed.
                If Not ProtocolRow.IsProtocol_Contact_GUIDNull Then
                    LU_ContactMarkDeleted(ProtocolRow.Protocol_Contact_GUID)
                End If
                ' Protocol GUID is matched on the MM_Protocol_GUID side of both link tables by the
                ' either-side filters.
                MM_Project_ProtocolMarkDeleted(Protocol_GUID)
                MM_Protocol_MethodMarkDeleted(Protocol_GUID)

                ' Each protocol version whose ProtocolVersion_Protocol_GUID equals this protocol
                ' is deleted by GUID before the protocol row.
                For Each ProtocolVersionGUID As Guid In _
                    PELTALIN.Utilities.RelationshipTools.GetRelatedGUIDs( _
                        My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.ProtocolVersion, _
                        My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.ProtocolVersion.ProtocolVersion_Protocol_GUIDColumn.ColumnName, _
                        Protocol_GUID, _
                        My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.ProtocolVersion.ProtocolVersion_GUIDColumn.ColumnName)

                    ProtocolVersionMarkDeleted(ProtocolVersionGUID)

                Next

                ProtocolRow.Delete()

            Catch ex As Exception
                LogExceptionInFunction(ex, False)
            End Try

        End Sub

#End Region

#Region "Associative entities:"

        ''' <summary>
        ''' Either-side link cleanup for project-protocol rows, called here with a protocol GUID
        ''' from ProtocolMarkDeleted. It uses the same backward delete loop as the other link
        ''' helpers.
        ''' </summary>
        Public Sub MM_Project_ProtocolMarkDeleted(ByVal ProjectOrProtocol_GUID As Guid)

            Dim aView As DataView = New DataView(My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.MM_Project_Protocol)
            Dim sb As New StringBuilder()

            Try

                sb.Append("(")
                sb.Append(Utilities.DataViewTools.GetFilterStringByGuid("MM_Project_GUID", ProjectOrProtocol_GUID))
                sb.Append(") OR (")
                sb.Append(Utilities.DataViewTools.GetFilterStringByGuid("MM_Protocol_GUID", ProjectOrProtocol_GUID))
                sb.Append(")")

                aView.RowFilter = sb.ToString()

                For i As Integer = aView.Count To 1 Step -1
                    aView.Item(i - 1).Row.Delete()
                Next


            Catch ex As Exception
                LogExceptionInFunction(ex, False)
            End Try


        End Sub

#End Region

        ''' <summary>
        ''' Leaf helper that deletes one contact row by GUID. An unknown GUID is ignored.
        ''' </summary>
        Public Sub LU_ContactMarkDeleted(ByVal LU_Contact_GUID As Guid)

            Try
                Dim LU_ContactRow As DataAccessModule.ProtocolManagerDataAccess.PMDataSet.LU_ContactRow

                LU_ContactRow = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.LU_Contact.FindByLU_Contact_GUID(LU_Contact_GUID)
                If LU_ContactRow Is Nothing Then Exit Sub

                LU_ContactRow.Delete()

            Catch ex As Exception
                LogExceptionInFunction(ex, False)
            End Try

        End Sub

#Region "Attribute related mark deletes:"

        ''' <summary>
        ''' Removes a method attribute after its MethodAttributeCode rows, which are found by
        ''' MethodAttributeCode_MethodAttribute_GUID and deleted one by one through
        ''' MethodAttributeCodeMarkDeleted.
        ''' </summary>
        Public Sub MethodAttributeMarkDeleted(ByVal MethodAttribute_GUID As Guid)

            Try
                Dim MethodAttributeRow As DataAccessModule.ProtocolManagerDataAccess.PMDataSet.MethodAttributeRow

                MethodAttributeRow = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.MethodAttribute.FindByMethodAtt_GUID(MethodAttribute_GUID)
                If MethodAttributeRow Is Nothing Then Exit Sub

                For Each MethodAttributeCodeGUID As Guid In _
                    PELTALIN.Utilities.RelationshipTools.GetRelatedGUIDs( _
                        My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.MethodAttributeCode, _
                        "MethodAttributeCode_MethodAttribute_GUID", _
                        MethodAttribute_GUID, _
                        "MethodAttributeCode_GUID")

                    MethodAttributeCodeMarkDeleted(MethodAttributeCodeGUID)

                Next

                MethodAttributeRow.Delete()

            Catch ex As Exception
                LogExceptionInFunction(ex, False)
            End Try

        End Sub

        ''' <summary>
        ''' Leaf helper for a single method attribute code. A missing GUID is ignored.
        ''' </summary>
        Public Sub MethodAttributeCodeMarkDeleted(ByVal MethodAttributeCode_GUID As Guid)

            Try
                Dim MethodAttributeCodeRow As DataAccessModule.ProtocolManagerDataAccess.PMDataSet.MethodAttributeCodeRow

                MethodAttributeCodeRow = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.MethodAttributeCode.FindByMethodAttributeCode_GUID(MethodAttributeCode_GUID)
                If MethodAttributeCodeRow Is Nothing Then Exit Sub

                MethodAttributeCodeRow.Delete()

            Catch ex As Exception
                LogExceptionInFunction(ex, False)
            End Try

        End Sub

        ''' <summary>
        ''' Removes a sample attribute after its SampleAttributeCode rows, which are matched on
        ''' SampleAttributeCode_SampleAttribute_GUID. It mirrors MethodAttributeMarkDeleted.
        ''' </summary>
        Public Sub SampleAttributeMarkDeleted(ByVal SampleAttribute_GUID As Guid)

            Try
                Dim SampleAttributeRow As DataAccessModule.ProtocolManagerDataAccess.PMDataSet.SampleAttributeRow

                SampleAttributeRow = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.SampleAttribute.FindBySampleAtt_GUID(SampleAttribute_GUID)
                If SampleAttributeRow Is Nothing Then Exit Sub

                For Each SampleAttributeCodeGUID As Guid In _
                    PELTALIN.Utilities.RelationshipTools.GetRelatedGUIDs( _
                        My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.SampleAttributeCode, _
                        "SampleAttributeCode_SampleAttribute_GUID", _
                        SampleAttribute_GUID, _
                        "SampleAttributeCode_GUID")

                    SampleAttributeCodeMarkDeleted(SampleAttributeCodeGUID)

                Next

                SampleAttributeRow.Delete()

            Catch ex As Exception
                LogExceptionInFunction(ex, False)
            End Try

        End Sub

        ''' <summary>
        ''' Leaf helper for a single sample attribute code. A missing GUID is ignored.
        ''' </summary>
        Public Sub SampleAttributeCodeMarkDeleted(ByVal SampleAttributeCode_GUID As Guid)

            Try
                Dim SampleAttributeCodeRow As DataAccessModule.ProtocolManagerDataAccess.PMDataSet.SampleAttributeCodeRow

                SampleAttributeCodeRow = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.SampleAttributeCode.FindBySampleAttributeCode_GUID(SampleAttributeCode_GUID)
                If SampleAttributeCodeRow Is Nothing Then Exit Sub

                SampleAttributeCodeRow.Delete()

            Catch ex As Exception
                LogExceptionInFunction(ex, False)
            End Try

        End Sub

#End Region

#End Region

    End Module

End Namespace
