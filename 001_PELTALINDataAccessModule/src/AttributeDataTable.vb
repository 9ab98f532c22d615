Imports PELTALIN.DataAccessModule.ProtocolManagerDataAccess

''' <summary>
''' The table of one method's sample or attribute data, as a DataTableTableAdapter builds it from
''' the method's attribute definitions: key columns, one AttributeDataColumn per attribute, and the
''' original-GUID column. New rows get fresh GUIDs in their Guid key columns.
''' </summary>
Public Class AttributeDataTable
    Inherits DataTable

    Public Sub New()
        MyBase.New()
    End Sub

    Public Sub New(ByVal tableName As String)
        MyBase.New(tableName)
    End Sub

    Protected Overrides Function CreateInstance() As DataTable
        Return New AttributeDataTable()
    End Function

    Protected Overrides Sub OnTableNewRow(ByVal e As DataTableNewRowEventArgs)
        For Each column As DataColumn In Me.PrimaryKey
            If column.DataType Is GetType(Guid) Then e.Row(column) = Guid.NewGuid
        Next
        MyBase.OnTableNewRow(e)
    End Sub

    ''' <summary>
    ''' Adds the column of one method or sample attribute: its field name, the .NET type of its
    ''' data type and its default value.
    ''' </summary>
    Public Function AddAttributeColumn(ByVal attributeRow As DataRow, ByVal fieldName As String, ByVal dataTypeGuid As Guid, ByVal defaultValue As String, ByVal caption As String) As AttributeDataColumn
        Dim column As New AttributeDataColumn(attributeRow, fieldName, AttributeDataColumn.GetDataType(dataTypeGuid))
        If Not String.IsNullOrEmpty(caption) Then column.Caption = caption
        If Not String.IsNullOrEmpty(defaultValue) Then
            Try
                column.DefaultValue = Convert.ChangeType(defaultValue, column.DataType, Globalization.CultureInfo.InvariantCulture)
            Catch ex As Exception
                ' A default that does not fit the type is not applied.
            End Try
        End If
        Me.Columns.Add(column)
        Return column
    End Function

End Class

''' <summary>
''' A data column that stands for one attribute of a method; AttributeRow is the
''' PMDataSet.MethodAttributeRow or PMDataSet.SampleAttributeRow that defines it.
''' </summary>
Public Class AttributeDataColumn
    Inherits DataColumn

    Private _AttributeRow As DataRow

    ''' <summary>Used by DataTable copies (Clone, Copy, DataView.ToTable), which create each column by its type.</summary>
    Public Sub New()
    End Sub

    Public Sub New(ByVal attributeRow As DataRow, ByVal columnName As String, ByVal dataType As Type)
        MyBase.New(columnName, dataType)
        _AttributeRow = attributeRow
    End Sub

    Public ReadOnly Property AttributeRow() As DataRow
        Get
            Return _AttributeRow
        End Get
    End Property

    ''' <summary>
    ''' The .NET type of an attribute data type (the same GUIDs the protocol manager maps to column
    ''' definitions).
    ''' </summary>
    Public Shared Function GetDataType(ByVal dataTypeGuid As Guid) As Type
        Select Case dataTypeGuid.ToString.ToLowerInvariant
            Case "5a0dc27b-59d1-4488-9d34-04d52c158c9a", "80859f74-8b8d-4d47-9110-bf154e06f5f1"
                Return GetType(Guid)
            Case "429a3dd5-ffc9-48a9-9598-0a6abbc37e1c"
                Return GetType(Boolean)
            Case "be1d33d1-3df7-42e3-9bba-54d0e7d92ca8"
                Return GetType(Long)
            Case "d3bfeb32-f487-4912-a02c-700afe579f45"
                Return GetType(DateTime)
            Case "6d218207-f099-4061-b051-6e30108f0e70"
                Return GetType(Integer)
            Case "8afa371f-6e79-44e2-aa53-a07d8c4e4bc9"
                Return GetType(Double)
            Case Else
                Return GetType(String)
        End Select
    End Function

End Class
