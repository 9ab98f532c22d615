' Shows one sample event row from an import dataset as a leaf node in the import navigation tree.
' The constructor stores the row, its key, the project unit the node sits under and the typed
' import dataset. It then uses EntityExists to decide whether the node shows radio buttons, and
' builds the label. SetNodeLabel builds all displayed text from the global view preference: the
' event date and, under a project unit, the monitoring status name found through the link table.
' Refresh, expand and check rebuild the label where needed and drop any child nodes, and most
' methods log exceptions instead of rethrowing them.
Option Strict On

Imports PELTALIN.ClassLibrary.WinControls.TreeViewControls
Imports PELTALIN.DataAccessModule
Imports PELTALIN.DataAccessModule.PELTALINExportImport
Imports PELTALIN.ErrorModule
Imports PELTALIN.Utilities

Namespace WinControls.TreeNodes

    Public Class SampleEventImportNode
        Inherits DataRowImportTreeNode

#Region "Properties"

        Private _DataRow As SampleEventRow
        ''' <summary>
        ''' Project unit this node sits under. Guid.Empty means none, which forces the date into the
        ''' label and skips the status lookup.
        ''' </summary>
        Private _ProjectUnitGUID As Guid
        ''' <summary>
        ''' Import dataset that owns _DataRow. The status lookups in SetNodeLabel read from this
        ''' dataset, not from the application's current data instance.
        ''' </summary>
        Private _PELTALINDataSet As PELTALINExportImport

#End Region

#Region " Constructors "

        Public Sub New(ByVal SampleEventDataRow As SampleEventRow, ByRef ProjNavTreeView As ProjectNavigationImportTreeView, ByVal ProjectUnitGUID As Guid)
            MyBase.New(SampleEventDataRow, ProjNavTreeView)

            Try
                _DataRow = SampleEventDataRow
                ' The inherited _PKGuid must be set before EntityExists runs below, because that
                ' lookup filters on it.
                _PKGuid = _DataRow.SampleEvent_GUID
                _ProjectUnitGUID = ProjectUnitGUID
                ' The row must come from a PELTALINExportImport dataset. The cast throws otherwise,
                ' and the exception is logged, leaving the node partly set up.
                _PELTALINDataSet = CType(_DataRow.Table.DataSet, PELTALINExportImport)

                Me.ImageIndex = 2
                Me.SelectedImageIndex = 2

                Me.LeftPadding = 176
                ' Radio buttons appear only when a sample event with this key is already present
                ' in the application's current data instance.
                If EntityExists() Then
                    Me.RadioButtons = True
                Else
                    Me.RadioButtons = False
                End If

                Me.SetNodeLabel()
            Catch ex As Exception
                LogExceptionInFormNew(ex, False)
            End Try
        End Sub

#End Region

