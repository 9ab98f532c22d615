Imports PELTALIN.DataAccessModule.ProtocolManagerDataAccess

Namespace PELTALINDataAccess

    ''' <summary>
    ''' Makes the DataTableTableAdapter of a method for one kind of database; each data instance
    ''' hands out its own factory through IDataInstance.DataTableFactory.
    ''' </summary>
    Public MustInherit Class DataTableTableAdapterFactory

        Public MustOverride Function GetDataTableTableAdapter(ByVal PMDataInstance As IPMDataInstance, ByVal MethodRow As PMDataSet.MethodRow, ByVal SampleEventRow As PELTALINDataSet.SampleEventRow, ByRef dataInstance As IDataInstance) As DataTableTableAdapter

        Public MustOverride Function GetDataTableTableAdapter(ByVal PMDataInstance As IPMDataInstance, ByVal MethodRow As PMDataSet.MethodRow, ByVal SampleEventRow As PELTALINDataSet.SampleEventRow, ByRef dataInstance As IDataInstance, ByVal fromImport As Boolean) As DataTableTableAdapter

        Public MustOverride Function GetDataTableTableAdapter(ByVal PMDataInstance As IPMDataInstance, ByVal MethodRow As PMDataSet.MethodRow, ByRef dataInstance As IDataInstance) As DataTableTableAdapter

        Public MustOverride Function GetDataTableTableAdapter(ByVal PMDataInstance As IPMDataInstance, ByVal MethodRow As PMDataSet.MethodRow, ByVal SampleEventRows As List(Of PELTALINDataSet.SampleEventRow), ByRef dataInstance As IDataInstance) As DataTableTableAdapter

    End Class

End Namespace
