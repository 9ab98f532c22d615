Namespace Global.PELTALIN.DataAccessModule
    ''' <summary>
    ''' What a saved query keeps of the querying master pane beside its project units: whether all
    ''' project units were chosen (AllProjectUnits, one row).
    ''' </summary>
    Public Class SavedQueryDataset
        Inherits DataSet

        ''' <summary>
        ''' The one table instance, made in the constructor and added to Tables; the AllProjectUnits
        ''' property hands back this same object, so rows written through it belong to the DataSet.
        ''' </summary>
        Private _AllProjectUnits As AllProjectUnitsDataTable

        Public Sub New()
            Me.DataSetName = "SavedQueryDataset"
            _AllProjectUnits = New AllProjectUnitsDataTable
            Me.Tables.Add(_AllProjectUnits)
        End Sub

        Public ReadOnly Property AllProjectUnits() As AllProjectUnitsDataTable
            Get
                Return _AllProjectUnits
            End Get
        End Property

        ''' <summary>The AllProjectUnits table: one column per value the callers write.</summary>
        Public Class AllProjectUnitsDataTable
            Inherits TypedTableBase(Of AllProjectUnitsRow)

            Public Sub New()
                Me.TableName = "AllProjectUnits"
                ' The Selected column has no default, so a new row holds DBNull until Selected is
                ' set. Reading it first makes the Boolean conversion in the getter throw.
                Me.Columns.Add("Selected", GetType(Boolean))
            End Sub

            ''' <summary>
            ''' The row returned is detached: it joins the table only when it is added to Rows.
            ''' </summary>
            Public Function NewAllProjectUnitsRow() As AllProjectUnitsRow
                Return CType(Me.NewRow(), AllProjectUnitsRow)
            End Function

            ''' <summary>
            ''' This override makes NewRow build AllProjectUnitsRow objects, which is what lets the
            ''' CType in NewAllProjectUnitsRow succeed.
            ''' </summary>
            Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
                Return New AllProjectUnitsRow(builder)
            End Function

            Protected Overrides Function GetRowType() As System.Type
                Return GetType(AllProjectUnitsRow)
            End Function
        End Class

        Public Class AllProjectUnitsRow
            Inherits DataRow

            Friend Sub New(ByVal builder As DataRowBuilder)
                MyBase.New(builder)
            End Sub

            Public Property Selected() As Boolean
                Get
                    Return CType(Me("Selected"), Boolean)
                End Get
                Set(ByVal value As Boolean)
                    Me("Selected") = value
                End Set
            End Property
        End Class
    End Class
End Namespace
