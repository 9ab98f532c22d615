Imports PELTALIN.ErrorModule

Namespace ProtocolManagerDataAccess
Partial Public Class PMDataSet
    Inherits Global.System.Data.DataSet
    
    Partial Public Class SampleAttributeDataTable
        Inherits Global.System.Data.TypedTableBase(Of SampleAttributeRow)
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Overloads Sub AddSampleAttributeRow(ByVal row As SampleAttributeRow)
            Me.Rows.Add(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Overloads Function AddSampleAttributeRow(ByVal SampleAtt_GUID As System.Guid, ByVal parentMethodRowByMethod_Sample_Attribute_FK1 As MethodRow, ByVal SampleAtt_FieldName As String, ByVal SampleAtt_Caption As String, ByVal SampleAtt_Order As Double, ByVal SampleAtt_ReadOnly As Boolean, ByVal parentLU_UnitRowByLU_Unit_SampleAttribute_FK1 As LU_UnitRow, ByVal parentLU_DataTypeRowByLU_DataType_SampleAttribute_FK1 As LU_DataTypeRow, ByVal SampleAtt_DecimalPlaces As Integer, ByVal SampleAtt_Value_Default As String, ByVal SampleAtt_Value_Minimum As String, ByVal SampleAtt_Value_Maximum As String, ByVal SampleAtt_Value_Length As Integer, ByVal SampleAtt_AllowNull As Boolean, ByVal SampleAtt_Visible As Boolean, ByVal SampleAtt_Description As String, ByVal parentLU_DataLevelRowByLU_DataLevel_SampleAttribute_FK1 As LU_DataLevelRow, ByVal SampleAtt_DisplayLength As Integer, ByVal SampleAtt_Calculation As String, ByVal SampleAtt_LimitToList As Boolean, ByVal SampleAtt_ID As Integer, ByVal SampleAtt_Method_ID As Integer) As SampleAttributeRow
            Dim rowSampleAttributeRow As SampleAttributeRow = CType(Me.NewRow,SampleAttributeRow)
            Dim columnValuesArray() As Object = New Object() {SampleAtt_GUID, Nothing, SampleAtt_FieldName, SampleAtt_Caption, SampleAtt_Order, SampleAtt_ReadOnly, Nothing, Nothing, SampleAtt_DecimalPlaces, SampleAtt_Value_Default, SampleAtt_Value_Minimum, SampleAtt_Value_Maximum, SampleAtt_Value_Length, SampleAtt_AllowNull, SampleAtt_Visible, SampleAtt_Description, Nothing, SampleAtt_DisplayLength, SampleAtt_Calculation, SampleAtt_LimitToList, SampleAtt_ID, SampleAtt_Method_ID}
            If (Not (parentMethodRowByMethod_Sample_Attribute_FK1) Is Nothing) Then
                columnValuesArray(1) = parentMethodRowByMethod_Sample_Attribute_FK1(0)
            End If
            If (Not (parentLU_UnitRowByLU_Unit_SampleAttribute_FK1) Is Nothing) Then
                columnValuesArray(6) = parentLU_UnitRowByLU_Unit_SampleAttribute_FK1(0)
            End If
            If (Not (parentLU_DataTypeRowByLU_DataType_SampleAttribute_FK1) Is Nothing) Then
                columnValuesArray(7) = parentLU_DataTypeRowByLU_DataType_SampleAttribute_FK1(0)
            End If
            If (Not (parentLU_DataLevelRowByLU_DataLevel_SampleAttribute_FK1) Is Nothing) Then
                columnValuesArray(16) = parentLU_DataLevelRowByLU_DataLevel_SampleAttribute_FK1(0)
            End If
            rowSampleAttributeRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowSampleAttributeRow)
            Return rowSampleAttributeRow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function FindBySampleAtt_GUID(ByVal SampleAtt_GUID As System.Guid) As SampleAttributeRow
            Return CType(Me.Rows.Find(New Object() {SampleAtt_GUID}),SampleAttributeRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As SampleAttributeDataTable = CType(MyBase.Clone,SampleAttributeDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New SampleAttributeDataTable()
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Friend Sub InitVars()
            Me.columnSampleAtt_GUID = MyBase.Columns("SampleAtt_GUID")
            Me.columnSampleAtt_Method_GUID = MyBase.Columns("SampleAtt_Method_GUID")
            Me.columnSampleAtt_FieldName = MyBase.Columns("SampleAtt_FieldName")
            Me.columnSampleAtt_Caption = MyBase.Columns("SampleAtt_Caption")
            Me.columnSampleAtt_Order = MyBase.Columns("SampleAtt_Order")
            Me.columnSampleAtt_ReadOnly = MyBase.Columns("SampleAtt_ReadOnly")
            Me.columnSampleAtt_Unit_GUID = MyBase.Columns("SampleAtt_Unit_GUID")
            Me.columnSampleAtt_DataType_GUID = MyBase.Columns("SampleAtt_DataType_GUID")
            Me.columnSampleAtt_DecimalPlaces = MyBase.Columns("SampleAtt_DecimalPlaces")
            Me.columnSampleAtt_Value_Default = MyBase.Columns("SampleAtt_Value_Default")
            Me.columnSampleAtt_Value_Minimum = MyBase.Columns("SampleAtt_Value_Minimum")
            Me.columnSampleAtt_Value_Maximum = MyBase.Columns("SampleAtt_Value_Maximum")
            Me.columnSampleAtt_Value_Length = MyBase.Columns("SampleAtt_Value_Length")
            Me.columnSampleAtt_AllowNull = MyBase.Columns("SampleAtt_AllowNull")
            Me.columnSampleAtt_Visible = MyBase.Columns("SampleAtt_Visible")
            Me.columnSampleAtt_Description = MyBase.Columns("SampleAtt_Description")
            Me.columnSampleAtt_DataLevel_GUID = MyBase.Columns("SampleAtt_DataLevel_GUID")
            Me.columnSampleAtt_DisplayLength = MyBase.Columns("SampleAtt_DisplayLength")
            Me.columnSampleAtt_Calculation = MyBase.Columns("SampleAtt_Calculation")
            Me.columnSampleAtt_LimitToList = MyBase.Columns("SampleAtt_LimitToList")
            Me.columnSampleAtt_ID = MyBase.Columns("SampleAtt_ID")
            Me.columnSampleAtt_Method_ID = MyBase.Columns("SampleAtt_Method_ID")
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Private Sub InitClass()
            Me.columnSampleAtt_GUID = New Global.System.Data.DataColumn("SampleAtt_GUID", GetType(System.Guid), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSampleAtt_GUID)
            Me.columnSampleAtt_Method_GUID = New Global.System.Data.DataColumn("SampleAtt_Method_GUID", GetType(System.Guid), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSampleAtt_Method_GUID)
            Me.columnSampleAtt_FieldName = New Global.System.Data.DataColumn("SampleAtt_FieldName", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSampleAtt_FieldName)
            Me.columnSampleAtt_Caption = New Global.System.Data.DataColumn("SampleAtt_Caption", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSampleAtt_Caption)
            Me.columnSampleAtt_Order = New Global.System.Data.DataColumn("SampleAtt_Order", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSampleAtt_Order)
            Me.columnSampleAtt_ReadOnly = New Global.System.Data.DataColumn("SampleAtt_ReadOnly", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSampleAtt_ReadOnly)
            Me.columnSampleAtt_Unit_GUID = New Global.System.Data.DataColumn("SampleAtt_Unit_GUID", GetType(System.Guid), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSampleAtt_Unit_GUID)
            Me.columnSampleAtt_DataType_GUID = New Global.System.Data.DataColumn("SampleAtt_DataType_GUID", GetType(System.Guid), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSampleAtt_DataType_GUID)
            Me.columnSampleAtt_DecimalPlaces = New Global.System.Data.DataColumn("SampleAtt_DecimalPlaces", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSampleAtt_DecimalPlaces)
            Me.columnSampleAtt_Value_Default = New Global.System.Data.DataColumn("SampleAtt_Value_Default", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSampleAtt_Value_Default)
            Me.columnSampleAtt_Value_Minimum = New Global.System.Data.DataColumn("SampleAtt_Value_Minimum", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSampleAtt_Value_Minimum)
            Me.columnSampleAtt_Value_Maximum = New Global.System.Data.DataColumn("SampleAtt_Value_Maximum", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSampleAtt_Value_Maximum)
            Me.columnSampleAtt_Value_Length = New Global.System.Data.DataColumn("SampleAtt_Value_Length", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSampleAtt_Value_Length)
            Me.columnSampleAtt_AllowNull = New Global.System.Data.DataColumn("SampleAtt_AllowNull", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSampleAtt_AllowNull)
            Me.columnSampleAtt_Visible = New Global.System.Data.DataColumn("SampleAtt_Visible", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSampleAtt_Visible)
            Me.columnSampleAtt_Description = New Global.System.Data.DataColumn("SampleAtt_Description", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSampleAtt_Description)
            Me.columnSampleAtt_DataLevel_GUID = New Global.System.Data.DataColumn("SampleAtt_DataLevel_GUID", GetType(System.Guid), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSampleAtt_DataLevel_GUID)
            Me.columnSampleAtt_DisplayLength = New Global.System.Data.DataColumn("SampleAtt_DisplayLength", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSampleAtt_DisplayLength)
            Me.columnSampleAtt_Calculation = New Global.System.Data.DataColumn("SampleAtt_Calculation", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSampleAtt_Calculation)
            Me.columnSampleAtt_LimitToList = New Global.System.Data.DataColumn("SampleAtt_LimitToList", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSampleAtt_LimitToList)
            Me.columnSampleAtt_ID = New Global.System.Data.DataColumn("SampleAtt_ID", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSampleAtt_ID)
            Me.columnSampleAtt_Method_ID = New Global.System.Data.DataColumn("SampleAtt_Method_ID", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSampleAtt_Method_ID)
            Me.Constraints.Add(New Global.System.Data.UniqueConstraint("Constraint1", New Global.System.Data.DataColumn() {Me.columnSampleAtt_GUID}, true))
            Me.columnSampleAtt_GUID.AllowDBNull = false
            Me.columnSampleAtt_GUID.Unique = true
            Me.columnSampleAtt_Method_GUID.AllowDBNull = false
            Me.columnSampleAtt_FieldName.MaxLength = 50
            Me.columnSampleAtt_Caption.MaxLength = 100
            Me.columnSampleAtt_ReadOnly.AllowDBNull = false
            Me.columnSampleAtt_Unit_GUID.AllowDBNull = false
            Me.columnSampleAtt_DataType_GUID.AllowDBNull = false
            Me.columnSampleAtt_Value_Default.MaxLength = 50
            Me.columnSampleAtt_Value_Minimum.MaxLength = 50
            Me.columnSampleAtt_Value_Maximum.MaxLength = 50
            Me.columnSampleAtt_AllowNull.AllowDBNull = false
            Me.columnSampleAtt_Visible.AllowDBNull = false
            Me.columnSampleAtt_Description.MaxLength = 4000
            Me.columnSampleAtt_DataLevel_GUID.AllowDBNull = false
            Me.columnSampleAtt_Calculation.MaxLength = 8000
            Me.columnSampleAtt_LimitToList.AllowDBNull = false
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function NewSampleAttributeRow() As SampleAttributeRow
            Return CType(Me.NewRow,SampleAttributeRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New SampleAttributeRow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(SampleAttributeRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            RaiseEvent SampleAttributeRowChanged(Me, New SampleAttributeRowChangeEvent(CType(e.Row,SampleAttributeRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            RaiseEvent SampleAttributeRowChanging(Me, New SampleAttributeRowChangeEvent(CType(e.Row,SampleAttributeRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            RaiseEvent SampleAttributeRowDeleted(Me, New SampleAttributeRowChangeEvent(CType(e.Row,SampleAttributeRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            RaiseEvent SampleAttributeRowDeleting(Me, New SampleAttributeRowChangeEvent(CType(e.Row,SampleAttributeRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub RemoveSampleAttributeRow(ByVal row As SampleAttributeRow)
            Me.Rows.Remove(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Shared Function GetTypedTableSchema(ByVal xs As Global.System.Xml.Schema.XmlSchemaSet) As Global.System.Xml.Schema.XmlSchemaComplexType
            Dim type As Global.System.Xml.Schema.XmlSchemaComplexType = New Global.System.Xml.Schema.XmlSchemaComplexType()
            Dim sequence As Global.System.Xml.Schema.XmlSchemaSequence = New Global.System.Xml.Schema.XmlSchemaSequence()
            Dim ds As PMDataSet = New PMDataSet()
            Dim any1 As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny()
            any1.Namespace = "http://www.w3.org/2001/XMLSchema"
            any1.MinOccurs = New Decimal(0)
            any1.MaxOccurs = Decimal.MaxValue
            any1.ProcessContents = Global.System.Xml.Schema.XmlSchemaContentProcessing.Lax
            sequence.Items.Add(any1)
            Dim any2 As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny()
            any2.Namespace = "urn:schemas-microsoft-com:xml-diffgram-v1"
            any2.MinOccurs = New Decimal(1)
            any2.ProcessContents = Global.System.Xml.Schema.XmlSchemaContentProcessing.Lax
            sequence.Items.Add(any2)
            Dim attribute1 As Global.System.Xml.Schema.XmlSchemaAttribute = New Global.System.Xml.Schema.XmlSchemaAttribute()
            attribute1.Name = "namespace"
            attribute1.FixedValue = ds.Namespace
            type.Attributes.Add(attribute1)
            Dim attribute2 As Global.System.Xml.Schema.XmlSchemaAttribute = New Global.System.Xml.Schema.XmlSchemaAttribute()
            attribute2.Name = "tableTypeName"
            attribute2.FixedValue = "SampleAttributeDataTable"
            type.Attributes.Add(attribute2)
            type.Particle = sequence
            Dim dsSchema As Global.System.Xml.Schema.XmlSchema = ds.GetSchemaSerializable
            If xs.Contains(dsSchema.TargetNamespace) Then
                Dim s1 As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream()
                Dim s2 As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream()
                Try 
                    Dim schema As Global.System.Xml.Schema.XmlSchema = Nothing
                    dsSchema.Write(s1)
                    Dim schemas As Global.System.Collections.IEnumerator = xs.Schemas(dsSchema.TargetNamespace).GetEnumerator
                    Do While schemas.MoveNext
                        schema = CType(schemas.Current,Global.System.Xml.Schema.XmlSchema)
                        s2.SetLength(0)
                        schema.Write(s2)
                        If (s1.Length = s2.Length) Then
                            s1.Position = 0
                            s2.Position = 0
                            
                            Do While ((s1.Position <> s1.Length)  _
                                        AndAlso (s1.ReadByte = s2.ReadByte))
                                
                                
                            Loop
                            If (s1.Position = s1.Length) Then
                                Return type
                            End If
                        End If
                        
                    Loop
                Finally
                    If (Not (s1) Is Nothing) Then
                        s1.Close
                    End If
                    If (Not (s2) Is Nothing) Then
                        s2.Close
                    End If
                End Try
            End If
            xs.Add(dsSchema)
            Return type
        End Function
    End Class
    
    '''<summary>
    '''Represents the strongly named DataTable class.
    '''</summary>
    <Global.System.Serializable(),  _
     Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedTableSchema")>  _
    Partial Public Class Schema_VersionDataTable
        Inherits Global.System.Data.TypedTableBase(Of Schema_VersionRow)
        
        Private columnSchema_GUID As Global.System.Data.DataColumn
        
        Private columnSchema_Name As Global.System.Data.DataColumn
        
        Private columnSchema_Version As Global.System.Data.DataColumn
        
        Private Sub Schema_VersionDataTable_ColumnChanging(ByVal sender As Object, ByVal e As Global.System.Data.DataColumnChangeEventArgs) Handles Me.ColumnChanging
            Try 
                Dim columnname As String = e.Column.ColumnName
                If (columnname = Me.Schema_GUIDColumn.ColumnName) Then
                    Me.Schema_GUIDValidation(sender, e)
                ElseIf (columnname = Me.Schema_NameColumn.ColumnName) Then
                    Me.Schema_NameValidation(sender, e)
                ElseIf (columnname = Me.Schema_VersionColumn.ColumnName) Then
                    Me.Schema_VersionValidation(sender, e)
                End If
            Catch ex As Exception
                ExceptionHandling.LogExceptionInHandler(ex, False)
            End Try
        End Sub
        
        Private Sub Schema_VersionDataTable_Schema_VersionRowChanged(ByVal sender As Object, ByVal e As Schema_VersionRowChangeEvent) Handles Me.Schema_VersionRowChanged
            Try 
                If (Not (e.Action = DataRowAction.Rollback)  _
                            And Not (e.Row.RowState = DataRowState.Deleted)  _
                            And Not (e.Row.RowState = DataRowState.Detached)) Then
                    For Each col As DataColumn In e.Row.Table.Columns
                        Me.Schema_VersionDataTable_ColumnChanging(sender, New DataColumnChangeEventArgs(e.Row, col, e.Row(col)))
                    Next
                End If
            Catch ex As Exception
                ExceptionHandling.LogExceptionInHandler(ex, False)
            End Try
        End Sub
        
        Private Sub Schema_GUIDValidation(ByVal sender As Object, ByVal e As Global.System.Data.DataColumnChangeEventArgs)
            Try 
                If (e.Row.GetColumnError(e.Column) <> Nothing) Then
                    e.Row.SetColumnError(e.Column, Nothing)
                End If
            Catch ex As Exception
                ExceptionHandling.LogExceptionInFunction(ex, False)
            End Try
        End Sub
        
        Private Sub Schema_NameValidation(ByVal sender As Object, ByVal e As Global.System.Data.DataColumnChangeEventArgs)
            Try 
                If (e.Row.GetColumnError(e.Column) <> Nothing) Then
                    e.Row.SetColumnError(e.Column, Nothing)
                End If
            Catch ex As Exception
                ExceptionHandling.LogExceptionInFunction(ex, False)
            End Try
        End Sub
        
    End Class
    
End Class
End Namespace
