Option Strict Off
Option Explicit On

Partial Public Class PELTALINExportImport
    Inherits Global.System.Data.DataSet
    
    Partial Public Class MM_Protocol_MethodRow
        Inherits Global.System.Data.DataRow
        
        Private tableMM_Protocol_Method As MM_Protocol_MethodDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableMM_Protocol_Method = CType(Me.Table,MM_Protocol_MethodDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property MM_Protocol_GUID() As Global.System.Guid
            Get
                Return CType(Me(Me.tableMM_Protocol_Method.MM_Protocol_GUIDColumn),Global.System.Guid)
            End Get
            Set
                Me(Me.tableMM_Protocol_Method.MM_Protocol_GUIDColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property MM_Method_ID() As Integer
            Get
                Return CType(Me(Me.tableMM_Protocol_Method.MM_Method_IDColumn),Integer)
            End Get
            Set
                Me(Me.tableMM_Protocol_Method.MM_Method_IDColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property MM_Method_GUID() As Global.System.Guid
            Get
                Return CType(Me(Me.tableMM_Protocol_Method.MM_Method_GUIDColumn),Global.System.Guid)
            End Get
            Set
                Me(Me.tableMM_Protocol_Method.MM_Method_GUIDColumn) = value
            End Set
        End Property
        
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    Partial Public Class MethodRow
        Inherits Global.System.Data.DataRow
        
        Private tableMethod As MethodDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableMethod = CType(Me.Table,MethodDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Method_GUID() As Global.System.Guid
            Get
                Return CType(Me(Me.tableMethod.Method_GUIDColumn),Global.System.Guid)
            End Get
            Set
                Me(Me.tableMethod.Method_GUIDColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Method_ID() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableMethod.Method_IDColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Method_ID' in table 'Method' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableMethod.Method_IDColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Method_Shape_GUID() As Global.System.Guid
            Get
                Return CType(Me(Me.tableMethod.Method_Shape_GUIDColumn),Global.System.Guid)
            End Get
            Set
                Me(Me.tableMethod.Method_Shape_GUIDColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Method_Name() As String
            Get
                Return CType(Me(Me.tableMethod.Method_NameColumn),String)
            End Get
            Set
                Me(Me.tableMethod.Method_NameColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Method_Description() As String
            Get
                Try 
                    Return CType(Me(Me.tableMethod.Method_DescriptionColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Method_Description' in table 'Method' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableMethod.Method_DescriptionColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Method_SingleRecord() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableMethod.Method_SingleRecordColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Method_SingleRecord' in table 'Method' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableMethod.Method_SingleRecordColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Method_RecordCount() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableMethod.Method_RecordCountColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Method_RecordCount' in table 'Method' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableMethod.Method_RecordCountColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Method_UnitSystem() As String
            Get
                Try 
                    Return CType(Me(Me.tableMethod.Method_UnitSystemColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Method_UnitSystem' in table 'Method' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableMethod.Method_UnitSystemColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Method_Production() As Boolean
            Get
                Return CType(Me(Me.tableMethod.Method_ProductionColumn),Boolean)
            End Get
            Set
                Me(Me.tableMethod.Method_ProductionColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Method_Retired() As Boolean
            Get
                Return CType(Me(Me.tableMethod.Method_RetiredColumn),Boolean)
            End Get
            Set
                Me(Me.tableMethod.Method_RetiredColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsMethod_IDNull() As Boolean
            Return Me.IsNull(Me.tableMethod.Method_IDColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetMethod_IDNull()
            Me(Me.tableMethod.Method_IDColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsMethod_DescriptionNull() As Boolean
            Return Me.IsNull(Me.tableMethod.Method_DescriptionColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetMethod_DescriptionNull()
            Me(Me.tableMethod.Method_DescriptionColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsMethod_SingleRecordNull() As Boolean
            Return Me.IsNull(Me.tableMethod.Method_SingleRecordColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetMethod_SingleRecordNull()
            Me(Me.tableMethod.Method_SingleRecordColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsMethod_RecordCountNull() As Boolean
            Return Me.IsNull(Me.tableMethod.Method_RecordCountColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetMethod_RecordCountNull()
            Me(Me.tableMethod.Method_RecordCountColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsMethod_UnitSystemNull() As Boolean
            Return Me.IsNull(Me.tableMethod.Method_UnitSystemColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetMethod_UnitSystemNull()
            Me(Me.tableMethod.Method_UnitSystemColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    Partial Public Class SampleAttributeRow
        Inherits Global.System.Data.DataRow
        
        Private tableSampleAttribute As SampleAttributeDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableSampleAttribute = CType(Me.Table,SampleAttributeDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property SampleAtt_GUID() As Global.System.Guid
            Get
                Return CType(Me(Me.tableSampleAttribute.SampleAtt_GUIDColumn),Global.System.Guid)
            End Get
            Set
                Me(Me.tableSampleAttribute.SampleAtt_GUIDColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property SampleAtt_Method_GUID() As Global.System.Guid
            Get
                Return CType(Me(Me.tableSampleAttribute.SampleAtt_Method_GUIDColumn),Global.System.Guid)
            End Get
            Set
                Me(Me.tableSampleAttribute.SampleAtt_Method_GUIDColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property SampleAtt_FieldName() As String
            Get
                Try 
                    Return CType(Me(Me.tableSampleAttribute.SampleAtt_FieldNameColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'SampleAtt_FieldName' in table 'SampleAttribute' is DBNu"& _ 
                            "ll.", e)
                End Try
            End Get
            Set
                Me(Me.tableSampleAttribute.SampleAtt_FieldNameColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property SampleAtt_Caption() As String
            Get
                Try 
                    Return CType(Me(Me.tableSampleAttribute.SampleAtt_CaptionColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'SampleAtt_Caption' in table 'SampleAttribute' is DBNull"& _ 
                            ".", e)
                End Try
            End Get
            Set
                Me(Me.tableSampleAttribute.SampleAtt_CaptionColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property SampleAtt_Order() As Double
            Get
                Try 
                    Return CType(Me(Me.tableSampleAttribute.SampleAtt_OrderColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'SampleAtt_Order' in table 'SampleAttribute' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSampleAttribute.SampleAtt_OrderColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property SampleAtt_ReadOnly() As Boolean
            Get
                Return CType(Me(Me.tableSampleAttribute.SampleAtt_ReadOnlyColumn),Boolean)
            End Get
            Set
                Me(Me.tableSampleAttribute.SampleAtt_ReadOnlyColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property SampleAtt_Unit_GUID() As Global.System.Guid
            Get
                Return CType(Me(Me.tableSampleAttribute.SampleAtt_Unit_GUIDColumn),Global.System.Guid)
            End Get
            Set
                Me(Me.tableSampleAttribute.SampleAtt_Unit_GUIDColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property SampleAtt_DataType_GUID() As Global.System.Guid
            Get
                Return CType(Me(Me.tableSampleAttribute.SampleAtt_DataType_GUIDColumn),Global.System.Guid)
            End Get
            Set
                Me(Me.tableSampleAttribute.SampleAtt_DataType_GUIDColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property SampleAtt_DecimalPlaces() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableSampleAttribute.SampleAtt_DecimalPlacesColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'SampleAtt_DecimalPlaces' in table 'SampleAttribute' is"& _ 
                            " DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSampleAttribute.SampleAtt_DecimalPlacesColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property SampleAtt_Calculation() As String
            Get
                Try 
                    Return CType(Me(Me.tableSampleAttribute.SampleAtt_CalculationColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'SampleAtt_Calculation' in table 'SampleAttribute' is DBN"& _ 
                            "ull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSampleAttribute.SampleAtt_CalculationColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property SampleAtt_Value_Default() As String
            Get
                Try 
                    Return CType(Me(Me.tableSampleAttribute.SampleAtt_Value_DefaultColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'SampleAtt_Value_Default' in table 'SampleAttribute' is D"& _ 
                            "BNull.", e)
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
                    Throw New Global.System.Data.StrongTypingException("The value for column 'SampleAtt_Value_Minimum' in table 'SampleAttribute' is DB"& _ 
                            "Null.", e)
                End Try
            End Get
            Set
                Me(Me.tableSampleAttribute.SampleAtt_Value_MinimumColumn) = value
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
        Public Property SampleAtt_DisplayLength() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableSampleAttribute.SampleAtt_DisplayLengthColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'SampleAtt_DisplayLength' in table 'SampleAttribute' is DB"& _ 
                            "Null.", e)
                End Try
            End Get
            Set
                Me(Me.tableSampleAttribute.SampleAtt_DisplayLengthColumn) = value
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
                Return CType(Me(Me.tableSampleAttribute.SampleAtt_DataLevel_GUIDColumn),Global.System.Guid)
            End Get
            Set
                Me(Me.tableSampleAttribute.SampleAtt_DataLevel_GUIDColumn) = value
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
        Public Property SampleAtt_Method_ID() As Integer
            Get
                Return CType(Me(Me.tableSampleAttribute.SampleAtt_Method_IDColumn),Integer)
            End Get
            Set
                Me(Me.tableSampleAttribute.SampleAtt_Method_IDColumn) = value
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
        
    End Class
    
End Class
