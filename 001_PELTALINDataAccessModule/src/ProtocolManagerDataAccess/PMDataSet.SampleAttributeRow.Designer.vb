Namespace ProtocolManagerDataAccess
Partial Public Class PMDataSet
    Inherits Global.System.Data.DataSet
    
    Partial Public Class SampleAttributeRow
        Inherits Global.System.Data.DataRow
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property SampleAtt_Value_Default() As String
            Get
                Try 
                    Return CType(Me(Me.tableSampleAttribute.SampleAtt_Value_DefaultColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'SampleAtt_Value_Default' in table 'SampleAttribute' is DBN"& _ 
                            "ull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSampleAttribute.SampleAtt_Value_DefaultColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property SampleAtt_Value_Minimum() As String
            Get
                Try 
                    Return CType(Me(Me.tableSampleAttribute.SampleAtt_Value_MinimumColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'SampleAtt_Value_Minimum' in table 'SampleAttribute' is DBN"& _ 
                            "ull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSampleAttribute.SampleAtt_Value_MinimumColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property SampleAtt_Value_Maximum() As String
            Get
                Try 
                    Return CType(Me(Me.tableSampleAttribute.SampleAtt_Value_MaximumColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'SampleAtt_Value_Maximum' in table 'SampleAttribute' is DBN"& _ 
                            "ull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSampleAttribute.SampleAtt_Value_MaximumColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property SampleAtt_Value_Length() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableSampleAttribute.SampleAtt_Value_LengthColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'SampleAtt_Value_Length' in table 'SampleAttribute' is DBN"& _ 
                            "ull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSampleAttribute.SampleAtt_Value_LengthColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property SampleAtt_AllowNull() As Boolean
            Get
                Return CType(Me(Me.tableSampleAttribute.SampleAtt_AllowNullColumn),Boolean)
            End Get
            Set
                Me(Me.tableSampleAttribute.SampleAtt_AllowNullColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property SampleAtt_Visible() As Boolean
            Get
                Return CType(Me(Me.tableSampleAttribute.SampleAtt_VisibleColumn),Boolean)
            End Get
            Set
                Me(Me.tableSampleAttribute.SampleAtt_VisibleColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property SampleAtt_Description() As String
            Get
                Try 
                    Return CType(Me(Me.tableSampleAttribute.SampleAtt_DescriptionColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'SampleAtt_Description' in table 'SampleAttribute' is DBNu"& _ 
                            "ll.", e)
                End Try
            End Get
            Set
                Me(Me.tableSampleAttribute.SampleAtt_DescriptionColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property SampleAtt_DataLevel_GUID() As Global.System.Guid
            Get
                Dim batchCodeDOMTemp As Object
                batchCodeDOMTemp = Me(Me.tableSampleAttribute.SampleAtt_DataLevel_GUIDColumn)
                If (batchCodeDOMTemp Is Nothing) Then
                    Return CType(Nothing,Global.System.Guid)
                Else
                    Return CType(batchCodeDOMTemp,Global.System.Guid)
                End If
            End Get
            Set
                Me(Me.tableSampleAttribute.SampleAtt_DataLevel_GUIDColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property SampleAtt_DisplayLength() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableSampleAttribute.SampleAtt_DisplayLengthColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'SampleAtt_DisplayLength' in table 'SampleAttribute' is DBN"& _ 
                            "ull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSampleAttribute.SampleAtt_DisplayLengthColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property SampleAtt_Calculation() As String
            Get
                Try 
                    Return CType(Me(Me.tableSampleAttribute.SampleAtt_CalculationColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'SampleAtt_Calculation' in table 'SampleAttribute' is DBNul"& _ 
                            "l.", e)
                End Try
            End Get
            Set
                Me(Me.tableSampleAttribute.SampleAtt_CalculationColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property SampleAtt_LimitToList() As Boolean
            Get
                Return CType(Me(Me.tableSampleAttribute.SampleAtt_LimitToListColumn),Boolean)
            End Get
            Set
                Me(Me.tableSampleAttribute.SampleAtt_LimitToListColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property SampleAtt_ID() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableSampleAttribute.SampleAtt_IDColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'SampleAtt_ID' in table 'SampleAttribute' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSampleAttribute.SampleAtt_IDColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property SampleAtt_Method_ID() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableSampleAttribute.SampleAtt_Method_IDColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'SampleAtt_Method_ID' in table 'SampleAttribute' is DBNull"& _ 
                            ".", e)
                End Try
            End Get
            Set
                Me(Me.tableSampleAttribute.SampleAtt_Method_IDColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property LU_DataLevelRow() As LU_DataLevelRow
            Get
                Return CType(Me.GetParentRow(Me.Table.ParentRelations("LU_DataLevel_SampleAttribute_FK1")),LU_DataLevelRow)
            End Get
            Set
                Me.SetParentRow(value, Me.Table.ParentRelations("LU_DataLevel_SampleAttribute_FK1"))
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property LU_DataTypeRow() As LU_DataTypeRow
            Get
                Return CType(Me.GetParentRow(Me.Table.ParentRelations("LU_DataType_SampleAttribute_FK1")),LU_DataTypeRow)
            End Get
            Set
                Me.SetParentRow(value, Me.Table.ParentRelations("LU_DataType_SampleAttribute_FK1"))
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property LU_UnitRow() As LU_UnitRow
            Get
                Return CType(Me.GetParentRow(Me.Table.ParentRelations("LU_Unit_SampleAttribute_FK1")),LU_UnitRow)
            End Get
            Set
                Me.SetParentRow(value, Me.Table.ParentRelations("LU_Unit_SampleAttribute_FK1"))
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property MethodRow() As MethodRow
            Get
                Return CType(Me.GetParentRow(Me.Table.ParentRelations("Method_Sample_Attribute_FK1")),MethodRow)
            End Get
            Set
                Me.SetParentRow(value, Me.Table.ParentRelations("Method_Sample_Attribute_FK1"))
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsSampleAtt_FieldNameNull() As Boolean
            Return Me.IsNull(Me.tableSampleAttribute.SampleAtt_FieldNameColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetSampleAtt_FieldNameNull()
            Me(Me.tableSampleAttribute.SampleAtt_FieldNameColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsSampleAtt_CaptionNull() As Boolean
            Return Me.IsNull(Me.tableSampleAttribute.SampleAtt_CaptionColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetSampleAtt_CaptionNull()
            Me(Me.tableSampleAttribute.SampleAtt_CaptionColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsSampleAtt_OrderNull() As Boolean
            Return Me.IsNull(Me.tableSampleAttribute.SampleAtt_OrderColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetSampleAtt_OrderNull()
            Me(Me.tableSampleAttribute.SampleAtt_OrderColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsSampleAtt_DecimalPlacesNull() As Boolean
            Return Me.IsNull(Me.tableSampleAttribute.SampleAtt_DecimalPlacesColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetSampleAtt_DecimalPlacesNull()
            Me(Me.tableSampleAttribute.SampleAtt_DecimalPlacesColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsSampleAtt_Value_DefaultNull() As Boolean
            Return Me.IsNull(Me.tableSampleAttribute.SampleAtt_Value_DefaultColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetSampleAtt_Value_DefaultNull()
            Me(Me.tableSampleAttribute.SampleAtt_Value_DefaultColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsSampleAtt_Value_MinimumNull() As Boolean
            Return Me.IsNull(Me.tableSampleAttribute.SampleAtt_Value_MinimumColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetSampleAtt_Value_MinimumNull()
            Me(Me.tableSampleAttribute.SampleAtt_Value_MinimumColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsSampleAtt_Value_MaximumNull() As Boolean
            Return Me.IsNull(Me.tableSampleAttribute.SampleAtt_Value_MaximumColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetSampleAtt_Value_MaximumNull()
            Me(Me.tableSampleAttribute.SampleAtt_Value_MaximumColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsSampleAtt_Value_LengthNull() As Boolean
            Return Me.IsNull(Me.tableSampleAttribute.SampleAtt_Value_LengthColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetSampleAtt_Value_LengthNull()
            Me(Me.tableSampleAttribute.SampleAtt_Value_LengthColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsSampleAtt_DescriptionNull() As Boolean
            Return Me.IsNull(Me.tableSampleAttribute.SampleAtt_DescriptionColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetSampleAtt_DescriptionNull()
            Me(Me.tableSampleAttribute.SampleAtt_DescriptionColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsSampleAtt_DisplayLengthNull() As Boolean
            Return Me.IsNull(Me.tableSampleAttribute.SampleAtt_DisplayLengthColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetSampleAtt_DisplayLengthNull()
            Me(Me.tableSampleAttribute.SampleAtt_DisplayLengthColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsSampleAtt_CalculationNull() As Boolean
            Return Me.IsNull(Me.tableSampleAttribute.SampleAtt_CalculationColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetSampleAtt_CalculationNull()
            Me(Me.tableSampleAttribute.SampleAtt_CalculationColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsSampleAtt_IDNull() As Boolean
            Return Me.IsNull(Me.tableSampleAttribute.SampleAtt_IDColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetSampleAtt_IDNull()
            Me(Me.tableSampleAttribute.SampleAtt_IDColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsSampleAtt_Method_IDNull() As Boolean
            Return Me.IsNull(Me.tableSampleAttribute.SampleAtt_Method_IDColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetSampleAtt_Method_IDNull()
            Me(Me.tableSampleAttribute.SampleAtt_Method_IDColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function GetSampleAttributeCodeRows() As SampleAttributeCodeRow()
            If (Me.Table.ChildRelations("SampleAttribute_SampleAttributeCode_FK1") Is Nothing) Then
                Return New SampleAttributeCodeRow(-1) {}
            Else
                Return CType(MyBase.GetChildRows(Me.Table.ChildRelations("SampleAttribute_SampleAttributeCode_FK1")),SampleAttributeCodeRow())
            End If
        End Function
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    Partial Public Class SampleAttributeCodeRow
        Inherits Global.System.Data.DataRow
        
        Private tableSampleAttributeCode As SampleAttributeCodeDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableSampleAttributeCode = CType(Me.Table,SampleAttributeCodeDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property SampleAttributeCode_GUID() As Global.System.Guid
            Get
                Dim batchCodeDOMTemp As Object
                batchCodeDOMTemp = Me(Me.tableSampleAttributeCode.SampleAttributeCode_GUIDColumn)
                If (batchCodeDOMTemp Is Nothing) Then
                    Return CType(Nothing,Global.System.Guid)
                Else
                    Return CType(batchCodeDOMTemp,Global.System.Guid)
                End If
            End Get
            Set
                Me(Me.tableSampleAttributeCode.SampleAttributeCode_GUIDColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property SampleAttributeCode_SampleAttribute_GUID() As Global.System.Guid
            Get
                Dim batchCodeDOMTemp As Object
                batchCodeDOMTemp = Me(Me.tableSampleAttributeCode.SampleAttributeCode_SampleAttribute_GUIDColumn)
                If (batchCodeDOMTemp Is Nothing) Then
                    Return CType(Nothing,Global.System.Guid)
                Else
                    Return CType(batchCodeDOMTemp,Global.System.Guid)
                End If
            End Get
            Set
                Me(Me.tableSampleAttributeCode.SampleAttributeCode_SampleAttribute_GUIDColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property SampleAttributeCode_Code() As String
            Get
                Try 
                    Return CType(Me(Me.tableSampleAttributeCode.SampleAttributeCode_CodeColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'SampleAttributeCode_Code' in table 'SampleAttributeCode' i"& _ 
                            "s DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSampleAttributeCode.SampleAttributeCode_CodeColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property SampleAttributeCode_Text() As String
            Get
                Try 
                    Return CType(Me(Me.tableSampleAttributeCode.SampleAttributeCode_TextColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'SampleAttributeCode_Text' in table 'SampleAttributeCode' i"& _ 
                            "s DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSampleAttributeCode.SampleAttributeCode_TextColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property SampleAttributeCode_Active() As Boolean
            Get
                Return CType(Me(Me.tableSampleAttributeCode.SampleAttributeCode_ActiveColumn),Boolean)
            End Get
            Set
                Me(Me.tableSampleAttributeCode.SampleAttributeCode_ActiveColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property SampleAttributeCode_Order() As Double
            Get
                Try 
                    Return CType(Me(Me.tableSampleAttributeCode.SampleAttributeCode_OrderColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'SampleAttributeCode_Order' in table 'SampleAttributeCode' i"& _ 
                            "s DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSampleAttributeCode.SampleAttributeCode_OrderColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property SampleAttributeCode_Description() As String
            Get
                Try 
                    Return CType(Me(Me.tableSampleAttributeCode.SampleAttributeCode_DescriptionColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'SampleAttributeCode_Description' in table 'SampleAttributeCod"& _ 
                            "e' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSampleAttributeCode.SampleAttributeCode_DescriptionColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property SampleAttributeCode_SampleAttribute_ID() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableSampleAttributeCode.SampleAttributeCode_SampleAttribute_IDColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'SampleAttributeCode_SampleAttribute_ID' in table 'SampleAttri"& _ 
                            "buteCode' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSampleAttributeCode.SampleAttributeCode_SampleAttribute_IDColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property SampleAttributeRow() As SampleAttributeRow
            Get
                Return CType(Me.GetParentRow(Me.Table.ParentRelations("SampleAttribute_SampleAttributeCode_FK1")),SampleAttributeRow)
            End Get
            Set
                Me.SetParentRow(value, Me.Table.ParentRelations("SampleAttribute_SampleAttributeCode_FK1"))
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsSampleAttributeCode_CodeNull() As Boolean
            Return Me.IsNull(Me.tableSampleAttributeCode.SampleAttributeCode_CodeColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetSampleAttributeCode_CodeNull()
            Me(Me.tableSampleAttributeCode.SampleAttributeCode_CodeColumn) = Global.System.Convert.DBNull
        End Sub
        
    End Class
    
End Class
End Namespace
