Option Strict Off
Option Explicit On

Namespace ProtocolManagerDataAccess
Partial Public Class PMDataSet
    Inherits Global.System.Data.DataSet
    
    Partial Public Class ProtocolRow
        Inherits Global.System.Data.DataRow
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Protocol_Contact_GUID() As System.Guid
            Get
                Try 
                    Return CType(Me(Me.tableProtocol.Protocol_Contact_GUIDColumn),System.Guid)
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
        Public Function GetMM_Protocol_MethodRows() As MM_Protocol_MethodRow()
            If (Me.Table.ChildRelations("Protocol_MM_Protocol_Method_FK1") Is Nothing) Then
                Return New MM_Protocol_MethodRow(-1) {}
            Else
                Return CType(MyBase.GetChildRows(Me.Table.ChildRelations("Protocol_MM_Protocol_Method_FK1")),MM_Protocol_MethodRow())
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
    Public Class ProtocolVersionRow
        Inherits Global.System.Data.DataRow
        
        Private tableProtocolVersion As ProtocolVersionDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableProtocolVersion = CType(Me.Table,ProtocolVersionDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property ProtocolVersion_GUID() As System.Guid
            Get
                Return CType(Me(Me.tableProtocolVersion.ProtocolVersion_GUIDColumn),System.Guid)
            End Get
            Set
                Me(Me.tableProtocolVersion.ProtocolVersion_GUIDColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property ProtocolVersion_Family_GUID() As System.Guid
            Get
                Try 
                    Return CType(Me(Me.tableProtocolVersion.ProtocolVersion_Family_GUIDColumn),System.Guid)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ProtocolVersion_Family_GUID' in table 'ProtocolVersion' is DBN"& _ 
                            "ull.", e)
                End Try
            End Get
            Set
                Me(Me.tableProtocolVersion.ProtocolVersion_Family_GUIDColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property ProtocolVersion_Protocol_GUID() As System.Guid
            Get
                Try 
                    Return CType(Me(Me.tableProtocolVersion.ProtocolVersion_Protocol_GUIDColumn),System.Guid)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ProtocolVersion_Protocol_GUID' in table 'ProtocolVersion' is"& _ 
                            " DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableProtocolVersion.ProtocolVersion_Protocol_GUIDColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property ProtocolVersion_Description() As String
            Get
                Try 
                    Return CType(Me(Me.tableProtocolVersion.ProtocolVersion_DescriptionColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ProtocolVersion_Description' in table 'ProtocolVersion' is DB"& _ 
                            "Null.", e)
                End Try
            End Get
            Set
                Me(Me.tableProtocolVersion.ProtocolVersion_DescriptionColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property ProtocolVersion_TimeStamp() As Date
            Get
                Try 
                    Return CType(Me(Me.tableProtocolVersion.ProtocolVersion_TimeStampColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ProtocolVersion_TimeStamp' in table 'ProtocolVersion' is DBN"& _ 
                            "ull.", e)
                End Try
            End Get
            Set
                Me(Me.tableProtocolVersion.ProtocolVersion_TimeStampColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property ProtocolRow() As ProtocolRow
            Get
                Return CType(Me.GetParentRow(Me.Table.ParentRelations("Protocol_ProtocolVersion_FK1")),ProtocolRow)
            End Get
            Set
                Me.SetParentRow(value, Me.Table.ParentRelations("Protocol_ProtocolVersion_FK1"))
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsProtocolVersion_Family_GUIDNull() As Boolean
            Return Me.IsNull(Me.tableProtocolVersion.ProtocolVersion_Family_GUIDColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetProtocolVersion_Family_GUIDNull()
            Me(Me.tableProtocolVersion.ProtocolVersion_Family_GUIDColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsProtocolVersion_Protocol_GUIDNull() As Boolean
            Return Me.IsNull(Me.tableProtocolVersion.ProtocolVersion_Protocol_GUIDColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetProtocolVersion_Protocol_GUIDNull()
            Me(Me.tableProtocolVersion.ProtocolVersion_Protocol_GUIDColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsProtocolVersion_DescriptionNull() As Boolean
            Return Me.IsNull(Me.tableProtocolVersion.ProtocolVersion_DescriptionColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetProtocolVersion_DescriptionNull()
            Me(Me.tableProtocolVersion.ProtocolVersion_DescriptionColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsProtocolVersion_TimeStampNull() As Boolean
            Return Me.IsNull(Me.tableProtocolVersion.ProtocolVersion_TimeStampColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetProtocolVersion_TimeStampNull()
            Me(Me.tableProtocolVersion.ProtocolVersion_TimeStampColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    Public Class Reference_BookRow
        Inherits Global.System.Data.DataRow
        
        Private tableReference_Book As Reference_BookDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableReference_Book = CType(Me.Table,Reference_BookDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Book_GUID() As System.Guid
            Get
                Return CType(Me(Me.tableReference_Book.Book_GUIDColumn),System.Guid)
            End Get
            Set
                Me(Me.tableReference_Book.Book_GUIDColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Book_ShortName() As String
            Get
                Try 
                    Return CType(Me(Me.tableReference_Book.Book_ShortNameColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Book_ShortName' in table 'Reference_Book' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableReference_Book.Book_ShortNameColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Book_Authors() As String
            Get
                Try 
                    Return CType(Me(Me.tableReference_Book.Book_AuthorsColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Book_Authors' in table 'Reference_Book' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableReference_Book.Book_AuthorsColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Book_Title() As String
            Get
                Try 
                    Return CType(Me(Me.tableReference_Book.Book_TitleColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Book_Title' in table 'Reference_Book' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableReference_Book.Book_TitleColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Book_Edition() As String
            Get
                Try 
                    Return CType(Me(Me.tableReference_Book.Book_EditionColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Book_Edition' in table 'Reference_Book' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableReference_Book.Book_EditionColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Book_PublisherLocation() As String
            Get
                Try 
                    Return CType(Me(Me.tableReference_Book.Book_PublisherLocationColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Book_PublisherLocation' in table 'Reference_Book' is DBNull"& _ 
                            ".", e)
                End Try
            End Get
            Set
                Me(Me.tableReference_Book.Book_PublisherLocationColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Book_PublisherName() As String
            Get
                Try 
                    Return CType(Me(Me.tableReference_Book.Book_PublisherNameColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Book_PublisherName' in table 'Reference_Book' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableReference_Book.Book_PublisherNameColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Book_PublicationYear() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableReference_Book.Book_PublicationYearColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Book_PublicationYear' in table 'Reference_Book' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableReference_Book.Book_PublicationYearColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Book_Notes() As String
            Get
                Try 
                    Return CType(Me(Me.tableReference_Book.Book_NotesColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Book_Notes' in table 'Reference_Book' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableReference_Book.Book_NotesColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsBook_ShortNameNull() As Boolean
            Return Me.IsNull(Me.tableReference_Book.Book_ShortNameColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetBook_ShortNameNull()
            Me(Me.tableReference_Book.Book_ShortNameColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsBook_AuthorsNull() As Boolean
            Return Me.IsNull(Me.tableReference_Book.Book_AuthorsColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetBook_AuthorsNull()
            Me(Me.tableReference_Book.Book_AuthorsColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsBook_TitleNull() As Boolean
            Return Me.IsNull(Me.tableReference_Book.Book_TitleColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetBook_TitleNull()
            Me(Me.tableReference_Book.Book_TitleColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsBook_EditionNull() As Boolean
            Return Me.IsNull(Me.tableReference_Book.Book_EditionColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetBook_EditionNull()
            Me(Me.tableReference_Book.Book_EditionColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsBook_PublisherLocationNull() As Boolean
            Return Me.IsNull(Me.tableReference_Book.Book_PublisherLocationColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetBook_PublisherLocationNull()
            Me(Me.tableReference_Book.Book_PublisherLocationColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsBook_PublisherNameNull() As Boolean
            Return Me.IsNull(Me.tableReference_Book.Book_PublisherNameColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetBook_PublisherNameNull()
            Me(Me.tableReference_Book.Book_PublisherNameColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsBook_PublicationYearNull() As Boolean
            Return Me.IsNull(Me.tableReference_Book.Book_PublicationYearColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetBook_PublicationYearNull()
            Me(Me.tableReference_Book.Book_PublicationYearColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsBook_NotesNull() As Boolean
            Return Me.IsNull(Me.tableReference_Book.Book_NotesColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetBook_NotesNull()
            Me(Me.tableReference_Book.Book_NotesColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    Partial Public Class Reference_JournalRow
        Inherits Global.System.Data.DataRow
        
        Private tableReference_Journal As Reference_JournalDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableReference_Journal = CType(Me.Table,Reference_JournalDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Journal_GUID() As System.Guid
            Get
                Return CType(Me(Me.tableReference_Journal.Journal_GUIDColumn),System.Guid)
            End Get
            Set
                Me(Me.tableReference_Journal.Journal_GUIDColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Journal_ShortName() As String
            Get
                Try 
                    Return CType(Me(Me.tableReference_Journal.Journal_ShortNameColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Journal_ShortName' in table 'Reference_Journal' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableReference_Journal.Journal_ShortNameColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Journal_Authors() As String
            Get
                Try 
                    Return CType(Me(Me.tableReference_Journal.Journal_AuthorsColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Journal_Authors' in table 'Reference_Journal' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableReference_Journal.Journal_AuthorsColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Journal_ArticleTitle() As String
            Get
                Try 
                    Return CType(Me(Me.tableReference_Journal.Journal_ArticleTitleColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Journal_ArticleTitle' in table 'Reference_Journal' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableReference_Journal.Journal_ArticleTitleColumn) = value
            End Set
        End Property
        
    End Class
    
End Class
End Namespace
