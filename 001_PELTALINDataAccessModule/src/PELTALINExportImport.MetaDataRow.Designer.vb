Option Strict Off
Option Explicit On

Partial Public Class PELTALINExportImport
    Inherits Global.System.Data.DataSet
    
    Partial Public Class MetaDataRow
        Inherits Global.System.Data.DataRow
        
        Private tableMetaData As MetaDataDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property MetaData_Name() As String
            Get
                Try 
                    Return CType(Me(Me.tableMetaData.MetaData_NameColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'MetaData_Name' in table 'MetaData' is DBNull.", e)
                End Try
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
    Partial Public Class MonitoringStatusRow
        Inherits Global.System.Data.DataRow
        
        Private tableMonitoringStatus As MonitoringStatusDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableMonitoringStatus = CType(Me.Table,MonitoringStatusDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property MonitoringStatus_GUID() As Global.System.Guid
            Get
                Return CType(Me(Me.tableMonitoringStatus.MonitoringStatus_GUIDColumn),Global.System.Guid)
            End Get
            Set
                Me(Me.tableMonitoringStatus.MonitoringStatus_GUIDColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property MonitoringStatus_ProjectUnit_GUID() As Global.System.Guid
            Get
                Return CType(Me(Me.tableMonitoringStatus.MonitoringStatus_ProjectUnit_GUIDColumn),Global.System.Guid)
            End Get
            Set
                Me(Me.tableMonitoringStatus.MonitoringStatus_ProjectUnit_GUIDColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property MonitoringStatus_Prefix() As String
            Get
                Try 
                    Return CType(Me(Me.tableMonitoringStatus.MonitoringStatus_PrefixColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'MonitoringStatus_Prefix' in table 'MonitoringStatus' is DBNull."& _ 
                            "", e)
                End Try
            End Get
            Set
                Me(Me.tableMonitoringStatus.MonitoringStatus_PrefixColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property MonitoringStatus_Base() As String
            Get
                Try 
                    Return CType(Me(Me.tableMonitoringStatus.MonitoringStatus_BaseColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'MonitoringStatus_Base' in table 'MonitoringStatus' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableMonitoringStatus.MonitoringStatus_BaseColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property MonitoringStatus_Suffix() As String
            Get
                Try 
                    Return CType(Me(Me.tableMonitoringStatus.MonitoringStatus_SuffixColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'MonitoringStatus_Suffix' in table 'MonitoringStatus' is DBNull."& _ 
                            "", e)
                End Try
            End Get
            Set
                Me(Me.tableMonitoringStatus.MonitoringStatus_SuffixColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property MonitoringStatus_Order() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableMonitoringStatus.MonitoringStatus_OrderColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'MonitoringStatus_Order' in table 'MonitoringStatus' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableMonitoringStatus.MonitoringStatus_OrderColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property MonitoringStatus_Comment() As String
            Get
                Try 
                    Return CType(Me(Me.tableMonitoringStatus.MonitoringStatus_CommentColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'MonitoringStatus_Comment' in table 'MonitoringStatus' is DBNull."& _ 
                            "", e)
                End Try
            End Get
            Set
                Me(Me.tableMonitoringStatus.MonitoringStatus_CommentColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property MonitoringStatus_UV1() As String
            Get
                Try 
                    Return CType(Me(Me.tableMonitoringStatus.MonitoringStatus_UV1Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'MonitoringStatus_UV1' in table 'MonitoringStatus' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableMonitoringStatus.MonitoringStatus_UV1Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property MonitoringStatus_UV2() As String
            Get
                Try 
                    Return CType(Me(Me.tableMonitoringStatus.MonitoringStatus_UV2Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'MonitoringStatus_UV2' in table 'MonitoringStatus' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableMonitoringStatus.MonitoringStatus_UV2Column) = value
            End Set
        End Property
        
    End Class
    
End Class
