Namespace WinControls.Querying
    ''' <summary>
    ''' The aggregate a query column is grouped by. Its name is the DataTable.Compute function
    ''' (for example "Sum(column)"), so the members keep those names.
    ''' </summary>
    Public Enum AggregateFunction
        Sum
        Count
    End Enum
End Namespace
