Option Strict Off
Option Explicit On

Namespace ProtocolManagerDataAccess
Partial Public Class PMDataSet
    Inherits Global.System.Data.DataSet
    
    Partial Public Class MethodAttributeDataTable
        Inherits Global.System.Data.TypedTableBase(Of MethodAttributeRow)
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Private Sub InitClass()
            Me.columnMethodAtt_GUID = New Global.System.Data.DataColumn("MethodAtt_GUID", GetType(Global.System.Guid), Nothing, Global.System.Data.MappingType.Element)
            Me.Columns.Add(Me.columnMethodAtt_GUID)
            Me.columnMethodAtt_Method_GUID = New Global.System.Data.DataColumn("MethodAtt_Method_GUID", GetType(Global.System.Guid), Nothing, Global.System.Data.MappingType.Element)
            Me.Columns.Add(Me.columnMethodAtt_Method_GUID)
            Me.columnMethodAtt_Caption = New Global.System.Data.DataColumn("MethodAtt_Caption", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            Me.Columns.Add(Me.columnMethodAtt_Caption)
            Me.columnMethodAtt_Order = New Global.System.Data.DataColumn("MethodAtt_Order", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            Me.Columns.Add(Me.columnMethodAtt_Order)
            Me.columnMethodAtt_Unit_GUID = New Global.System.Data.DataColumn("MethodAtt_Unit_GUID", GetType(Global.System.Guid), Nothing, Global.System.Data.MappingType.Element)
            Me.Columns.Add(Me.columnMethodAtt_Unit_GUID)
            Me.columnMethodAtt_DataType_GUID = New Global.System.Data.DataColumn("MethodAtt_DataType_GUID", GetType(Global.System.Guid), Nothing, Global.System.Data.MappingType.Element)
            Me.Columns.Add(Me.columnMethodAtt_DataType_GUID)
            Me.columnMethodAtt_DecimalPlaces = New Global.System.Data.DataColumn("MethodAtt_DecimalPlaces", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            Me.Columns.Add(Me.columnMethodAtt_DecimalPlaces)
            Me.columnMethodAtt_Calculation = New Global.System.Data.DataColumn("MethodAtt_Calculation", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            Me.Columns.Add(Me.columnMethodAtt_Calculation)
            Me.columnMethodAtt_Rolldown = New Global.System.Data.DataColumn("MethodAtt_Rolldown", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            Me.Columns.Add(Me.columnMethodAtt_Rolldown)
            Me.columnMethodAtt_Value_Default = New Global.System.Data.DataColumn("MethodAtt_Value_Default", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            Me.Columns.Add(Me.columnMethodAtt_Value_Default)
            Me.columnMethodAtt_Value_Minimum = New Global.System.Data.DataColumn("MethodAtt_Value_Minimum", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            Me.Columns.Add(Me.columnMethodAtt_Value_Minimum)
            Me.columnMethodAtt_Value_Maximum = New Global.System.Data.DataColumn("MethodAtt_Value_Maximum", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            Me.Columns.Add(Me.columnMethodAtt_Value_Maximum)
            Me.columnMethodAtt_Value_Length = New Global.System.Data.DataColumn("MethodAtt_Value_Length", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            Me.Columns.Add(Me.columnMethodAtt_Value_Length)
            Me.columnMethodAtt_AllowNull = New Global.System.Data.DataColumn("MethodAtt_AllowNull", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            Me.Columns.Add(Me.columnMethodAtt_AllowNull)
            Me.columnMethodAtt_Visible = New Global.System.Data.DataColumn("MethodAtt_Visible", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            Me.Columns.Add(Me.columnMethodAtt_Visible)
            Me.columnMethodAtt_Description = New Global.System.Data.DataColumn("MethodAtt_Description", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            Me.Columns.Add(Me.columnMethodAtt_Description)
            Me.columnMethodAtt_DataLevel_GUID = New Global.System.Data.DataColumn("MethodAtt_DataLevel_GUID", GetType(Global.System.Guid), Nothing, Global.System.Data.MappingType.Element)
            Me.Columns.Add(Me.columnMethodAtt_DataLevel_GUID)
            Me.columnMethodAtt_DisplayLength = New Global.System.Data.DataColumn("MethodAtt_DisplayLength", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            Me.Columns.Add(Me.columnMethodAtt_DisplayLength)
            Me.columnMethodAtt_LimitToList = New Global.System.Data.DataColumn("MethodAtt_LimitToList", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            Me.Columns.Add(Me.columnMethodAtt_LimitToList)
            Me.columnMethodAtt_FieldName = New Global.System.Data.DataColumn("MethodAtt_FieldName", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            Me.Columns.Add(Me.columnMethodAtt_FieldName)
            Me.columnMethodAtt_ID = New Global.System.Data.DataColumn("MethodAtt_ID", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            Me.Columns.Add(Me.columnMethodAtt_ID)
            Me.columnMethodAtt_Method_ID = New Global.System.Data.DataColumn("MethodAtt_Method_ID", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            Me.Columns.Add(Me.columnMethodAtt_Method_ID)
            Me.Constraints.Add(New Global.System.Data.UniqueConstraint("Constraint1", New Global.System.Data.DataColumn() {Me.columnMethodAtt_GUID}, true))
            Me.columnMethodAtt_GUID.AllowDBNull = false
            Me.columnMethodAtt_GUID.Unique = true
            Me.columnMethodAtt_Method_GUID.AllowDBNull = false
            Me.columnMethodAtt_Caption.MaxLength = 100
            Me.columnMethodAtt_Unit_GUID.AllowDBNull = false
            Me.columnMethodAtt_DataType_GUID.AllowDBNull = false
            Me.columnMethodAtt_Calculation.MaxLength = 8000
            Me.columnMethodAtt_Rolldown.AllowDBNull = false
            Me.columnMethodAtt_Value_Default.MaxLength = 50
            Me.columnMethodAtt_Value_Minimum.MaxLength = 50
            Me.columnMethodAtt_Value_Maximum.MaxLength = 50
            Me.columnMethodAtt_AllowNull.AllowDBNull = false
            Me.columnMethodAtt_Visible.AllowDBNull = false
            Me.columnMethodAtt_Description.MaxLength = 4000
            Me.columnMethodAtt_DataLevel_GUID.AllowDBNull = false
            Me.columnMethodAtt_LimitToList.AllowDBNull = false
            Me.columnMethodAtt_FieldName.MaxLength = 50
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function NewMethodAttributeRow() As MethodAttributeRow
            Return CType(Me.NewRow,MethodAttributeRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New MethodAttributeRow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(MethodAttributeRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            If (Not (Me.MethodAttributeRowChangedEvent) Is Nothing) Then
                RaiseEvent MethodAttributeRowChanged(Me, New MethodAttributeRowChangeEvent(CType(e.Row,MethodAttributeRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            If (Not (Me.MethodAttributeRowChangingEvent) Is Nothing) Then
                RaiseEvent MethodAttributeRowChanging(Me, New MethodAttributeRowChangeEvent(CType(e.Row,MethodAttributeRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            If (Not (Me.MethodAttributeRowDeletedEvent) Is Nothing) Then
                RaiseEvent MethodAttributeRowDeleted(Me, New MethodAttributeRowChangeEvent(CType(e.Row,MethodAttributeRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            If (Not (Me.MethodAttributeRowDeletingEvent) Is Nothing) Then
                RaiseEvent MethodAttributeRowDeleting(Me, New MethodAttributeRowChangeEvent(CType(e.Row,MethodAttributeRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub RemoveMethodAttributeRow(ByVal row As MethodAttributeRow)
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
            attribute2.FixedValue = "MethodAttributeDataTable"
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
    Partial Public Class MethodDataTable
        Inherits Global.System.Data.TypedTableBase(Of MethodRow)
        
        Private columnMethod_GUID As Global.System.Data.DataColumn
        
        Private columnMethod_Shape_GUID As Global.System.Data.DataColumn
        
        Private columnMethod_Name As Global.System.Data.DataColumn
        
        Private columnMethod_Description As Global.System.Data.DataColumn
        
        Private columnMethod_RecordCount As Global.System.Data.DataColumn
        
        Private columnMethod_SingleRecord As Global.System.Data.DataColumn
        
        Private columnMethod_UnitSystem As Global.System.Data.DataColumn
        
        Private columnMethod_Production As Global.System.Data.DataColumn
        
        Private columnMethod_Retired As Global.System.Data.DataColumn
        
        Private columnMethod_ID As Global.System.Data.DataColumn
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event MethodRowChanging As MethodRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event MethodRowChanged As MethodRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event MethodRowDeleting As MethodRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event MethodRowDeleted As MethodRowChangeEventHandler
        
        Private Sub MethodDataTable_ColumnChanging(ByVal sender As Object, ByVal e As System.Data.DataColumnChangeEventArgs) Handles Me.ColumnChanging
            Try 
                Select Case e.Column.ColumnName
                    Case Method_GUIDColumn.ColumnName
                        Method_GUIDValidation(sender, e)
                    Case Method_Shape_GUIDColumn.ColumnName
                        Method_Shape_GUIDValidation(sender, e)
                    Case Method_NameColumn.ColumnName
                        Method_NameValidation(sender, e)
                    Case Method_DescriptionColumn.ColumnName
                        Method_DescriptionValidation(sender, e)
                    Case Method_SingleRecordColumn.ColumnName
                        Method_SingleRecordValidation(sender, e)
                    Case Method_RecordCountColumn.ColumnName
                        Method_RecordCountValidation(sender, e)
                    Case Method_UnitSystemColumn.ColumnName
                        Method_UnitSystemValidation(sender, e)
                    Case Method_ProductionColumn.ColumnName
                        Method_ProductionValidation(sender, e)
                End Select
            Catch ex As Exception
                Call PELTALIN.ErrorModule.ExceptionHandling.LogExceptionInHandler(ex, False)
            End Try
        End Sub
        
        '''<summary>
        ''' Re-run the column validations on every column once a row has changed.
        '''</summary>
        Private Sub MethodDataTable_MethodRowChanged(ByVal sender As Object, ByVal e As MethodRowChangeEvent) Handles Me.MethodRowChanged
            Try 
                If ((Not e.Action = DataRowAction.Rollback) _
                            And (Not e.Row.RowState = DataRowState.Deleted) _
                            And (Not e.Row.RowState = DataRowState.Detached)) Then
                    For Each column As DataColumn In e.Row.Table.Columns
                        MethodDataTable_ColumnChanging(sender, New DataColumnChangeEventArgs(e.Row, column, e.Row.Item(column)))
                    Next
                End If
            Catch ex As Exception
                Call PELTALIN.ErrorModule.ExceptionHandling.LogExceptionInHandler(ex, False)
            End Try
        End Sub
        
        Private Sub Method_GUIDValidation(ByVal sender As Object, ByVal e As DataColumnChangeEventArgs)
            Try 
                If (Not e.Row.GetColumnError(e.Column) = Nothing) Then
                    e.Row.SetColumnError(e.Column, Nothing)
                End If
                If ValidationClasses.GenericValidation.isNullOrNothing(e) Then
                    e.Row.SetColumnError(e.Column, "The Primary Key cannot be null.")
                    Exit Sub
                End If
            Catch ex As Exception
                Call PELTALIN.ErrorModule.ExceptionHandling.LogExceptionInFunction(ex, False)
            End Try
        End Sub
        
        Private Sub Method_Shape_GUIDValidation(ByVal sender As Object, ByVal e As DataColumnChangeEventArgs)
            Try 
                If (Not e.Row.GetColumnError(e.Column) = Nothing) Then
                    e.Row.SetColumnError(e.Column, Nothing)
                End If
                If ValidationClasses.GenericValidation.isNullOrNothing(e) Then
                    e.Row.SetColumnError(e.Column, "Shape must be set for methods, it cannot be null.")
                    Exit Sub
                End If
            Catch ex As Exception
                Call PELTALIN.ErrorModule.ExceptionHandling.LogExceptionInFunction(ex, False)
            End Try
        End Sub
        
        Private Sub Method_NameValidation(ByVal sender As Object, ByVal e As DataColumnChangeEventArgs)
            Try 
                If (Not e.Row.GetColumnError(e.Column) = Nothing) Then
                    e.Row.SetColumnError(e.Column, Nothing)
                End If
                If ValidationClasses.GenericValidation.isNullOrNothing(e) Then
                    e.Row.SetColumnError(e.Column, "Method name cannot be null.")
                    Exit Sub
                End If
                If (e.ProposedValue.ToString.Length < 1) Then
                    e.Row.SetColumnError(e.Column, "Method name cannot be an empty string.")
                    Exit Sub
                End If
                'ensure the value is unique..
                If (ValidationClasses.GenericValidation.isUnique(e) = False) Then
                    e.Row.SetColumnError(e.Column, "Method name must be unique.")
                    Exit Sub
                End If
            Catch ex As Exception
                Call PELTALIN.ErrorModule.ExceptionHandling.LogExceptionInFunction(ex, False)
            End Try
        End Sub
        
        Private Sub Method_DescriptionValidation(ByVal sender As Object, ByVal e As DataColumnChangeEventArgs)
            Try 
                If (Not e.Row.GetColumnError(e.Column) = Nothing) Then
                    e.Row.SetColumnError(e.Column, Nothing)
                End If
            Catch ex As Exception
                Call PELTALIN.ErrorModule.ExceptionHandling.LogExceptionInFunction(ex, False)
            End Try
        End Sub
        
        Private Sub Method_SingleRecordValidation(ByVal sender As Object, ByVal e As DataColumnChangeEventArgs)
            Try 
                If (Not e.Row.GetColumnError(e.Column) = Nothing) Then
                    e.Row.SetColumnError(e.Column, Nothing)
                End If
            Catch ex As Exception
                Call PELTALIN.ErrorModule.ExceptionHandling.LogExceptionInFunction(ex, False)
            End Try
        End Sub
        
        Private Sub Method_RecordCountValidation(ByVal sender As Object, ByVal e As DataColumnChangeEventArgs)
            Try 
                If (Not e.Row.GetColumnError(e.Column) = Nothing) Then
                    e.Row.SetColumnError(e.Column, Nothing)
                End If
            Catch ex As Exception
                Call PELTALIN.ErrorModule.ExceptionHandling.LogExceptionInFunction(ex, False)
            End Try
        End Sub
        
        Private Sub Method_UnitSystemValidation(ByVal sender As Object, ByVal e As DataColumnChangeEventArgs)
            Try 
                If (Not e.Row.GetColumnError(e.Column) = Nothing) Then
                    e.Row.SetColumnError(e.Column, Nothing)
                End If
            Catch ex As Exception
                Call PELTALIN.ErrorModule.ExceptionHandling.LogExceptionInFunction(ex, False)
            End Try
        End Sub
        
        Private Sub Method_ProductionValidation(ByVal sender As Object, ByVal e As DataColumnChangeEventArgs)
            Try 
                If (Not e.Row.GetColumnError(e.Column) = Nothing) Then
                    e.Row.SetColumnError(e.Column, Nothing)
                End If
            Catch ex As Exception
                Call PELTALIN.ErrorModule.ExceptionHandling.LogExceptionInFunction(ex, False)
            End Try
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub New()
            MyBase.New
            Me.TableName = "Method"
            Me.BeginInit
            Me.InitClass
            Me.EndInit
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Friend Sub New(ByVal table As Global.System.Data.DataTable)
            MyBase.New
            Me.TableName = table.TableName
            If (table.CaseSensitive <> table.DataSet.CaseSensitive) Then
                Me.CaseSensitive = table.CaseSensitive
            End If
            If (table.Locale.ToString <> table.DataSet.Locale.ToString) Then
                Me.Locale = table.Locale
            End If
            If (table.Namespace <> table.DataSet.Namespace) Then
                Me.Namespace = table.Namespace
            End If
            Me.Prefix = table.Prefix
            Me.MinimumCapacity = table.MinimumCapacity
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Sub New(ByVal info As Global.System.Runtime.Serialization.SerializationInfo, ByVal context As Global.System.Runtime.Serialization.StreamingContext)
            MyBase.New(info, context)
            Me.InitVars
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property Method_GUIDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnMethod_GUID
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property Method_Shape_GUIDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnMethod_Shape_GUID
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property Method_NameColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnMethod_Name
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property Method_DescriptionColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnMethod_Description
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property Method_RecordCountColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnMethod_RecordCount
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property Method_SingleRecordColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnMethod_SingleRecord
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property Method_UnitSystemColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnMethod_UnitSystem
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property Method_ProductionColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnMethod_Production
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property Method_RetiredColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnMethod_Retired
            End Get
        End Property
        
    End Class
    
End Class
End Namespace
