' Supplies SqlMtDataTableTableAdapter instances through the DataTableTableAdapterFactory
' overrides, so callers holding the base factory get this adapter without naming it; each overload
' only forwards its arguments to the matching constructor.
Namespace PELTALINDataAccess

    Friend Class SqlMtTableAdaptorFactory
        Inherits DataTableTableAdapterFactory

#Region " Methods "

        ''' <summary>
        ''' Single sample event overload; dataInstance is ByRef here, but a reassignment reaches the
        ''' caller only if the constructor also takes it ByRef.
        ''' </summary>
        Public Overrides Function GetDataTableTableAdapter(ByVal PMDataInstance As PELTALIN.DataAccessModule.ProtocolManagerDataAccess.IPMDataInstance, ByVal MethodRow As ProtocolManagerDataAccess.PMDataSet.MethodRow, ByVal SampleEventRow As PELTALINDataSet.SampleEventRow, ByRef dataInstance As IDataInstance) As DataTableTableAdapter
            Return New SqlMtDataTableTableAdapter(PMDataInstance, MethodRow, SampleEventRow, dataInstance)
        End Function

        ''' <summary>
        ''' Same as the single-event overload, plus fromImport, which is passed on without being
        ''' read here.
        ''' </summary>
        Public Overrides Function GetDataTableTableAdapter(ByVal PMDataInstance As PELTALIN.DataAccessModule.ProtocolManagerDataAccess.IPMDataInstance, ByVal MethodRow As ProtocolManagerDataAccess.PMDataSet.MethodRow, ByVal SampleEventRow As PELTALINDataSet.SampleEventRow, ByRef dataInstance As IDataInstance, fromImport As Boolean) As DataTableTableAdapter
            Return New SqlMtDataTableTableAdapter(PMDataInstance, MethodRow, SampleEventRow, dataInstance, fromImport)
        End Function

        ''' <summary>
        ''' No sample event is given, so the adapter is built from the method row alone.
        ''' </summary>
        Public Overrides Function GetDataTableTableAdapter(ByVal PMDataInstance As PELTALIN.DataAccessModule.ProtocolManagerDataAccess.IPMDataInstance, ByVal MethodRow As ProtocolManagerDataAccess.PMDataSet.MethodRow, ByRef dataInstance As IDataInstance) As DataTableTableAdapter
            Return New SqlMtDataTableTableAdapter(PMDataInstance, MethodRow, dataInstance)
        End Function

        ''' <summary>
        ''' The list is forwarded unchecked, so an empty list or Nothing reaches the adapter as is.
        ''' </summary>
        Public Overrides Function GetDataTableTableAdapter(ByVal PMDataInstance As PELTALIN.DataAccessModule.ProtocolManagerDataAccess.IPMDataInstance, ByVal MethodRow As ProtocolManagerDataAccess.PMDataSet.MethodRow, ByVal SampleEventRows As System.Collections.Generic.List(Of PELTALINDataSet.SampleEventRow), ByRef dataInstance As IDataInstance) As DataTableTableAdapter
            Return New SqlMtDataTableTableAdapter(PMDataInstance, MethodRow, SampleEventRows, dataInstance)
        End Function

#End Region

    End Class

End Namespace
