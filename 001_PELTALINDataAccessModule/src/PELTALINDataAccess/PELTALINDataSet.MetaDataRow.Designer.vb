Namespace PELTALINDataAccess
Partial Public Class PELTALINDataSet
    Inherits Global.System.Data.DataSet
    
    Partial Public Class MetaDataRow
        Inherits Global.System.Data.DataRow
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property MetaData_ProjectUnit_GUID() As Global.System.Guid
            Get
                Return CType(Me(Me.tableMetaData.MetaData_ProjectUnit_GUIDColumn),Global.System.Guid)
            End Get
            Set
                Me(Me.tableMetaData.MetaData_ProjectUnit_GUIDColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property MetaData_Code() As String
            Get
                Try 
                    Return CType(Me(Me.tableMetaData.MetaData_CodeColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'MetaData_Code' in table 'MetaData' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableMetaData.MetaData_CodeColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property MetaData_Name() As String
            Get
                If Me.IsMetaData_NameNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableMetaData.MetaData_NameColumn),String)
                End If
            End Get
            Set
                Me(Me.tableMetaData.MetaData_NameColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property MetaData_BurnPrescribe() As String
            Get
                Try 
                    Return CType(Me(Me.tableMetaData.MetaData_BurnPrescribeColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'MetaData_BurnPrescribe' in table 'MetaData' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableMetaData.MetaData_BurnPrescribeColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property MetaData_ManageObj() As String
            Get
                Try 
                    Return CType(Me(Me.tableMetaData.MetaData_ManageObjColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'MetaData_ManageObj' in table 'MetaData' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableMetaData.MetaData_ManageObjColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property MetaData_MonitoringObj() As String
            Get
                Try 
                    Return CType(Me(Me.tableMetaData.MetaData_MonitoringObjColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'MetaData_MonitoringObj' in table 'MetaData' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableMetaData.MetaData_MonitoringObjColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property MetaData_ObjVar() As String
            Get
                Try 
                    Return CType(Me(Me.tableMetaData.MetaData_ObjVarColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'MetaData_ObjVar' in table 'MetaData' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableMetaData.MetaData_ObjVarColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property MetaData_PysDesc() As String
            Get
                Try 
                    Return CType(Me(Me.tableMetaData.MetaData_PysDescColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'MetaData_PysDesc' in table 'MetaData' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableMetaData.MetaData_PysDescColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property MetaData_BioDesc() As String
            Get
                Try 
                    Return CType(Me(Me.tableMetaData.MetaData_BioDescColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'MetaData_BioDesc' in table 'MetaData' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableMetaData.MetaData_BioDescColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property MetaData_RejectCriteria() As String
            Get
                Try 
                    Return CType(Me(Me.tableMetaData.MetaData_RejectCriteriaColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'MetaData_RejectCriteria' in table 'MetaData' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableMetaData.MetaData_RejectCriteriaColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property MetaData_FieldInst() As String
            Get
                Try 
                    Return CType(Me(Me.tableMetaData.MetaData_FieldInstColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'MetaData_FieldInst' in table 'MetaData' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableMetaData.MetaData_FieldInstColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property MetaData_Date() As Date
            Get
                Try 
                    Return CType(Me(Me.tableMetaData.MetaData_DateColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'MetaData_Date' in table 'MetaData' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableMetaData.MetaData_DateColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property MetaData_Comment() As String
            Get
                Try 
                    Return CType(Me(Me.tableMetaData.MetaData_CommentColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'MetaData_Comment' in table 'MetaData' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableMetaData.MetaData_CommentColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property MetaData_HyperlinkDocs() As String
            Get
                Try 
                    Return CType(Me(Me.tableMetaData.MetaData_HyperlinkDocsColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'MetaData_HyperlinkDocs' in table 'MetaData' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableMetaData.MetaData_HyperlinkDocsColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property MetaData_lock() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableMetaData.MetaData_lockColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'MetaData_lock' in table 'MetaData' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableMetaData.MetaData_lockColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property MetaData_Original_GUID() As Global.System.Guid
            Get
                Try 
                    Return CType(Me(Me.tableMetaData.MetaData_Original_GUIDColumn),Global.System.Guid)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'MetaData_Original_GUID' in table 'MetaData' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableMetaData.MetaData_Original_GUIDColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property ProjectUnitRow() As ProjectUnitRow
            Get
                Return CType(Me.GetParentRow(Me.Table.ParentRelations("ProjectUnit_MetaData_FK")),ProjectUnitRow)
            End Get
            Set
                Me.SetParentRow(value, Me.Table.ParentRelations("ProjectUnit_MetaData_FK"))
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsMetaData_CodeNull() As Boolean
            Return Me.IsNull(Me.tableMetaData.MetaData_CodeColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetMetaData_CodeNull()
            Me(Me.tableMetaData.MetaData_CodeColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsMetaData_NameNull() As Boolean
            Return Me.IsNull(Me.tableMetaData.MetaData_NameColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetMetaData_NameNull()
            Me(Me.tableMetaData.MetaData_NameColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsMetaData_BurnPrescribeNull() As Boolean
            Return Me.IsNull(Me.tableMetaData.MetaData_BurnPrescribeColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetMetaData_BurnPrescribeNull()
            Me(Me.tableMetaData.MetaData_BurnPrescribeColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsMetaData_ManageObjNull() As Boolean
            Return Me.IsNull(Me.tableMetaData.MetaData_ManageObjColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetMetaData_ManageObjNull()
            Me(Me.tableMetaData.MetaData_ManageObjColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsMetaData_MonitoringObjNull() As Boolean
            Return Me.IsNull(Me.tableMetaData.MetaData_MonitoringObjColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetMetaData_MonitoringObjNull()
            Me(Me.tableMetaData.MetaData_MonitoringObjColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsMetaData_ObjVarNull() As Boolean
            Return Me.IsNull(Me.tableMetaData.MetaData_ObjVarColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetMetaData_ObjVarNull()
            Me(Me.tableMetaData.MetaData_ObjVarColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsMetaData_PysDescNull() As Boolean
            Return Me.IsNull(Me.tableMetaData.MetaData_PysDescColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetMetaData_PysDescNull()
            Me(Me.tableMetaData.MetaData_PysDescColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsMetaData_BioDescNull() As Boolean
            Return Me.IsNull(Me.tableMetaData.MetaData_BioDescColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetMetaData_BioDescNull()
            Me(Me.tableMetaData.MetaData_BioDescColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsMetaData_RejectCriteriaNull() As Boolean
            Return Me.IsNull(Me.tableMetaData.MetaData_RejectCriteriaColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetMetaData_RejectCriteriaNull()
            Me(Me.tableMetaData.MetaData_RejectCriteriaColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsMetaData_FieldInstNull() As Boolean
            Return Me.IsNull(Me.tableMetaData.MetaData_FieldInstColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetMetaData_FieldInstNull()
            Me(Me.tableMetaData.MetaData_FieldInstColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsMetaData_DateNull() As Boolean
            Return Me.IsNull(Me.tableMetaData.MetaData_DateColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetMetaData_DateNull()
            Me(Me.tableMetaData.MetaData_DateColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsMetaData_CommentNull() As Boolean
            Return Me.IsNull(Me.tableMetaData.MetaData_CommentColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetMetaData_CommentNull()
            Me(Me.tableMetaData.MetaData_CommentColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsMetaData_HyperlinkDocsNull() As Boolean
            Return Me.IsNull(Me.tableMetaData.MetaData_HyperlinkDocsColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetMetaData_HyperlinkDocsNull()
            Me(Me.tableMetaData.MetaData_HyperlinkDocsColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsMetaData_lockNull() As Boolean
            Return Me.IsNull(Me.tableMetaData.MetaData_lockColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetMetaData_lockNull()
            Me(Me.tableMetaData.MetaData_lockColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsMetaData_Original_GUIDNull() As Boolean
            Return Me.IsNull(Me.tableMetaData.MetaData_Original_GUIDColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetMetaData_Original_GUIDNull()
            Me(Me.tableMetaData.MetaData_Original_GUIDColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    Public Class MM_LocalSpecies_SpeciesPickListRow
        Inherits Global.System.Data.DataRow
        
        Private tableMM_LocalSpecies_SpeciesPickList As MM_LocalSpecies_SpeciesPickListDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableMM_LocalSpecies_SpeciesPickList = CType(Me.Table,MM_LocalSpecies_SpeciesPickListDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property MM_SpeciesPickList_GUID() As Global.System.Guid
            Get
                Return CType(Me(Me.tableMM_LocalSpecies_SpeciesPickList.MM_SpeciesPickList_GUIDColumn),Global.System.Guid)
            End Get
            Set
                Me(Me.tableMM_LocalSpecies_SpeciesPickList.MM_SpeciesPickList_GUIDColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property MM_LocalSpecies_GUID() As Global.System.Guid
            Get
                Return CType(Me(Me.tableMM_LocalSpecies_SpeciesPickList.MM_LocalSpecies_GUIDColumn),Global.System.Guid)
            End Get
            Set
                Me(Me.tableMM_LocalSpecies_SpeciesPickList.MM_LocalSpecies_GUIDColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property LocalSpeciesRow() As LocalSpeciesRow
            Get
                Return CType(Me.GetParentRow(Me.Table.ParentRelations("LocalSpecies_MM_LocalSpecies_SpeciesPickList_FK")),LocalSpeciesRow)
            End Get
            Set
                Me.SetParentRow(value, Me.Table.ParentRelations("LocalSpecies_MM_LocalSpecies_SpeciesPickList_FK"))
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property SpeciesPickListRow() As SpeciesPickListRow
            Get
                Return CType(Me.GetParentRow(Me.Table.ParentRelations("SpeciesPickList_MM_LocalSpecies_SpeciesPickList_FK")),SpeciesPickListRow)
            End Get
            Set
                Me.SetParentRow(value, Me.Table.ParentRelations("SpeciesPickList_MM_LocalSpecies_SpeciesPickList_FK"))
            End Set
        End Property
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    Partial Public Class MM_MonitoringStatus_SampleEventRow
        Inherits Global.System.Data.DataRow
        
        Private tableMM_MonitoringStatus_SampleEvent As MM_MonitoringStatus_SampleEventDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableMM_MonitoringStatus_SampleEvent = CType(Me.Table,MM_MonitoringStatus_SampleEventDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property MM_MonitoringStatus_GUID() As Global.System.Guid
            Get
                Return CType(Me(Me.tableMM_MonitoringStatus_SampleEvent.MM_MonitoringStatus_GUIDColumn),Global.System.Guid)
            End Get
            Set
                Me(Me.tableMM_MonitoringStatus_SampleEvent.MM_MonitoringStatus_GUIDColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property MM_SampleEvent_GUID() As Global.System.Guid
            Get
                Return CType(Me(Me.tableMM_MonitoringStatus_SampleEvent.MM_SampleEvent_GUIDColumn),Global.System.Guid)
            End Get
            Set
                Me(Me.tableMM_MonitoringStatus_SampleEvent.MM_SampleEvent_GUIDColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property MM_ProjectUnit_GUID() As Global.System.Guid
            Get
                Try 
                    Return CType(Me(Me.tableMM_MonitoringStatus_SampleEvent.MM_ProjectUnit_GUIDColumn),Global.System.Guid)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'MM_ProjectUnit_GUID' in table 'MM_MonitoringStatus_SampleEven"& _ 
                            "t' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableMM_MonitoringStatus_SampleEvent.MM_ProjectUnit_GUIDColumn) = value
            End Set
        End Property
        
    End Class
    
End Class
End Namespace
