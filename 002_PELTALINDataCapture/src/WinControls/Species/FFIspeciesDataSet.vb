''' <summary>
''' The local species of the administrative unit as the species report (SpeciesReport.rdlc) reads them:
''' its data source is named after this DataSet and its table, FFIspeciesDataSet_LocalSpeciesForReport.
''' </summary>
Public Class FFIspeciesDataSet
    Inherits DataSet

    ''' <summary>
    ''' The single report table, made in the constructor and added to Tables. The
    ''' LocalSpeciesForReport property returns this same instance, so rows added through it are part
    ''' of this DataSet.
    ''' </summary>
    Private _LocalSpeciesForReport As LocalSpeciesForReportDataTable

    Public Sub New()
        ' The report data source is named from this DataSetName and the TableName below. Changing
        ' either breaks that match.
        Me.DataSetName = "FFIspeciesDataSet"
        _LocalSpeciesForReport = New LocalSpeciesForReportDataTable
        Me.Tables.Add(_LocalSpeciesForReport)
    End Sub

    Public ReadOnly Property LocalSpeciesForReport() As LocalSpeciesForReportDataTable
        Get
            Return _LocalSpeciesForReport
        End Get
    End Property

    ''' <summary>The LocalSpeciesForReport table: one column per value the callers write.</summary>
    Public Class LocalSpeciesForReportDataTable
        Inherits TypedTableBase(Of LocalSpeciesForReportRow)

        Public Sub New()
            Me.TableName = "LocalSpeciesForReport"
            ' Every column allows DBNull and has no default. GUIDs and taxon numbers are kept as
            ' text, not as Guid or numbers. The Boolean flags are real Boolean columns.
            Me.Columns.Add("LocalSpecies_GUID", GetType(String))
            Me.Columns.Add("LocalSpecies_Comment", GetType(String))
            Me.Columns.Add("LocalSpecies_CommonName", GetType(String))
            Me.Columns.Add("LocalSpecies_Concern", GetType(Boolean))
            Me.Columns.Add("LocalSpecies_Cultural", GetType(Boolean))
            Me.Columns.Add("LocalSpecies_Description", GetType(String))
            Me.Columns.Add("LocalSpecies_Invasive", GetType(Boolean))
            Me.Columns.Add("LocalSpecies_LifeCycle", GetType(String))
            Me.Columns.Add("LocalSpecies_Nativity", GetType(Boolean))
            Me.Columns.Add("LocalSpecies_PreferedLifeForm", GetType(String))
            Me.Columns.Add("LocalSpecies_Retired", GetType(Boolean))
            Me.Columns.Add("LocalSpecies_Symbol", GetType(String))
            Me.Columns.Add("LocalSpecies_UserAdded", GetType(Boolean))
            Me.Columns.Add("LocalSpecies_UV1", GetType(String))
            Me.Columns.Add("LocalSpecies_UV2", GetType(String))
            Me.Columns.Add("LocalSpecies_UV3", GetType(String))
            Me.Columns.Add("Parent_Family", GetType(String))
            Me.Columns.Add("Parent_Genus", GetType(String))
            Me.Columns.Add("Parent_ITIS_TSN", GetType(String))
            Me.Columns.Add("Parent_NotBiological", GetType(Boolean))
            Me.Columns.Add("Parent_ScientificName", GetType(String))
            Me.Columns.Add("PickList", GetType(String))
        End Sub

        ''' <summary>
        ''' The row returned is detached and every field in it is DBNull. Fill the fields it needs,
        ''' then pass it to AddLocalSpeciesForReportRow. Until then the table and the report do not
        ''' see it.
        ''' </summary>
        Public Function NewLocalSpeciesForReportRow() As LocalSpeciesForReportRow
            Return CType(Me.NewRow(), LocalSpeciesForReportRow)
        End Function

        Public Sub AddLocalSpeciesForReportRow(ByVal row As LocalSpeciesForReportRow)
            ' Rows.Add throws if the row is already in this table or belongs to another table.
            ' Each row from NewLocalSpeciesForReportRow can be added once.
            Me.Rows.Add(row)
        End Sub

        ''' <summary>
        ''' This makes NewRow create LocalSpeciesForReportRow objects, so the CType in
        ''' NewLocalSpeciesForReportRow succeeds.
        ''' </summary>
        Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
            Return New LocalSpeciesForReportRow(builder)
        End Function

        ''' <summary>
        ''' This reports the typed row class to the DataTable machinery, which uses it for the row
        ''' array type.
        ''' </summary>
        Protected Overrides Function GetRowType() As System.Type
            Return GetType(LocalSpeciesForReportRow)
        End Function
    End Class

    Public Class LocalSpeciesForReportRow
        Inherits DataRow

        ''' <summary>
        ''' Rows cannot be constructed directly. They come only from the table's NewRow through
        ''' NewRowFromBuilder.
        ''' </summary>
        Friend Sub New(ByVal builder As DataRowBuilder)
            MyBase.New(builder)
        End Sub

        ''' <summary>
        ''' Each getter below converts with CType and has no DBNull check, so reading a field that
        ''' was never set throws an InvalidCastException. Unlike the PELTALINDataSet LocalSpeciesRow
        ''' read in SpeciesReplacement.FillSpeciesList, this row has no Is...Null methods, so
        ''' callers should set every field the report reads.
        ''' </summary>
        Public Property LocalSpecies_GUID() As String
            Get
                Return CType(Me("LocalSpecies_GUID"), String)
            End Get
            Set(ByVal value As String)
                Me("LocalSpecies_GUID") = value
            End Set
        End Property

        Public Property LocalSpecies_Comment() As String
            Get
                Return CType(Me("LocalSpecies_Comment"), String)
            End Get
            Set(ByVal value As String)
                Me("LocalSpecies_Comment") = value
            End Set
        End Property

        Public Property LocalSpecies_CommonName() As String
            Get
                Return CType(Me("LocalSpecies_CommonName"), String)
            End Get
            Set(ByVal value As String)
                Me("LocalSpecies_CommonName") = value
            End Set
        End Property

        ''' <summary>
        ''' For the Boolean flags, as for the text fields, a False stored explicitly and a value
        ''' never set are different: only the first can be read back.
        ''' </summary>
        Public Property LocalSpecies_Concern() As Boolean
            Get
                Return CType(Me("LocalSpecies_Concern"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("LocalSpecies_Concern") = value
            End Set
        End Property

        Public Property LocalSpecies_Cultural() As Boolean
            Get
                Return CType(Me("LocalSpecies_Cultural"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("LocalSpecies_Cultural") = value
            End Set
        End Property

        Public Property LocalSpecies_Description() As String
            Get
                Return CType(Me("LocalSpecies_Description"), String)
            End Get
            Set(ByVal value As String)
                Me("LocalSpecies_Description") = value
            End Set
        End Property

        Public Property LocalSpecies_Invasive() As Boolean
            Get
                Return CType(Me("LocalSpecies_Invasive"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("LocalSpecies_Invasive") = value
            End Set
        End Property

        Public Property LocalSpecies_LifeCycle() As String
            Get
                Return CType(Me("LocalSpecies_LifeCycle"), String)
            End Get
            Set(ByVal value As String)
                Me("LocalSpecies_LifeCycle") = value
            End Set
        End Property

        Public Property LocalSpecies_Nativity() As Boolean
            Get
                Return CType(Me("LocalSpecies_Nativity"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("LocalSpecies_Nativity") = value
            End Set
        End Property

        Public Property LocalSpecies_PreferedLifeForm() As String
            Get
                Return CType(Me("LocalSpecies_PreferedLifeForm"), String)
            End Get
            Set(ByVal value As String)
                Me("LocalSpecies_PreferedLifeForm") = value
            End Set
        End Property

        Public Property LocalSpecies_Retired() As Boolean
            Get
                Return CType(Me("LocalSpecies_Retired"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("LocalSpecies_Retired") = value
            End Set
        End Property

        Public Property LocalSpecies_Symbol() As String
            Get
                Return CType(Me("LocalSpecies_Symbol"), String)
            End Get
            Set(ByVal value As String)
                Me("LocalSpecies_Symbol") = value
            End Set
        End Property

        Public Property LocalSpecies_UserAdded() As Boolean
            Get
                Return CType(Me("LocalSpecies_UserAdded"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("LocalSpecies_UserAdded") = value
            End Set
        End Property

        ''' <summary>
        ''' UV1, UV2 and UV3 are plain text columns. Their getters and setters work just like the
        ''' ones above.
        ''' </summary>
        Public Property LocalSpecies_UV1() As String
            Get
                Return CType(Me("LocalSpecies_UV1"), String)
            End Get
            Set(ByVal value As String)
                Me("LocalSpecies_UV1") = value
            End Set
        End Property

        Public Property LocalSpecies_UV2() As String
            Get
                Return CType(Me("LocalSpecies_UV2"), String)
            End Get
            Set(ByVal value As String)
                Me("LocalSpecies_UV2") = value
            End Set
        End Property

        Public Property LocalSpecies_UV3() As String
            Get
                Return CType(Me("LocalSpecies_UV3"), String)
            End Get
            Set(ByVal value As String)
                Me("LocalSpecies_UV3") = value
            End Set
        End Property

        ''' <summary>
        ''' The Parent_ fields are written on the species row itself, one flat row per species. The
        ''' table has no relation to a parent table.
        ''' </summary>
        Public Property Parent_Family() As String
            Get
                Return CType(Me("Parent_Family"), String)
            End Get
            Set(ByVal value As String)
                Me("Parent_Family") = value
            End Set
        End Property

        Public Property Parent_Genus() As String
            Get
                Return CType(Me("Parent_Genus"), String)
            End Get
            Set(ByVal value As String)
                Me("Parent_Genus") = value
            End Set
        End Property

        ''' <summary>
        ''' Kept as a String, so leading zeros or blank text pass through to the report unchanged.
        ''' </summary>
        Public Property Parent_ITIS_TSN() As String
            Get
                Return CType(Me("Parent_ITIS_TSN"), String)
            End Get
            Set(ByVal value As String)
                Me("Parent_ITIS_TSN") = value
            End Set
        End Property

        Public Property Parent_NotBiological() As Boolean
            Get
                Return CType(Me("Parent_NotBiological"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("Parent_NotBiological") = value
            End Set
        End Property

        Public Property Parent_ScientificName() As String
            Get
                Return CType(Me("Parent_ScientificName"), String)
            End Get
            Set(ByVal value As String)
                Me("Parent_ScientificName") = value
            End Set
        End Property

        ''' <summary>
        ''' PickList is the last column added in the table constructor. The setter stores the text
        ''' as given.
        ''' </summary>
        Public Property PickList() As String
            Get
                Return CType(Me("PickList"), String)
            End Get
            Set(ByVal value As String)
                Me("PickList") = value
            End Set
        End Property
    End Class
End Class
