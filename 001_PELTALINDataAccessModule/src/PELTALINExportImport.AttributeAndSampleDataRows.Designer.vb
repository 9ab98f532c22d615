Option Strict Off
Option Explicit On

Partial Public Class PELTALINExportImport
    Inherits Global.System.Data.DataSet
    
    Partial Public Class MethodAttributeRow
        Inherits Global.System.Data.DataRow
        
        Private tableMethodAttribute As MethodAttributeDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetMethodAtt_IDNull()
            Me(Me.tableMethodAttribute.MethodAtt_IDColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    Partial Public Class AttributeRowRow
        Inherits Global.System.Data.DataRow
        
        Private tableAttributeRow As AttributeRowDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableAttributeRow = CType(Me.Table,AttributeRowDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property AttributeRow_DataRow_GUID() As Global.System.Guid
            Get
                Return CType(Me(Me.tableAttributeRow.AttributeRow_DataRow_GUIDColumn),Global.System.Guid)
            End Get
            Set
                Me(Me.tableAttributeRow.AttributeRow_DataRow_GUIDColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property AttributeRow_Original_GUID() As Global.System.Guid
            Get
                Try 
                    Return CType(Me(Me.tableAttributeRow.AttributeRow_Original_GUIDColumn),Global.System.Guid)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'AttributeRow_Original_GUID' in table 'AttributeRow' is DBN"& _ 
                            "ull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAttributeRow.AttributeRow_Original_GUIDColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property AttributeRow_ID() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableAttributeRow.AttributeRow_IDColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'AttributeRow_ID' in table 'AttributeRow' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAttributeRow.AttributeRow_IDColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property AttributeRow_CreatedBy() As String
            Get
                Try 
                    Return CType(Me(Me.tableAttributeRow.AttributeRow_CreatedByColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'AttributeRow_CreatedBy' in table 'AttributeRow' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAttributeRow.AttributeRow_CreatedByColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property AttributeRow_CreatedDate() As Date
            Get
                Try 
                    Return CType(Me(Me.tableAttributeRow.AttributeRow_CreatedDateColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'AttributeRow_CreatedDate' in table 'AttributeRow' is DBNu"& _ 
                            "ll.", e)
                End Try
            End Get
            Set
                Me(Me.tableAttributeRow.AttributeRow_CreatedDateColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property AttributeRow_ModifiedBy() As String
            Get
                Try 
                    Return CType(Me(Me.tableAttributeRow.AttributeRow_ModifiedByColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'AttributeRow_ModifiedBy' in table 'AttributeRow' is DBNull"& _ 
                            ".", e)
                End Try
            End Get
            Set
                Me(Me.tableAttributeRow.AttributeRow_ModifiedByColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property AttributeRow_ModifiedDate() As Date
            Get
                Try 
                    Return CType(Me(Me.tableAttributeRow.AttributeRow_ModifiedDateColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'AttributeRow_ModifiedDate' in table 'AttributeRow' is DBNu"& _ 
                            "ll.", e)
                End Try
            End Get
            Set
                Me(Me.tableAttributeRow.AttributeRow_ModifiedDateColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsAttributeRow_Original_GUIDNull() As Boolean
            Return Me.IsNull(Me.tableAttributeRow.AttributeRow_Original_GUIDColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetAttributeRow_Original_GUIDNull()
            Me(Me.tableAttributeRow.AttributeRow_Original_GUIDColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsAttributeRow_IDNull() As Boolean
            Return Me.IsNull(Me.tableAttributeRow.AttributeRow_IDColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetAttributeRow_IDNull()
            Me(Me.tableAttributeRow.AttributeRow_IDColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsAttributeRow_CreatedByNull() As Boolean
            Return Me.IsNull(Me.tableAttributeRow.AttributeRow_CreatedByColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetAttributeRow_CreatedByNull()
            Me(Me.tableAttributeRow.AttributeRow_CreatedByColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsAttributeRow_CreatedDateNull() As Boolean
            Return Me.IsNull(Me.tableAttributeRow.AttributeRow_CreatedDateColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetAttributeRow_CreatedDateNull()
            Me(Me.tableAttributeRow.AttributeRow_CreatedDateColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsAttributeRow_ModifiedByNull() As Boolean
            Return Me.IsNull(Me.tableAttributeRow.AttributeRow_ModifiedByColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetAttributeRow_ModifiedByNull()
            Me(Me.tableAttributeRow.AttributeRow_ModifiedByColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsAttributeRow_ModifiedDateNull() As Boolean
            Return Me.IsNull(Me.tableAttributeRow.AttributeRow_ModifiedDateColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetAttributeRow_ModifiedDateNull()
            Me(Me.tableAttributeRow.AttributeRow_ModifiedDateColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function GetAttributeDataRows() As AttributeDataRow()
            If (Me.Table.ChildRelations("AttributeRow_AttributeData") Is Nothing) Then
                Return New AttributeDataRow(-1) {}
            Else
                Return CType(MyBase.GetChildRows(Me.Table.ChildRelations("AttributeRow_AttributeData")),AttributeDataRow())
            End If
        End Function
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    Partial Public Class SampleRowRow
        Inherits Global.System.Data.DataRow
        
        Private tableSampleRow As SampleRowDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableSampleRow = CType(Me.Table,SampleRowDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property SampleRow_DataRow_GUID() As Global.System.Guid
            Get
                Return CType(Me(Me.tableSampleRow.SampleRow_DataRow_GUIDColumn),Global.System.Guid)
            End Get
            Set
                Me(Me.tableSampleRow.SampleRow_DataRow_GUIDColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property SampleRow_Original_GUID() As Global.System.Guid
            Get
                Try 
                    Return CType(Me(Me.tableSampleRow.SampleRow_Original_GUIDColumn),Global.System.Guid)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'SampleRow_Original_GUID' in table 'SampleRow' is DBNull.",  _
                            e)
                End Try
            End Get
            Set
                Me(Me.tableSampleRow.SampleRow_Original_GUIDColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property SampleRow_ID() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableSampleRow.SampleRow_IDColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'SampleRow_ID' in table 'SampleRow' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSampleRow.SampleRow_IDColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property SampleRow_CreatedBy() As String
            Get
                Try 
                    Return CType(Me(Me.tableSampleRow.SampleRow_CreatedByColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'SampleRow_CreatedBy' in table 'SampleRow' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSampleRow.SampleRow_CreatedByColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property SampleRow_CreatedDate() As Date
            Get
                Try 
                    Return CType(Me(Me.tableSampleRow.SampleRow_CreatedDateColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'SampleRow_CreatedDate' in table 'SampleRow' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSampleRow.SampleRow_CreatedDateColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property SampleRow_ModifiedBy() As String
            Get
                Try 
                    Return CType(Me(Me.tableSampleRow.SampleRow_ModifiedByColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'SampleRow_ModifiedBy' in table 'SampleRow' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSampleRow.SampleRow_ModifiedByColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property SampleRow_ModifiedDate() As Date
            Get
                Try 
                    Return CType(Me(Me.tableSampleRow.SampleRow_ModifiedDateColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'SampleRow_ModifiedDate' in table 'SampleRow' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSampleRow.SampleRow_ModifiedDateColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsSampleRow_Original_GUIDNull() As Boolean
            Return Me.IsNull(Me.tableSampleRow.SampleRow_Original_GUIDColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetSampleRow_Original_GUIDNull()
            Me(Me.tableSampleRow.SampleRow_Original_GUIDColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsSampleRow_IDNull() As Boolean
            Return Me.IsNull(Me.tableSampleRow.SampleRow_IDColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetSampleRow_IDNull()
            Me(Me.tableSampleRow.SampleRow_IDColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsSampleRow_CreatedByNull() As Boolean
            Return Me.IsNull(Me.tableSampleRow.SampleRow_CreatedByColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetSampleRow_CreatedByNull()
            Me(Me.tableSampleRow.SampleRow_CreatedByColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsSampleRow_CreatedDateNull() As Boolean
            Return Me.IsNull(Me.tableSampleRow.SampleRow_CreatedDateColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetSampleRow_CreatedDateNull()
            Me(Me.tableSampleRow.SampleRow_CreatedDateColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsSampleRow_ModifiedByNull() As Boolean
            Return Me.IsNull(Me.tableSampleRow.SampleRow_ModifiedByColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetSampleRow_ModifiedByNull()
            Me(Me.tableSampleRow.SampleRow_ModifiedByColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsSampleRow_ModifiedDateNull() As Boolean
            Return Me.IsNull(Me.tableSampleRow.SampleRow_ModifiedDateColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetSampleRow_ModifiedDateNull()
            Me(Me.tableSampleRow.SampleRow_ModifiedDateColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function GetSampleDataRows() As SampleDataRow()
            If (Me.Table.ChildRelations("SampleData_SampleRow") Is Nothing) Then
                Return New SampleDataRow(-1) {}
            Else
                Return CType(MyBase.GetChildRows(Me.Table.ChildRelations("SampleData_SampleRow")),SampleDataRow())
            End If
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function GetAttributeDataRows() As AttributeDataRow()
            If (Me.Table.ChildRelations("SampleRow_AttributeData") Is Nothing) Then
                Return New AttributeDataRow(-1) {}
            Else
                Return CType(MyBase.GetChildRows(Me.Table.ChildRelations("SampleRow_AttributeData")),AttributeDataRow())
            End If
        End Function
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    Partial Public Class SampleDataRow
        Inherits Global.System.Data.DataRow
        
        Private tableSampleData As SampleDataDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableSampleData = CType(Me.Table,SampleDataDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property SampleData_SampleAtt_ID() As Integer
            Get
                Return CType(Me(Me.tableSampleData.SampleData_SampleAtt_IDColumn),Integer)
            End Get
            Set
                Me(Me.tableSampleData.SampleData_SampleAtt_IDColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property SampleData_SampleRow_ID() As Integer
            Get
                Return CType(Me(Me.tableSampleData.SampleData_SampleRow_IDColumn),Integer)
            End Get
            Set
                Me(Me.tableSampleData.SampleData_SampleRow_IDColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property SampleData_SampleEvent_GUID() As Global.System.Guid
            Get
                Return CType(Me(Me.tableSampleData.SampleData_SampleEvent_GUIDColumn),Global.System.Guid)
            End Get
            Set
                Me(Me.tableSampleData.SampleData_SampleEvent_GUIDColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property SampleData_Value() As String
            Get
                Try 
                    Return CType(Me(Me.tableSampleData.SampleData_ValueColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'SampleData_Value' in table 'SampleData' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSampleData.SampleData_ValueColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property SampleRowRow() As SampleRowRow
            Get
                Return CType(Me.GetParentRow(Me.Table.ParentRelations("SampleData_SampleRow")),SampleRowRow)
            End Get
            Set
                Me.SetParentRow(value, Me.Table.ParentRelations("SampleData_SampleRow"))
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property SampleEventRow() As SampleEventRow
            Get
                Return CType(Me.GetParentRow(Me.Table.ParentRelations("SampleEvent_SampleData")),SampleEventRow)
            End Get
            Set
                Me.SetParentRow(value, Me.Table.ParentRelations("SampleEvent_SampleData"))
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsSampleData_ValueNull() As Boolean
            Return Me.IsNull(Me.tableSampleData.SampleData_ValueColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetSampleData_ValueNull()
            Me(Me.tableSampleData.SampleData_ValueColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    Partial Public Class AttributeDataRow
        Inherits Global.System.Data.DataRow
        
        Private tableAttributeData As AttributeDataDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableAttributeData = CType(Me.Table,AttributeDataDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property AttributeData_MethodAtt_ID() As Integer
            Get
                Return CType(Me(Me.tableAttributeData.AttributeData_MethodAtt_IDColumn),Integer)
            End Get
            Set
                Me(Me.tableAttributeData.AttributeData_MethodAtt_IDColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property AttributeData_DataRow_ID() As Integer
            Get
                Return CType(Me(Me.tableAttributeData.AttributeData_DataRow_IDColumn),Integer)
            End Get
            Set
                Me(Me.tableAttributeData.AttributeData_DataRow_IDColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property AttributeData_SampleRow_ID() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableAttributeData.AttributeData_SampleRow_IDColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'AttributeData_SampleRow_ID' in table 'AttributeData' is DBN"& _ 
                            "ull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAttributeData.AttributeData_SampleRow_IDColumn) = value
            End Set
        End Property
        
    End Class
    
End Class
