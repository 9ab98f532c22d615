Imports PELTALIN.DataAccessModule.ProtocolManagerDataAccess
Imports PELTALIN.DataAccessModule.PELTALINDataAccess
Imports PELTALIN.DataAccessModule.PELTALINDataAccess.PELTALINDataSet
Imports ErrorModule.clsErrorLog
Imports ErrorModule.clsErrorRecord
Imports UtilitiesModule

Partial Public Class ImportData

    ''' <summary>
    ''' Signature for running an import. Original and macro plot GUIDs come in separate append and
    ''' replace lists, with flags for settings and auditing.
    ''' </summary>
    Delegate Sub UpdatePELTALINDatabaseDelegate(ByVal dsImport As PELTALINExportImport, ByVal dataInstance As DataAccessModule.PELTALINDataAccess.IDataInstance, ByVal appendOriginalGuidList As List(Of Guid), ByVal replaceOriginalGuidList As List(Of Guid), ByVal appendMacroPlotGuidList As List(Of Guid), ByVal replaceMacroPlotGuidList As List(Of Guid), ByVal importSettings As Boolean, ByVal auditingEnabled as Boolean)

    ''' <summary>
    ''' True for sample data of a sample event the database already holds: only such data can
    ''' conflict with the method data stored there.
    ''' </summary>
    Private Function SePredicate(ByVal sampleDataRow As PELTALINExportImport.SampleDataRow) As Boolean
        Return _dataInstance.DataSet.SampleEvent.FindBySampleEvent_GUID(sampleDataRow.SampleData_SampleEvent_GUID) IsNot Nothing
    End Function

End Class
