' Holds the settings for one aggregate over a data table: which aggregate function to apply, which
' source column it reads, and the name of the column that receives the result. It only stores
' values and checks none of them.
Namespace WinControls.Querying
Public Class DataTableAggregateFunction


    Private m_enmFunction As AggregateFunction
    Public Property enmFunction() As AggregateFunction
        Get
            Return m_enmFunction
        End Get
        Set(ByVal value As AggregateFunction)
            m_enmFunction = value
        End Set
    End Property

    Private m_ColumnName As String
    Public Property ColumnName() As String
        Get
            Return m_ColumnName
        End Get
        Set(ByVal value As String)
            m_ColumnName = value
        End Set
    End Property

    ''' <summary>
    ''' This name is separate from ColumnName, so the result can go into its own column. It stays
    ''' Nothing until it is assigned.
    ''' </summary>
    Private m_OutPutColumnName As String
    Public Property OutPutColumnName() As String
        Get
            Return m_OutPutColumnName
        End Get
        Set(ByVal value As String)
            m_OutPutColumnName = value
        End Set
    End Property

End Class
End Namespace