#Region "    Methods"

        ''' <summary>
        ''' Checks the application's current data instance, not the import dataset, with a Select
        ''' filter of the form "SampleEvent_GUID = " plus the GuidToSQL_String text. Any matching
        ''' row counts as existing.
        ''' </summary>
        Public Overrides Function EntityExists() As Boolean
            Try
                Dim drSampleEvent() As DataRow = My.Application.CurrentPELTALINDataInstance.DataSet.SampleEvent.Select(String.Concat("SampleEvent_GUID = ", GUIDTools.GuidToSQL_String(Me._PKGuid)))

                If drSampleEvent.Length > 0 Then
                    Return True
                Else
                    Return False
                End If

            Catch ex As Exception
                LogExceptionInFunction(ex, False)
            End Try

        End Function

        Public Overrides Sub RefreshNode(Optional ByVal refreshIfNotExpanded As Boolean = False)
            Try
                Me.SetNodeLabel()

                ' Sample event nodes hold no children here, so any child nodes are discarded once
                ' the label is rebuilt.
                If Nodes.Count > 0 Then
                    Nodes.Clear()
                End If

            Catch ex As Exception
                LogExceptionInFunction(ex, False)
            End Try
        End Sub

        Public Overrides Sub ExpandNode()
            Try
                ' The label is rebuilt only when blank, so expanding does not pick up a later
                ' change of view preference; RefreshNode always rebuilds it.
                If Me.Label.Trim = String.Empty Then
                    Me.SetNodeLabel()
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
                If Me.Label.Trim = String.Empty Then
                    Me.SetNodeLabel()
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

                ElseIf Me._PKGuid = _DataRow.SampleEvent_GUID Then
                    Return Me._PKGuid
                Else
                    Return Guid.Empty
                End If

            Catch ex As Exception
                LogExceptionInFunction(ex, False)
            End Try

        End Function

        Public Overrides Function GetElementRow() As DataRow
            Return _DataRow
        End Function

        Private Sub SetNodeLabel()
            Try
                Dim sNodeText As String = String.Empty

                ' The fields of deleted or detached rows are not read, and a fixed label is shown
                ' instead.
                If _DataRow.RowState <> DataRowState.Deleted AndAlso _DataRow.RowState <> DataRowState.Detached Then

                    ' The date appears under By_Date or Both, and also whenever there is no
                    ' project unit, whatever the preference. For example, View_Period_By_Name with
                    ' an empty ProjectUnitGUID still yields just the date.
                    If My.Application.gbl_ViewPreference = DataCaptureManagerTools.ViewPreference.View_Period_By_Date _
                              OrElse My.Application.gbl_ViewPreference = DataCaptureManagerTools.ViewPreference.View_Both _
                              OrElse _ProjectUnitGUID = Guid.Empty Then

                        sNodeText = Format(_DataRow.SampleEvent_Date, "yyyy/MM/dd")

                    End If


                    If My.Application.gbl_ViewPreference = DataCaptureManagerTools.ViewPreference.View_Period_By_Name _
                    OrElse My.Application.gbl_ViewPreference = DataCaptureManagerTools.ViewPreference.View_Both Then


                        ' Status names are looked up only under a project unit. So
                        ' View_Period_By_Name with a project unit but no matching link row leaves
                        ' the label empty.
                        If _ProjectUnitGUID <> Guid.Empty Then

                            'find MonitoringStatusGUID
                            Dim MM_MonitoringStatusGuid As Guid = Guid.Empty
                            For Each oMM_SS As MM_MonitoringStatus_SampleEventRow _
                                In _PELTALINDataSet.MM_MonitoringStatus_SampleEvent. _
                                         Select(DataViewTools.GetFilterStringByGuid(_PELTALINDataSet.MM_MonitoringStatus_SampleEvent.MM_SampleEvent_GUIDColumn.ColumnName, _DataRow.SampleEvent_GUID))
                                ' Link rows are filtered by event key, then accepted only if they
                                ' are live and their monitoring status's parent project unit
                                ' matches this node's. The first accepted row wins.
                                If oMM_SS.RowState <> DataRowState.Deleted AndAlso oMM_SS.RowState <> DataRowState.Detached _
                                   AndAlso oMM_SS.MonitoringStatusRow.ProjectUnitRow.ProjectUnit_GUID = _ProjectUnitGUID _
                                   AndAlso oMM_SS.MM_SampleEvent_GUID = _DataRow.SampleEvent_GUID Then

                                    MM_MonitoringStatusGuid = oMM_SS.MM_MonitoringStatus_GUID
                                    Exit For
                                End If
                            Next

                            If MM_MonitoringStatusGuid <> Guid.Empty Then

                                Dim oMonitoringStatusRow As MonitoringStatusRow = _PELTALINDataSet.MonitoringStatus.FindByMonitoringStatus_GUID(MM_MonitoringStatusGuid)
                                If oMonitoringStatusRow.RowState <> DataRowState.Deleted AndAlso oMonitoringStatusRow.RowState <> DataRowState.Detached Then
                                    ' Under View_Both this yields "<date> - <status name>". Under
                                    ' View_Period_By_Name the separator is skipped because the
                                    ' text is still empty.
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
                If Me.Label <> sNodeText Then Me.Label = sNodeText

            Catch ex As Exception
                LogExceptionInFunction(ex, False)
            End Try
        End Sub

#End Region

    End Class

End Namespace
