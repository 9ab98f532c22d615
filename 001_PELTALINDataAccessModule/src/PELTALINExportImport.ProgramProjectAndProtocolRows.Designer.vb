Option Strict Off
Option Explicit On

Partial Public Class PELTALINExportImport
    Inherits Global.System.Data.DataSet
    
    Partial Public Class OrganizationGroupRow
        Inherits Global.System.Data.DataRow
        
        Private tableOrganizationGroup As OrganizationGroupDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsOrganizationGroup_NameNull() As Boolean
            Return Me.IsNull(Me.tableOrganizationGroup.OrganizationGroup_NameColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetOrganizationGroup_NameNull()
            Me(Me.tableOrganizationGroup.OrganizationGroup_NameColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsOrganizationGroup_DescriptionNull() As Boolean
            Return Me.IsNull(Me.tableOrganizationGroup.OrganizationGroup_DescriptionColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetOrganizationGroup_DescriptionNull()
            Me(Me.tableOrganizationGroup.OrganizationGroup_DescriptionColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function GetOrganizationRows() As OrganizationRow()
            If (Me.Table.ChildRelations("OrganizationGroup_Organization_FK1") Is Nothing) Then
                Return New OrganizationRow(-1) {}
            Else
                Return CType(MyBase.GetChildRows(Me.Table.ChildRelations("OrganizationGroup_Organization_FK1")),OrganizationRow())
            End If
        End Function
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    Public Class ProgramRow
        Inherits Global.System.Data.DataRow
        
        Private tableProgram As ProgramDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableProgram = CType(Me.Table,ProgramDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Program_GUID() As Global.System.Guid
            Get
                Return CType(Me(Me.tableProgram.Program_GUIDColumn),Global.System.Guid)
            End Get
            Set
                Me(Me.tableProgram.Program_GUIDColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Program_Name() As String
            Get
                Return CType(Me(Me.tableProgram.Program_NameColumn),String)
            End Get
            Set
                Me(Me.tableProgram.Program_NameColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Program_Objective() As String
            Get
                Try 
                    Return CType(Me(Me.tableProgram.Program_ObjectiveColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Program_Objective' in table 'Program' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableProgram.Program_ObjectiveColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Program_Description() As String
            Get
                Try 
                    Return CType(Me(Me.tableProgram.Program_DescriptionColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Program_Description' in table 'Program' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableProgram.Program_DescriptionColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Program_Contact_GUID() As Global.System.Guid
            Get
                Try 
                    Return CType(Me(Me.tableProgram.Program_Contact_GUIDColumn),Global.System.Guid)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Program_Contact_GUID' in table 'Program' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableProgram.Program_Contact_GUIDColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property LU_ContactRow() As LU_ContactRow
            Get
                Return CType(Me.GetParentRow(Me.Table.ParentRelations("LU_Contact_Program_FK1")),LU_ContactRow)
            End Get
            Set
                Me.SetParentRow(value, Me.Table.ParentRelations("LU_Contact_Program_FK1"))
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsProgram_ObjectiveNull() As Boolean
            Return Me.IsNull(Me.tableProgram.Program_ObjectiveColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetProgram_ObjectiveNull()
            Me(Me.tableProgram.Program_ObjectiveColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsProgram_DescriptionNull() As Boolean
            Return Me.IsNull(Me.tableProgram.Program_DescriptionColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetProgram_DescriptionNull()
            Me(Me.tableProgram.Program_DescriptionColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsProgram_Contact_GUIDNull() As Boolean
            Return Me.IsNull(Me.tableProgram.Program_Contact_GUIDColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetProgram_Contact_GUIDNull()
            Me(Me.tableProgram.Program_Contact_GUIDColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function GetProjectRows() As ProjectRow()
            If (Me.Table.ChildRelations("Program_Project_FK1") Is Nothing) Then
                Return New ProjectRow(-1) {}
            Else
                Return CType(MyBase.GetChildRows(Me.Table.ChildRelations("Program_Project_FK1")),ProjectRow())
            End If
        End Function
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    Public Class ProjectRow
        Inherits Global.System.Data.DataRow
        
        Private tableProject As ProjectDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableProject = CType(Me.Table,ProjectDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Project_GUID() As Global.System.Guid
            Get
                Return CType(Me(Me.tableProject.Project_GUIDColumn),Global.System.Guid)
            End Get
            Set
                Me(Me.tableProject.Project_GUIDColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Project_Program_GUID() As Global.System.Guid
            Get
                Return CType(Me(Me.tableProject.Project_Program_GUIDColumn),Global.System.Guid)
            End Get
            Set
                Me(Me.tableProject.Project_Program_GUIDColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Project_Name() As String
            Get
                Return CType(Me(Me.tableProject.Project_NameColumn),String)
            End Get
            Set
                Me(Me.tableProject.Project_NameColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Project_Description() As String
            Get
                Try 
                    Return CType(Me(Me.tableProject.Project_DescriptionColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Project_Description' in table 'Project' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableProject.Project_DescriptionColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Project_Objective() As String
            Get
                Try 
                    Return CType(Me(Me.tableProject.Project_ObjectiveColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Project_Objective' in table 'Project' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableProject.Project_ObjectiveColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Project_Contact_GUID() As Global.System.Guid
            Get
                Try 
                    Return CType(Me(Me.tableProject.Project_Contact_GUIDColumn),Global.System.Guid)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Project_Contact_GUID' in table 'Project' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableProject.Project_Contact_GUIDColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property ProgramRow() As ProgramRow
            Get
                Return CType(Me.GetParentRow(Me.Table.ParentRelations("Program_Project_FK1")),ProgramRow)
            End Get
            Set
                Me.SetParentRow(value, Me.Table.ParentRelations("Program_Project_FK1"))
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property LU_ContactRow() As LU_ContactRow
            Get
                Return CType(Me.GetParentRow(Me.Table.ParentRelations("LU_Contact_Project_FK1")),LU_ContactRow)
            End Get
            Set
                Me.SetParentRow(value, Me.Table.ParentRelations("LU_Contact_Project_FK1"))
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsProject_DescriptionNull() As Boolean
            Return Me.IsNull(Me.tableProject.Project_DescriptionColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetProject_DescriptionNull()
            Me(Me.tableProject.Project_DescriptionColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsProject_ObjectiveNull() As Boolean
            Return Me.IsNull(Me.tableProject.Project_ObjectiveColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetProject_ObjectiveNull()
            Me(Me.tableProject.Project_ObjectiveColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsProject_Contact_GUIDNull() As Boolean
            Return Me.IsNull(Me.tableProject.Project_Contact_GUIDColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetProject_Contact_GUIDNull()
            Me(Me.tableProject.Project_Contact_GUIDColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function GetMM_Project_ProtocolRows() As MM_Project_ProtocolRow()
            If (Me.Table.ChildRelations("Project_MM_Project_Protocol_FK1") Is Nothing) Then
                Return New MM_Project_ProtocolRow(-1) {}
            Else
                Return CType(MyBase.GetChildRows(Me.Table.ChildRelations("Project_MM_Project_Protocol_FK1")),MM_Project_ProtocolRow())
            End If
        End Function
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
                Return CType(Me(Me.tableMM_Project_Protocol.MM_Project_GUIDColumn),Global.System.Guid)
            End Get
            Set
                Me(Me.tableMM_Project_Protocol.MM_Project_GUIDColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property MM_Protocol_GUID() As Global.System.Guid
            Get
                Return CType(Me(Me.tableMM_Project_Protocol.MM_Protocol_GUIDColumn),Global.System.Guid)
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
    Public Class ProtocolRow
        Inherits Global.System.Data.DataRow
        
        Private tableProtocol As ProtocolDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableProtocol = CType(Me.Table,ProtocolDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Protocol_GUID() As Global.System.Guid
            Get
                Return CType(Me(Me.tableProtocol.Protocol_GUIDColumn),Global.System.Guid)
            End Get
            Set
                Me(Me.tableProtocol.Protocol_GUIDColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Protocol_Name() As String
            Get
                Return CType(Me(Me.tableProtocol.Protocol_NameColumn),String)
            End Get
            Set
                Me(Me.tableProtocol.Protocol_NameColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Protocol_Description() As String
            Get
                Try 
                    Return CType(Me(Me.tableProtocol.Protocol_DescriptionColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Protocol_Description' in table 'Protocol' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableProtocol.Protocol_DescriptionColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Protocol_Production() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableProtocol.Protocol_ProductionColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Protocol_Production' in table 'Protocol' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableProtocol.Protocol_ProductionColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Protocol_Contact_GUID() As Global.System.Guid
            Get
                Try 
                    Return CType(Me(Me.tableProtocol.Protocol_Contact_GUIDColumn),Global.System.Guid)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Protocol_Contact_GUID' in table 'Protocol' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableProtocol.Protocol_Contact_GUIDColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Protocol_Retired() As Boolean
            Get
                Return CType(Me(Me.tableProtocol.Protocol_RetiredColumn),Boolean)
            End Get
            Set
                Me(Me.tableProtocol.Protocol_RetiredColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property LU_ContactRow() As LU_ContactRow
            Get
                Return CType(Me.GetParentRow(Me.Table.ParentRelations("LU_Contact_Protocol_FK1")),LU_ContactRow)
            End Get
            Set
                Me.SetParentRow(value, Me.Table.ParentRelations("LU_Contact_Protocol_FK1"))
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsProtocol_DescriptionNull() As Boolean
            Return Me.IsNull(Me.tableProtocol.Protocol_DescriptionColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetProtocol_DescriptionNull()
            Me(Me.tableProtocol.Protocol_DescriptionColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsProtocol_ProductionNull() As Boolean
            Return Me.IsNull(Me.tableProtocol.Protocol_ProductionColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetProtocol_ProductionNull()
            Me(Me.tableProtocol.Protocol_ProductionColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsProtocol_Contact_GUIDNull() As Boolean
            Return Me.IsNull(Me.tableProtocol.Protocol_Contact_GUIDColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetProtocol_Contact_GUIDNull()
            Me(Me.tableProtocol.Protocol_Contact_GUIDColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function GetMM_Project_ProtocolRows() As MM_Project_ProtocolRow()
            If (Me.Table.ChildRelations("Protocol_MM_Project_Protocol_FK1") Is Nothing) Then
                Return New MM_Project_ProtocolRow(-1) {}
            Else
                Return CType(MyBase.GetChildRows(Me.Table.ChildRelations("Protocol_MM_Project_Protocol_FK1")),MM_Project_ProtocolRow())
            End If
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function GetProtocolVersionRows() As ProtocolVersionRow()
            If (Me.Table.ChildRelations("Protocol_ProtocolVersion_FK1") Is Nothing) Then
                Return New ProtocolVersionRow(-1) {}
            Else
                Return CType(MyBase.GetChildRows(Me.Table.ChildRelations("Protocol_ProtocolVersion_FK1")),ProtocolVersionRow())
            End If
        End Function
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    Partial Public Class LU_ContactRow
        Inherits Global.System.Data.DataRow
        
        Private tableLU_Contact As LU_ContactDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableLU_Contact = CType(Me.Table,LU_ContactDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property LU_Contact_GUID() As Global.System.Guid
            Get
                Return CType(Me(Me.tableLU_Contact.LU_Contact_GUIDColumn),Global.System.Guid)
            End Get
            Set
                Me(Me.tableLU_Contact.LU_Contact_GUIDColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property LU_Contact_Name() As String
            Get
                Try 
                    Return CType(Me(Me.tableLU_Contact.LU_Contact_NameColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'LU_Contact_Name' in table 'LU_Contact' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableLU_Contact.LU_Contact_NameColumn) = value
            End Set
        End Property
        
    End Class
    
End Class
