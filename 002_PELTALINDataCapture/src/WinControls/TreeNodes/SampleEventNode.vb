' Shows one sample event row of the main data set as a leaf node in the project navigation tree.
' The constructor stores the row, its key, the project unit the node sits under and the owning
' typed dataset, then builds the node text. SetNodeText picks its content from the global view
' preference: the event date and, under a project unit, the name of the monitoring status linked
' to the event for that unit. Refresh, expand and check rebuild the text where needed and clear
' any child nodes, and most methods log exceptions instead of rethrowing them.
Option Strict On

Imports PELTALIN.ClassLibrary.WinControls.TreeViewControls
Imports PELTALIN.DataAccessModule.PELTALINDataAccess
Imports PELTALIN.DataAccessModule.PELTALINDataAccess.PELTALINDataSet
Imports PELTALIN.ErrorModule
Imports PELTALIN.Utilities


Namespace WinControls.TreeNodes

    Public Class SampleEventNode
        Inherits DataRowTreeNode

#Region "Properties"

        Private _DataRow As SampleEventRow
        ''' <summary>
        ''' Guid.Empty means the node has no project unit. The date is then always shown and no
        ''' status name is looked up.
        ''' </summary>
        Private _ProjectUnitGUID As Guid
        Private _PELTALINDataSet As PELTALINDataSet

#End Region

#Region " Constructors "

        Public Sub New(ByVal SampleEventDataRow As SampleEventRow, ByRef ProjNavTreeView As ProjectNavigationTreeView, ByVal ProjectUnitGUID As Guid)
            MyBase.New(SampleEventDataRow, ProjNavTreeView)

            Try
                _DataRow = SampleEventDataRow
                ' The inherited _PKGuid holds the key returned by GetPrimaryKeyGuid.
                _PKGuid = _DataRow.SampleEvent_GUID
                _ProjectUnitGUID = ProjectUnitGUID
                ' The row must belong to a PELTALINDataSet; the status lookups below read from that
                ' same dataset.
                _PELTALINDataSet = CType(_DataRow.Table.DataSet, PELTALINDataSet)


                Me.ImageIndex = 2
                Me.SelectedImageIndex = 2

                ' The text is built after the dataset is stored, because the status lookup reads
                ' from it.
                Me.SetNodeText()
            Catch ex As Exception
                LogExceptionInFormNew(ex, False)
            End Try

        End Sub

#End Region

#Region "    Methods"

        Public Overrides Sub RefreshNode(Optional ByVal refreshIfNotExpanded As Boolean = False)
            Try
                Me.SetNodeText()

                ' Sample event nodes are leaves here, so any children are removed after the text
                ' is rebuilt.
                If Nodes.Count > 0 Then
                    Nodes.Clear()
                End If

            Catch ex As Exception
                LogExceptionInFunction(ex, False)
            End Try
        End Sub

        Public Overrides Sub ExpandNode()
            Try
                ' The text is rebuilt only when blank, so a later change of view preference shows
                ' only after RefreshNode.
                If Me.Text.Trim = String.Empty Then
                    Me.SetNodeText()
                End If

                If Nodes.Count > 0 Then
                    Nodes.Clear()
                End If

            Catch ex As Exception
                LogExceptionInFunction(ex, False)
            End Try
        End Sub

        Public Overrides Sub CheckNode()
            Try
                If Me.Text.Trim = String.Empty Then
                    Me.SetNodeText()
                End If

                If Nodes.Count > 0 Then
                    Nodes.Clear()
                End If
            Catch ex As Exception
                LogExceptionInFunction(ex, False)
            End Try
        End Sub

        Public Overrides Function GetPrimaryKeyGuid() As Guid
            Try
                If _DataRow Is Nothing Then
                    Return Guid.Empty

                Else
                    ' Returns the key stored at construction; it is not re-read from the row.
                    Return Me._PKGuid

                End If

            Catch ex As Exception
                LogExceptionInFunction(ex, False)
            End Try

        End Function

        Public Overrides Function GetElementRow() As DataRow
            Return _DataRow
        End Function

        Private Sub SetNodeText()
            Try
                Dim sNodeText As String = String.Empty

                ' The fields of deleted or detached rows are not read, and a fixed text is shown
                ' instead.
                If _DataRow.RowState <> DataRowState.Deleted AndAlso _DataRow.RowState <> DataRowState.Detached Then

                    ' The date shows under By_Date or Both, or whenever there is no project unit.
                    ' For example, View_Period_By_Name with no project unit shows only the date.
                    If My.Application.gbl_ViewPreference = DataCaptureManagerTools.ViewPreference.View_Period_By_Date _
                              OrElse My.Application.gbl_ViewPreference = DataCaptureManagerTools.ViewPreference.View_Both _
                              OrElse _ProjectUnitGUID = Guid.Empty Then
                        sNodeText = Format(_DataRow.SampleEvent_Date, "yyyy/MM/dd")
                    End If


                    If My.Application.gbl_ViewPreference = DataCaptureManagerTools.ViewPreference.View_Period_By_Name _
                    OrElse My.Application.gbl_ViewPreference = DataCaptureManagerTools.ViewPreference.View_Both Then

                        ' Without a project unit, the link table is not searched at all.
                        If _ProjectUnitGUID <> Guid.Empty Then
                            'find MonitoringStatusGUID
                            Dim MM_MonitoringStatusGuid As Guid = Guid.Empty
                            For Each oMM_SS As MM_MonitoringStatus_SampleEventRow _
                                In _PELTALINDataSet.MM_MonitoringStatus_SampleEvent. _
                                         Select(DataViewTools.GetFilterStringByGuid(_PELTALINDataSet.MM_MonitoringStatus_SampleEvent.MM_SampleEvent_GUIDColumn.ColumnName, _DataRow.SampleEvent_GUID))
                                ' Link rows are filtered by event key and matched on their own
                                ' MM_ProjectUnit_GUID column. The first live row for this unit
                                ' supplies the status key.
                                If oMM_SS.RowState <> DataRowState.Deleted AndAlso oMM_SS.RowState <> DataRowState.Detached _
                                   AndAlso oMM_SS.MM_ProjectUnit_GUID = _ProjectUnitGUID _
                                   AndAlso oMM_SS.MM_SampleEvent_GUID = _DataRow.SampleEvent_GUID Then
                                    MM_MonitoringStatusGuid = oMM_SS.MM_MonitoringStatus_GUID
                                    Exit For
                                End If
                            Next

                            If MM_MonitoringStatusGuid <> Guid.Empty Then
                                Dim oMonitoringStatusRow As MonitoringStatusRow = _PELTALINDataSet.MonitoringStatus.FindByMonitoringStatus_GUID(MM_MonitoringStatusGuid)
                                If oMonitoringStatusRow.RowState <> DataRowState.Deleted AndAlso oMonitoringStatusRow.RowState <> DataRowState.Detached Then
                                    ' Under View_Both this gives "<date> - <status name>". Under
                                    ' View_Period_By_Name with a status found, it gives just the
                                    ' name.
                                    If sNodeText.Length > 0 Then sNodeText += " - "
                                    sNodeText += oMonitoringStatusRow.MonitoringStatus_Name
                                End If
                            End If

                        End If
                    End If
                Else
                    sNodeText = "Deleted Sample Event"
                End If
                'Set the text
                If Me.Text <> sNodeText Then Me.Text = sNodeText

            Catch ex As Exception
                LogExceptionInFunction(ex, False)
            End Try
        End Sub

#End Region

    End Class

End Namespace
