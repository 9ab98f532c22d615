Imports System.Runtime.CompilerServices
Imports PELTALIN.DataAccessModule.PELTALINDataAccess

''' <summary>
''' What the sample-event lists show of a sample event beside its date.
''' </summary>
Public Module SampleEventRowExtensions

    ''' <summary>
    ''' " - " and the name of the monitoring status the sample event has in the given project unit
    ''' (its first live MM_MonitoringStatus_SampleEvent link there), or "" when it has none; the
    ''' trees label a sample event "yyyy/MM/dd - status" the same way.
    ''' </summary>
    <Extension()>
    Public Function GetMonitoringStatus(ByVal row As PELTALINDataSet.SampleEventRow, ByVal projectUnitGuid As Guid) As String
        Dim dataSet As PELTALINDataSet = CType(row.Table.DataSet, PELTALINDataSet)
        For Each link As PELTALINDataSet.MM_MonitoringStatus_SampleEventRow In row.GetMM_MonitoringStatus_SampleEventRows
            If link.RowState = DataRowState.Deleted OrElse link.RowState = DataRowState.Detached Then Continue For
            If link.MM_ProjectUnit_GUID <> projectUnitGuid Then Continue For
            Dim status As PELTALINDataSet.MonitoringStatusRow = dataSet.MonitoringStatus.FindByMonitoringStatus_GUID(link.MM_MonitoringStatus_GUID)
            If status IsNot Nothing AndAlso status.RowState <> DataRowState.Deleted Then Return " - " & status.MonitoringStatus_Name
        Next
        Return String.Empty
    End Function

End Module
