Imports System.Data.Common
Imports System.Data.SqlServerCe
Imports PELTALIN.DataAccessModule.ProtocolManagerDataAccess

Namespace PELTALINDataAccess

    ''' <summary>
    ''' The table-adapter factory of the local (SQL Server Compact) database, PELTALINLiteDataInstance.
    ''' Every overload returns a new SqlCeDataTableTableAdapter.
    ''' </summary>
    Friend Class SqlCeTableAdaptorFactory
        Inherits DataTableTableAdapterFactory

        ''' <summary>
        ''' Overload for one sample event; the factory adds nothing of its own, so the adapter gets
        ''' exactly these arguments. dataInstance is ByRef here and in the constructor, so an
        ''' assignment the constructor chain makes to it reaches the caller's variable.
        ''' </summary>
        Public Overrides Function GetDataTableTableAdapter(ByVal PMDataInstance As IPMDataInstance, ByVal MethodRow As PMDataSet.MethodRow, ByVal SampleEventRow As PELTALINDataSet.SampleEventRow, ByRef dataInstance As IDataInstance) As DataTableTableAdapter
            Return New SqlCeDataTableTableAdapter(PMDataInstance, MethodRow, SampleEventRow, dataInstance)
        End Function

        ''' <summary>
        ''' Same as the one-event overload, with fromImport carried through unchanged to the
        ''' adapter's constructor.
        ''' </summary>
        Public Overrides Function GetDataTableTableAdapter(ByVal PMDataInstance As IPMDataInstance, ByVal MethodRow As PMDataSet.MethodRow, ByVal SampleEventRow As PELTALINDataSet.SampleEventRow, ByRef dataInstance As IDataInstance, ByVal fromImport As Boolean) As DataTableTableAdapter
            Return New SqlCeDataTableTableAdapter(PMDataInstance, MethodRow, SampleEventRow, dataInstance, fromImport)
        End Function

        ''' <summary>
        ''' Overload with no sample event row; none is passed on to the base constructor.
        ''' </summary>
        Public Overrides Function GetDataTableTableAdapter(ByVal PMDataInstance As IPMDataInstance, ByVal MethodRow As PMDataSet.MethodRow, ByRef dataInstance As IDataInstance) As DataTableTableAdapter
            Return New SqlCeDataTableTableAdapter(PMDataInstance, MethodRow, dataInstance)
        End Function

        ''' <summary>
        ''' Overload for several sample events at once; the list itself is handed on, not copied
        ''' here.
        ''' </summary>
        Public Overrides Function GetDataTableTableAdapter(ByVal PMDataInstance As IPMDataInstance, ByVal MethodRow As PMDataSet.MethodRow, ByVal SampleEventRows As List(Of PELTALINDataSet.SampleEventRow), ByRef dataInstance As IDataInstance) As DataTableTableAdapter
            Return New SqlCeDataTableTableAdapter(PMDataInstance, MethodRow, SampleEventRows, dataInstance)
        End Function

    End Class

    ''' <summary>
    ''' A method's data in the local database: the method's [name]_Sample and [name]_Attribute
    ''' tables, read and written through SqlCeDataAdapter.
    ''' </summary>
    Friend Class SqlCeDataTableTableAdapter
        Inherits DbDataTableTableAdapter

        ''' <summary>
        ''' Each constructor forwards its arguments, in the same order, to the
        ''' DbDataTableTableAdapter constructor of the same shape, and the class keeps no state of
        ''' its own.
        ''' </summary>
        Public Sub New(ByVal PMDataInstance As IPMDataInstance, ByVal MethodRow As PMDataSet.MethodRow, ByRef dataInstance As IDataInstance)
            MyBase.New(PMDataInstance, MethodRow, dataInstance)
        End Sub

        Public Sub New(ByVal PMDataInstance As IPMDataInstance, ByVal MethodRow As PMDataSet.MethodRow, ByVal SampleEventRow As PELTALINDataSet.SampleEventRow, ByRef dataInstance As IDataInstance)
            MyBase.New(PMDataInstance, MethodRow, SampleEventRow, dataInstance)
        End Sub

        ''' <summary>
        ''' Differs from the four-argument constructor only in passing fromImport to the base.
        ''' </summary>
        Public Sub New(ByVal PMDataInstance As IPMDataInstance, ByVal MethodRow As PMDataSet.MethodRow, ByVal SampleEventRow As PELTALINDataSet.SampleEventRow, ByRef dataInstance As IDataInstance, ByVal fromImport As Boolean)
            MyBase.New(PMDataInstance, MethodRow, SampleEventRow, dataInstance, fromImport)
        End Sub

        Public Sub New(ByVal PMDataInstance As IPMDataInstance, ByVal MethodRow As PMDataSet.MethodRow, ByVal SampleEventRows As List(Of PELTALINDataSet.SampleEventRow), ByRef dataInstance As IDataInstance)
            MyBase.New(PMDataInstance, MethodRow, SampleEventRows, dataInstance)
        End Sub

        ''' <summary>
        ''' Gives the base class a new, unopened SqlCeConnection for the connection string. This
        ''' override and NewAdapter are the class's only members besides the constructors.
        ''' </summary>
        Protected Overrides Function NewConnection(ByVal connectionString As String) As DbConnection
            Return New SqlCeConnection(connectionString)
        End Function

        ''' <summary>
        ''' A new SqlCeDataAdapter has no Select, Insert, Update or Delete command yet;
        ''' SetAdapterTransactions in SqlCeTools skips any command that is still Nothing.
        ''' </summary>
        Protected Overrides Function NewAdapter() As DbDataAdapter
            Return New SqlCeDataAdapter()
        End Function

    End Class

End Namespace
