Namespace ProtocolManagerDataAccess
Partial Public Class PMDataSet
    Inherits Global.System.Data.DataSet
    
    Partial Public Class MethodAttributeCodeRow
        Inherits Global.System.Data.DataRow
        
        Private tableMethodAttributeCode As MethodAttributeCodeDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetMethodAttributeCode_CodeNull()
            Me(Me.tableMethodAttributeCode.MethodAttributeCode_CodeColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsMethodAttributeCode_TextNull() As Boolean
            Return Me.IsNull(Me.tableMethodAttributeCode.MethodAttributeCode_TextColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetMethodAttributeCode_TextNull()
            Me(Me.tableMethodAttributeCode.MethodAttributeCode_TextColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsMethodAttributeCode_OrderNull() As Boolean
            Return Me.IsNull(Me.tableMethodAttributeCode.MethodAttributeCode_OrderColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetMethodAttributeCode_OrderNull()
            Me(Me.tableMethodAttributeCode.MethodAttributeCode_OrderColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsMethodAttributeCode_DescriptionNull() As Boolean
            Return Me.IsNull(Me.tableMethodAttributeCode.MethodAttributeCode_DescriptionColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetMethodAttributeCode_DescriptionNull()
            Me(Me.tableMethodAttributeCode.MethodAttributeCode_DescriptionColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsMethodAttributeCode_MethodAttribute_IDNull() As Boolean
            Return Me.IsNull(Me.tableMethodAttributeCode.MethodAttributeCode_MethodAttribute_IDColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetMethodAttributeCode_MethodAttribute_IDNull()
            Me(Me.tableMethodAttributeCode.MethodAttributeCode_MethodAttribute_IDColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    Public Class MethodVersionRow
        Inherits Global.System.Data.DataRow
        
        Private tableMethodVersion As MethodVersionDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableMethodVersion = CType(Me.Table,MethodVersionDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property MethodVersion_GUID() As Global.System.Guid
            Get
                Dim result As Object = Me(Me.tableMethodVersion.MethodVersion_GUIDColumn)
                If Object.ReferenceEquals(result, Nothing) Then
                    Return CType(System.Guid.Empty, Global.System.Guid)
                Else
                    Return CType(result,Global.System.Guid)
                End If
            End Get
            Set
                Me(Me.tableMethodVersion.MethodVersion_GUIDColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property MethodVersion_Family_GUID() As Global.System.Guid
            Get
                Try 
                    Dim result As Object = Me(Me.tableMethodVersion.MethodVersion_Family_GUIDColumn)
                    If Object.ReferenceEquals(result, Nothing) Then
                        Return CType(System.Guid.Empty, Global.System.Guid)
                    Else
                        Return CType(result,Global.System.Guid)
                    End If
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'MethodVersion_Family_GUID' in table 'MethodVersion' is DBN"& _ 
                            "ull.", e)
                End Try
            End Get
            Set
                Me(Me.tableMethodVersion.MethodVersion_Family_GUIDColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property MethodVersion_Method_GUID() As Global.System.Guid
            Get
                Try 
                    Dim result As Object = Me(Me.tableMethodVersion.MethodVersion_Method_GUIDColumn)
                    If Object.ReferenceEquals(result, Nothing) Then
                        Return CType(System.Guid.Empty, Global.System.Guid)
                    Else
                        Return CType(result,Global.System.Guid)
                    End If
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'MethodVersion_Method_GUID' in table 'MethodVersion' is DBN"& _ 
                            "ull.", e)
                End Try
            End Get
            Set
                Me(Me.tableMethodVersion.MethodVersion_Method_GUIDColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property MethodVersion_Description() As String
            Get
                Try 
                    Return CType(Me(Me.tableMethodVersion.MethodVersion_DescriptionColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'MethodVersion_Description' in table 'MethodVersion' is DBNul"& _ 
                            "l.", e)
                End Try
            End Get
            Set
                Me(Me.tableMethodVersion.MethodVersion_DescriptionColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property MethodVersion_TimeStamp() As Date
            Get
                Try 
                    Return CType(Me(Me.tableMethodVersion.MethodVersion_TimeStampColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'MethodVersion_TimeStamp' in table 'MethodVersion' is DBNull"& _ 
                            ".", e)
                End Try
            End Get
            Set
                Me(Me.tableMethodVersion.MethodVersion_TimeStampColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property MethodVersion_Method_ID() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableMethodVersion.MethodVersion_Method_IDColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'MethodVersion_Method_ID' in table 'MethodVersion' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableMethodVersion.MethodVersion_Method_IDColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property MethodRow() As MethodRow
            Get
                Return CType(Me.GetParentRow(Me.Table.ParentRelations("Method_MethodVersion_FK1")),MethodRow)
            End Get
            Set
                Me.SetParentRow(value, Me.Table.ParentRelations("Method_MethodVersion_FK1"))
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsMethodVersion_Family_GUIDNull() As Boolean
            Return Me.IsNull(Me.tableMethodVersion.MethodVersion_Family_GUIDColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetMethodVersion_Family_GUIDNull()
            Me(Me.tableMethodVersion.MethodVersion_Family_GUIDColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsMethodVersion_Method_GUIDNull() As Boolean
            Return Me.IsNull(Me.tableMethodVersion.MethodVersion_Method_GUIDColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetMethodVersion_Method_GUIDNull()
            Me(Me.tableMethodVersion.MethodVersion_Method_GUIDColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsMethodVersion_DescriptionNull() As Boolean
            Return Me.IsNull(Me.tableMethodVersion.MethodVersion_DescriptionColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetMethodVersion_DescriptionNull()
            Me(Me.tableMethodVersion.MethodVersion_DescriptionColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsMethodVersion_TimeStampNull() As Boolean
            Return Me.IsNull(Me.tableMethodVersion.MethodVersion_TimeStampColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetMethodVersion_TimeStampNull()
            Me(Me.tableMethodVersion.MethodVersion_TimeStampColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsMethodVersion_Method_IDNull() As Boolean
            Return Me.IsNull(Me.tableMethodVersion.MethodVersion_Method_IDColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetMethodVersion_Method_IDNull()
            Me(Me.tableMethodVersion.MethodVersion_Method_IDColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    Public Class MM_Method_ReferenceRow
        Inherits Global.System.Data.DataRow
        
        Private tableMM_Method_Reference As MM_Method_ReferenceDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableMM_Method_Reference = CType(Me.Table,MM_Method_ReferenceDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property MM_Reference_GUID() As Global.System.Guid
            Get
                Dim result As Object = Me(Me.tableMM_Method_Reference.MM_Reference_GUIDColumn)
                If Object.ReferenceEquals(result, Nothing) Then
                    Return CType(System.Guid.Empty, Global.System.Guid)
                Else
                    Return CType(result,Global.System.Guid)
                End If
            End Get
            Set
                Me(Me.tableMM_Method_Reference.MM_Reference_GUIDColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property MM_Method_GUID() As Global.System.Guid
            Get
                Dim result As Object = Me(Me.tableMM_Method_Reference.MM_Method_GUIDColumn)
                If Object.ReferenceEquals(result, Nothing) Then
                    Return CType(System.Guid.Empty, Global.System.Guid)
                Else
                    Return CType(result,Global.System.Guid)
                End If
            End Get
            Set
                Me(Me.tableMM_Method_Reference.MM_Method_GUIDColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property MM_Primary() As Boolean
            Get
                Return CType(Me(Me.tableMM_Method_Reference.MM_PrimaryColumn),Boolean)
            End Get
            Set
                Me(Me.tableMM_Method_Reference.MM_PrimaryColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property MM_Method_ID() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableMM_Method_Reference.MM_Method_IDColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'MM_Method_ID' in table 'MM_Method_Reference' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableMM_Method_Reference.MM_Method_IDColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property MethodRow() As MethodRow
            Get
                Return CType(Me.GetParentRow(Me.Table.ParentRelations("Method_MM_Method_Reference_FK1")),MethodRow)
            End Get
            Set
                Me.SetParentRow(value, Me.Table.ParentRelations("Method_MM_Method_Reference_FK1"))
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsMM_Method_IDNull() As Boolean
            Return Me.IsNull(Me.tableMM_Method_Reference.MM_Method_IDColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetMM_Method_IDNull()
            Me(Me.tableMM_Method_Reference.MM_Method_IDColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    Public Class MM_Organization_MethodRow
        Inherits Global.System.Data.DataRow
        
        Private tableMM_Organization_Method As MM_Organization_MethodDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableMM_Organization_Method = CType(Me.Table,MM_Organization_MethodDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property MM_Organization_GUID() As Global.System.Guid
            Get
                Dim result As Object = Me(Me.tableMM_Organization_Method.MM_Organization_GUIDColumn)
                If Object.ReferenceEquals(result, Nothing) Then
                    Return CType(System.Guid.Empty, Global.System.Guid)
                Else
                    Return CType(result,Global.System.Guid)
                End If
            End Get
            Set
                Me(Me.tableMM_Organization_Method.MM_Organization_GUIDColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property MM_Method_GUID() As Global.System.Guid
            Get
                Dim result As Object = Me(Me.tableMM_Organization_Method.MM_Method_GUIDColumn)
                If Object.ReferenceEquals(result, Nothing) Then
                    Return CType(System.Guid.Empty, Global.System.Guid)
                Else
                    Return CType(result,Global.System.Guid)
                End If
            End Get
            Set
                Me(Me.tableMM_Organization_Method.MM_Method_GUIDColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property MM_Method_ID() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableMM_Organization_Method.MM_Method_IDColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'MM_Method_ID' in table 'MM_Organization_Method' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableMM_Organization_Method.MM_Method_IDColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property MethodRow() As MethodRow
            Get
                Return CType(Me.GetParentRow(Me.Table.ParentRelations("Method_MM_Organization_Method_FK1")),MethodRow)
            End Get
            Set
                Me.SetParentRow(value, Me.Table.ParentRelations("Method_MM_Organization_Method_FK1"))
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property OrganizationRow() As OrganizationRow
            Get
                Return CType(Me.GetParentRow(Me.Table.ParentRelations("Organization_MM_Organization_Method_FK1")),OrganizationRow)
            End Get
            Set
                Me.SetParentRow(value, Me.Table.ParentRelations("Organization_MM_Organization_Method_FK1"))
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsMM_Method_IDNull() As Boolean
            Return Me.IsNull(Me.tableMM_Organization_Method.MM_Method_IDColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetMM_Method_IDNull()
            Me(Me.tableMM_Organization_Method.MM_Method_IDColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    Public Class MM_Project_ProtocolRow
        Inherits Global.System.Data.DataRow
        
        Private tableMM_Project_Protocol As MM_Project_ProtocolDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableMM_Project_Protocol = CType(Me.Table,MM_Project_ProtocolDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property MM_Project_GUID() As Global.System.Guid
            Get
                Dim result As Object = Me(Me.tableMM_Project_Protocol.MM_Project_GUIDColumn)
                If Object.ReferenceEquals(result, Nothing) Then
                    Return CType(System.Guid.Empty, Global.System.Guid)
                Else
                    Return CType(result,Global.System.Guid)
                End If
            End Get
            Set
                Me(Me.tableMM_Project_Protocol.MM_Project_GUIDColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property MM_Protocol_GUID() As Global.System.Guid
            Get
                Dim result As Object = Me(Me.tableMM_Project_Protocol.MM_Protocol_GUIDColumn)
                If Object.ReferenceEquals(result, Nothing) Then
                    Return CType(System.Guid.Empty, Global.System.Guid)
                Else
                    Return CType(result,Global.System.Guid)
                End If
            End Get
            Set
                Me(Me.tableMM_Project_Protocol.MM_Protocol_GUIDColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property ProjectRow() As ProjectRow
            Get
                Return CType(Me.GetParentRow(Me.Table.ParentRelations("Project_MM_Project_Protocol_FK1")),ProjectRow)
            End Get
            Set
                Me.SetParentRow(value, Me.Table.ParentRelations("Project_MM_Project_Protocol_FK1"))
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property ProtocolRow() As ProtocolRow
            Get
                Return CType(Me.GetParentRow(Me.Table.ParentRelations("Protocol_MM_Project_Protocol_FK1")),ProtocolRow)
            End Get
            Set
                Me.SetParentRow(value, Me.Table.ParentRelations("Protocol_MM_Project_Protocol_FK1"))
            End Set
        End Property
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    Public Class MM_Protocol_MethodRow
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
                Dim result As Object = Me(Me.tableMM_Protocol_Method.MM_Protocol_GUIDColumn)
                If Object.ReferenceEquals(result, Nothing) Then
                    Return CType(System.Guid.Empty, Global.System.Guid)
                Else
                    Return CType(result,Global.System.Guid)
                End If
            End Get
            Set
                Me(Me.tableMM_Protocol_Method.MM_Protocol_GUIDColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property MM_Method_GUID() As Global.System.Guid
            Get
                Dim result As Object = Me(Me.tableMM_Protocol_Method.MM_Method_GUIDColumn)
                If Object.ReferenceEquals(result, Nothing) Then
                    Return CType(System.Guid.Empty, Global.System.Guid)
                Else
                    Return CType(result,Global.System.Guid)
                End If
            End Get
            Set
                Me(Me.tableMM_Protocol_Method.MM_Method_GUIDColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property MM_Method_ID() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableMM_Protocol_Method.MM_Method_IDColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'MM_Method_ID' in table 'MM_Protocol_Method' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableMM_Protocol_Method.MM_Method_IDColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property MethodRow() As MethodRow
            Get
                Return CType(Me.GetParentRow(Me.Table.ParentRelations("Method_MM_Protocol_Method_FK1")),MethodRow)
            End Get
            Set
                Me.SetParentRow(value, Me.Table.ParentRelations("Method_MM_Protocol_Method_FK1"))
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property ProtocolRow() As ProtocolRow
            Get
                Return CType(Me.GetParentRow(Me.Table.ParentRelations("Protocol_MM_Protocol_Method_FK1")),ProtocolRow)
            End Get
            Set
                Me.SetParentRow(value, Me.Table.ParentRelations("Protocol_MM_Protocol_Method_FK1"))
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsMM_Method_IDNull() As Boolean
            Return Me.IsNull(Me.tableMM_Protocol_Method.MM_Method_IDColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetMM_Method_IDNull()
            Me(Me.tableMM_Protocol_Method.MM_Method_IDColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    Partial Public Class OrganizationRow
        Inherits Global.System.Data.DataRow
        
        Private tableOrganization As OrganizationDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableOrganization = CType(Me.Table,OrganizationDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Organization_GUID() As Global.System.Guid
            Get
                Dim result As Object = Me(Me.tableOrganization.Organization_GUIDColumn)
                If Object.ReferenceEquals(result, Nothing) Then
                    Return CType(System.Guid.Empty, Global.System.Guid)
                Else
                    Return CType(result,Global.System.Guid)
                End If
            End Get
            Set
                Me(Me.tableOrganization.Organization_GUIDColumn) = value
            End Set
        End Property
        
    End Class
    
End Class
End Namespace
