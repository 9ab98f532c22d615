Imports System.Data.Common
Imports System.Data.SqlClient
Imports PELTALIN.DataAccessModule.ProtocolManagerDataAccess

Namespace PELTALINDataAccess

    ''' <summary>
    ''' A method's data in a SQL Server database: the method's sample and attribute tables, read
    ''' and written through SqlDataAdapter (with the created/modified columns stamped when auditing).
    ''' </summary>
    Friend Class SqlMtDataTableTableAdapter
        Inherits DbDataTableTableAdapter

        Public Sub New(ByVal PMDataInstance As IPMDataInstance, ByVal MethodRow As PMDataSet.MethodRow, ByRef dataInstance As IDataInstance)
            MyBase.New(PMDataInstance, MethodRow, dataInstance)
        End Sub

        Public Sub New(ByVal PMDataInstance As IPMDataInstance, ByVal MethodRow As PMDataSet.MethodRow, ByVal SampleEventRow As PELTALINDataSet.SampleEventRow, ByRef dataInstance As IDataInstance)
            MyBase.New(PMDataInstance, MethodRow, SampleEventRow, dataInstance)
        End Sub

        Public Sub New(ByVal PMDataInstance As IPMDataInstance, ByVal MethodRow As PMDataSet.MethodRow, ByVal SampleEventRow As PELTALINDataSet.SampleEventRow, ByRef dataInstance As IDataInstance, ByVal fromImport As Boolean)
            MyBase.New(PMDataInstance, MethodRow, SampleEventRow, dataInstance, fromImport)
        End Sub

        Public Sub New(ByVal PMDataInstance As IPMDataInstance, ByVal MethodRow As PMDataSet.MethodRow, ByVal SampleEventRows As List(Of PELTALINDataSet.SampleEventRow), ByRef dataInstance As IDataInstance)
            MyBase.New(PMDataInstance, MethodRow, SampleEventRows, dataInstance)
        End Sub

        Protected Overrides Function NewConnection(ByVal connectionString As String) As DbConnection
            Return New SqlConnection(connectionString)
        End Function

        Protected Overrides Function NewAdapter() As DbDataAdapter
            Return New SqlDataAdapter()
        End Function

    End Class

    ''' <summary>
    ''' The table-adapter factory of the SQL Server data instance (PELTALINDataInstance): its method
    ''' data is read and written the same way as in the many-tables database, through the method
    ''' views and the instance's key names.
    ''' </summary>
    Friend Class SqlTableAdaptorFactory
        Inherits SqlMtTableAdaptorFactory
    End Class

End Namespace
