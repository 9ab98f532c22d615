Namespace ProtocolManagerDataAccess
Partial Public Class PMDataSet
    Inherits Global.System.Data.DataSet
    
    Partial Public Class LU_UnitRow
        Inherits Global.System.Data.DataRow
        
        Private tableLU_Unit As LU_UnitDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property LU_Unit_Symbol() As String
            Get
                Try 
                    Return CType(Me(Me.tableLU_Unit.LU_Unit_SymbolColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'LU_Unit_Symbol' in table 'LU_Unit' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableLU_Unit.LU_Unit_SymbolColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property LU_Unit_System() As String
            Get
                Try 
                    Return CType(Me(Me.tableLU_Unit.LU_Unit_SystemColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'LU_Unit_System' in table 'LU_Unit' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableLU_Unit.LU_Unit_SystemColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property LU_Unit_Description() As String
            Get
                Try 
                    Return CType(Me(Me.tableLU_Unit.LU_Unit_DescriptionColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'LU_Unit_Description' in table 'LU_Unit' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableLU_Unit.LU_Unit_DescriptionColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property LU_Unit_Format() As String
            Get
                Try 
                    Return CType(Me(Me.tableLU_Unit.LU_Unit_FormatColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'LU_Unit_Format' in table 'LU_Unit' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableLU_Unit.LU_Unit_FormatColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property LU_Unit_Type() As String
            Get
                Try 
                    Return CType(Me(Me.tableLU_Unit.LU_Unit_TypeColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'LU_Unit_Type' in table 'LU_Unit' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableLU_Unit.LU_Unit_TypeColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsLU_Unit_NameNull() As Boolean
            Return Me.IsNull(Me.tableLU_Unit.LU_Unit_NameColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetLU_Unit_NameNull()
            Me(Me.tableLU_Unit.LU_Unit_NameColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsLU_Unit_SymbolNull() As Boolean
            Return Me.IsNull(Me.tableLU_Unit.LU_Unit_SymbolColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetLU_Unit_SymbolNull()
            Me(Me.tableLU_Unit.LU_Unit_SymbolColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsLU_Unit_SystemNull() As Boolean
            Return Me.IsNull(Me.tableLU_Unit.LU_Unit_SystemColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetLU_Unit_SystemNull()
            Me(Me.tableLU_Unit.LU_Unit_SystemColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsLU_Unit_DescriptionNull() As Boolean
            Return Me.IsNull(Me.tableLU_Unit.LU_Unit_DescriptionColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetLU_Unit_DescriptionNull()
            Me(Me.tableLU_Unit.LU_Unit_DescriptionColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsLU_Unit_FormatNull() As Boolean
            Return Me.IsNull(Me.tableLU_Unit.LU_Unit_FormatColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetLU_Unit_FormatNull()
            Me(Me.tableLU_Unit.LU_Unit_FormatColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsLU_Unit_TypeNull() As Boolean
            Return Me.IsNull(Me.tableLU_Unit.LU_Unit_TypeColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetLU_Unit_TypeNull()
            Me(Me.tableLU_Unit.LU_Unit_TypeColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function GetSampleAttributeRows() As SampleAttributeRow()
            If (Me.Table.ChildRelations("LU_Unit_SampleAttribute_FK1") Is Nothing) Then
                Return New SampleAttributeRow(-1) {}
            Else
                Return CType(MyBase.GetChildRows(Me.Table.ChildRelations("LU_Unit_SampleAttribute_FK1")),SampleAttributeRow())
            End If
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function GetMethodAttributeRows() As MethodAttributeRow()
            If (Me.Table.ChildRelations("LU_Unit_MethodAttribute_FK1") Is Nothing) Then
                Return New MethodAttributeRow(-1) {}
            Else
                Return CType(MyBase.GetChildRows(Me.Table.ChildRelations("LU_Unit_MethodAttribute_FK1")),MethodAttributeRow())
            End If
        End Function
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    Public Class MethodRow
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
        Public Property LU_ShapeRow() As LU_ShapeRow
            Get
                Return CType(Me.GetParentRow(Me.Table.ParentRelations("LU_Shape_Method_FK1")),LU_ShapeRow)
            End Get
            Set
                Me.SetParentRow(value, Me.Table.ParentRelations("LU_Shape_Method_FK1"))
            End Set
        End Property
        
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
        Public Function IsMethod_UnitSystemNull() As Boolean
            Return Me.IsNull(Me.tableMethod.Method_UnitSystemColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetMethod_UnitSystemNull()
            Me(Me.tableMethod.Method_UnitSystemColumn) = Global.System.Convert.DBNull
        End Sub
        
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
        Public Function GetMethodVersionRows() As MethodVersionRow()
            If (Me.Table.ChildRelations("Method_MethodVersion_FK1") Is Nothing) Then
                Return New MethodVersionRow(-1) {}
            Else
                Return CType(MyBase.GetChildRows(Me.Table.ChildRelations("Method_MethodVersion_FK1")),MethodVersionRow())
            End If
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function GetMM_Method_ReferenceRows() As MM_Method_ReferenceRow()
            If (Me.Table.ChildRelations("Method_MM_Method_Reference_FK1") Is Nothing) Then
                Return New MM_Method_ReferenceRow(-1) {}
            Else
                Return CType(MyBase.GetChildRows(Me.Table.ChildRelations("Method_MM_Method_Reference_FK1")),MM_Method_ReferenceRow())
            End If
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function GetMM_Organization_MethodRows() As MM_Organization_MethodRow()
            If (Me.Table.ChildRelations("Method_MM_Organization_Method_FK1") Is Nothing) Then
                Return New MM_Organization_MethodRow(-1) {}
            Else
                Return CType(MyBase.GetChildRows(Me.Table.ChildRelations("Method_MM_Organization_Method_FK1")),MM_Organization_MethodRow())
            End If
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function GetMM_Protocol_MethodRows() As MM_Protocol_MethodRow()
            If (Me.Table.ChildRelations("Method_MM_Protocol_Method_FK1") Is Nothing) Then
                Return New MM_Protocol_MethodRow(-1) {}
            Else
                Return CType(MyBase.GetChildRows(Me.Table.ChildRelations("Method_MM_Protocol_Method_FK1")),MM_Protocol_MethodRow())
            End If
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function GetSampleAttributeRows() As SampleAttributeRow()
            If (Me.Table.ChildRelations("Method_Sample_Attribute_FK1") Is Nothing) Then
                Return New SampleAttributeRow(-1) {}
            Else
                Return CType(MyBase.GetChildRows(Me.Table.ChildRelations("Method_Sample_Attribute_FK1")),SampleAttributeRow())
            End If
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function GetMethodAttributeRows() As MethodAttributeRow()
            If (Me.Table.ChildRelations("Method_Method_Attribute_FK1") Is Nothing) Then
                Return New MethodAttributeRow(-1) {}
            Else
                Return CType(MyBase.GetChildRows(Me.Table.ChildRelations("Method_Method_Attribute_FK1")),MethodAttributeRow())
            End If
        End Function
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    Partial Public Class MethodAttributeRow
        Inherits Global.System.Data.DataRow
        
        Private tableMethodAttribute As MethodAttributeDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableMethodAttribute = CType(Me.Table,MethodAttributeDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property MethodAtt_GUID() As Global.System.Guid
            Get
                Return CType(Me(Me.tableMethodAttribute.MethodAtt_GUIDColumn),Global.System.Guid)
            End Get
            Set
                Me(Me.tableMethodAttribute.MethodAtt_GUIDColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property MethodAtt_Method_GUID() As Global.System.Guid
            Get
                Return CType(Me(Me.tableMethodAttribute.MethodAtt_Method_GUIDColumn),Global.System.Guid)
            End Get
            Set
                Me(Me.tableMethodAttribute.MethodAtt_Method_GUIDColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property MethodAtt_Caption() As String
            Get
                Try 
                    Return CType(Me(Me.tableMethodAttribute.MethodAtt_CaptionColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'MethodAtt_Caption' in table 'MethodAttribute' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableMethodAttribute.MethodAtt_CaptionColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property MethodAtt_Order() As Double
            Get
                Try 
                    Return CType(Me(Me.tableMethodAttribute.MethodAtt_OrderColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'MethodAtt_Order' in table 'MethodAttribute' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableMethodAttribute.MethodAtt_OrderColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property MethodAtt_Unit_GUID() As Global.System.Guid
            Get
                Return CType(Me(Me.tableMethodAttribute.MethodAtt_Unit_GUIDColumn),Global.System.Guid)
            End Get
            Set
                Me(Me.tableMethodAttribute.MethodAtt_Unit_GUIDColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property MethodAtt_DataType_GUID() As Global.System.Guid
            Get
                Return CType(Me(Me.tableMethodAttribute.MethodAtt_DataType_GUIDColumn),Global.System.Guid)
            End Get
            Set
                Me(Me.tableMethodAttribute.MethodAtt_DataType_GUIDColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property MethodAtt_DecimalPlaces() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableMethodAttribute.MethodAtt_DecimalPlacesColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'MethodAtt_DecimalPlaces' in table 'MethodAttribute' is DBN"& _ 
                            "ull.", e)
                End Try
            End Get
            Set
                Me(Me.tableMethodAttribute.MethodAtt_DecimalPlacesColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property MethodAtt_Calculation() As String
            Get
                Try 
                    Return CType(Me(Me.tableMethodAttribute.MethodAtt_CalculationColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'MethodAtt_Calculation' in table 'MethodAttribute' is DBNul"& _ 
                            "l.", e)
                End Try
            End Get
            Set
                Me(Me.tableMethodAttribute.MethodAtt_CalculationColumn) = value
            End Set
        End Property
        
    End Class
    
End Class
End Namespace
