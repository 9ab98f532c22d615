Option Strict Off
Option Explicit On

Partial Public Class PELTALINExportImport
    Inherits Global.System.Data.DataSet
    
    Partial Public Class LU_ContactRow
        Inherits Global.System.Data.DataRow
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property LU_Contact_Title() As String
            Get
                Try 
                    Return CType(Me(Me.tableLU_Contact.LU_Contact_TitleColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'LU_Contact_Title' in table 'LU_Contact' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableLU_Contact.LU_Contact_TitleColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property LU_Contact_Email() As String
            Get
                Try 
                    Return CType(Me(Me.tableLU_Contact.LU_Contact_EmailColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'LU_Contact_Email' in table 'LU_Contact' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableLU_Contact.LU_Contact_EmailColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property LU_Contact_Phone() As String
            Get
                Try 
                    Return CType(Me(Me.tableLU_Contact.LU_Contact_PhoneColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'LU_Contact_Phone' in table 'LU_Contact' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableLU_Contact.LU_Contact_PhoneColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property LU_Contact_Address() As String
            Get
                Try 
                    Return CType(Me(Me.tableLU_Contact.LU_Contact_AddressColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'LU_Contact_Address' in table 'LU_Contact' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableLU_Contact.LU_Contact_AddressColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property LU_Contact_URL() As String
            Get
                Try 
                    Return CType(Me(Me.tableLU_Contact.LU_Contact_URLColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'LU_Contact_URL' in table 'LU_Contact' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableLU_Contact.LU_Contact_URLColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsLU_Contact_NameNull() As Boolean
            Return Me.IsNull(Me.tableLU_Contact.LU_Contact_NameColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetLU_Contact_NameNull()
            Me(Me.tableLU_Contact.LU_Contact_NameColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsLU_Contact_TitleNull() As Boolean
            Return Me.IsNull(Me.tableLU_Contact.LU_Contact_TitleColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetLU_Contact_TitleNull()
            Me(Me.tableLU_Contact.LU_Contact_TitleColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsLU_Contact_EmailNull() As Boolean
            Return Me.IsNull(Me.tableLU_Contact.LU_Contact_EmailColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetLU_Contact_EmailNull()
            Me(Me.tableLU_Contact.LU_Contact_EmailColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsLU_Contact_PhoneNull() As Boolean
            Return Me.IsNull(Me.tableLU_Contact.LU_Contact_PhoneColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetLU_Contact_PhoneNull()
            Me(Me.tableLU_Contact.LU_Contact_PhoneColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsLU_Contact_AddressNull() As Boolean
            Return Me.IsNull(Me.tableLU_Contact.LU_Contact_AddressColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetLU_Contact_AddressNull()
            Me(Me.tableLU_Contact.LU_Contact_AddressColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsLU_Contact_URLNull() As Boolean
            Return Me.IsNull(Me.tableLU_Contact.LU_Contact_URLColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetLU_Contact_URLNull()
            Me(Me.tableLU_Contact.LU_Contact_URLColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function GetProgramRows() As ProgramRow()
            If (Me.Table.ChildRelations("LU_Contact_Program_FK1") Is Nothing) Then
                Return New ProgramRow(-1) {}
            Else
                Return CType(MyBase.GetChildRows(Me.Table.ChildRelations("LU_Contact_Program_FK1")),ProgramRow())
            End If
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function GetProjectRows() As ProjectRow()
            If (Me.Table.ChildRelations("LU_Contact_Project_FK1") Is Nothing) Then
                Return New ProjectRow(-1) {}
            Else
                Return CType(MyBase.GetChildRows(Me.Table.ChildRelations("LU_Contact_Project_FK1")),ProjectRow())
            End If
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function GetProtocolRows() As ProtocolRow()
            If (Me.Table.ChildRelations("LU_Contact_Protocol_FK1") Is Nothing) Then
                Return New ProtocolRow(-1) {}
            Else
                Return CType(MyBase.GetChildRows(Me.Table.ChildRelations("LU_Contact_Protocol_FK1")),ProtocolRow())
            End If
        End Function
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    Partial Public Class ProtocolVersionRow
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
        Public Property ProtocolVersion_GUID() As Global.System.Guid
            Get
                Return CType(Me(Me.tableProtocolVersion.ProtocolVersion_GUIDColumn),Global.System.Guid)
            End Get
            Set
                Me(Me.tableProtocolVersion.ProtocolVersion_GUIDColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property ProtocolVersion_Family_GUID() As Global.System.Guid
            Get
                Try 
                    Return CType(Me(Me.tableProtocolVersion.ProtocolVersion_Family_GUIDColumn),Global.System.Guid)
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
        Public Property ProtocolVersion_Protocol_GUID() As Global.System.Guid
            Get
                Try 
                    Return CType(Me(Me.tableProtocolVersion.ProtocolVersion_Protocol_GUIDColumn),Global.System.Guid)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ProtocolVersion_Protocol_GUID' in table 'ProtocolVersion' is D"& _ 
                            "BNull.", e)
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
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ProtocolVersion_Description' in table 'ProtocolVersion' is DBN"& _ 
                            "ull.", e)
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
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ProtocolVersion_TimeStamp' in table 'ProtocolVersion' is DBNu"& _ 
                            "ll.", e)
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
    Partial Public Class Reference_BookRow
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
        Public Property Book_GUID() As Global.System.Guid
            Get
                Return CType(Me(Me.tableReference_Book.Book_GUIDColumn),Global.System.Guid)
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
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Book_PublisherLocation' in table 'Reference_Book' is DBNull.", e)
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
        
    End Class
    
End Class
