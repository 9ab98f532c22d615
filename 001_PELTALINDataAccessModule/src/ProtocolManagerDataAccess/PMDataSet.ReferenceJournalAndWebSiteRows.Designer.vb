Namespace ProtocolManagerDataAccess
Partial Public Class PMDataSet
    Inherits Global.System.Data.DataSet
    
    Partial Public Class Reference_JournalRow
        Inherits Global.System.Data.DataRow
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Journal_Title() As String
            Get
                Try 
                    Return CType(Me(Me.tableReference_Journal.Journal_TitleColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Journal_Title' in table 'Reference_Journal' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableReference_Journal.Journal_TitleColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Journal_PublicationDate() As Date
            Get
                Try 
                    Return CType(Me(Me.tableReference_Journal.Journal_PublicationDateColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Journal_PublicationDate' in table 'Reference_Journal' is DBN"& _ 
                            "ull.", e)
                End Try
            End Get
            Set
                Me(Me.tableReference_Journal.Journal_PublicationDateColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Journal_VolumeNumber() As String
            Get
                Try 
                    Return CType(Me(Me.tableReference_Journal.Journal_VolumeNumberColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Journal_VolumeNumber' in table 'Reference_Journal' is DBNul"& _ 
                            "l.", e)
                End Try
            End Get
            Set
                Me(Me.tableReference_Journal.Journal_VolumeNumberColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Journal_Pages() As String
            Get
                Try 
                    Return CType(Me(Me.tableReference_Journal.Journal_PagesColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Journal_Pages' in table 'Reference_Journal' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableReference_Journal.Journal_PagesColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Journal_Notes() As String
            Get
                Try 
                    Return CType(Me(Me.tableReference_Journal.Journal_NotesColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Journal_Notes' in table 'Reference_Journal' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableReference_Journal.Journal_NotesColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsJournal_ShortNameNull() As Boolean
            Return Me.IsNull(Me.tableReference_Journal.Journal_ShortNameColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetJournal_ShortNameNull()
            Me(Me.tableReference_Journal.Journal_ShortNameColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsJournal_AuthorsNull() As Boolean
            Return Me.IsNull(Me.tableReference_Journal.Journal_AuthorsColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetJournal_AuthorsNull()
            Me(Me.tableReference_Journal.Journal_AuthorsColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsJournal_ArticleTitleNull() As Boolean
            Return Me.IsNull(Me.tableReference_Journal.Journal_ArticleTitleColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetJournal_ArticleTitleNull()
            Me(Me.tableReference_Journal.Journal_ArticleTitleColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsJournal_TitleNull() As Boolean
            Return Me.IsNull(Me.tableReference_Journal.Journal_TitleColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetJournal_TitleNull()
            Me(Me.tableReference_Journal.Journal_TitleColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsJournal_PublicationDateNull() As Boolean
            Return Me.IsNull(Me.tableReference_Journal.Journal_PublicationDateColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetJournal_PublicationDateNull()
            Me(Me.tableReference_Journal.Journal_PublicationDateColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsJournal_VolumeNumberNull() As Boolean
            Return Me.IsNull(Me.tableReference_Journal.Journal_VolumeNumberColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetJournal_VolumeNumberNull()
            Me(Me.tableReference_Journal.Journal_VolumeNumberColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsJournal_PagesNull() As Boolean
            Return Me.IsNull(Me.tableReference_Journal.Journal_PagesColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetJournal_PagesNull()
            Me(Me.tableReference_Journal.Journal_PagesColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsJournal_NotesNull() As Boolean
            Return Me.IsNull(Me.tableReference_Journal.Journal_NotesColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetJournal_NotesNull()
            Me(Me.tableReference_Journal.Journal_NotesColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    Public Class Reference_WebSiteRow
        Inherits Global.System.Data.DataRow
        
        Private tableReference_WebSite As Reference_WebSiteDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableReference_WebSite = CType(Me.Table,Reference_WebSiteDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property WebSite_GUID() As System.Guid
            Get
                Return CType(Me(Me.tableReference_WebSite.WebSite_GUIDColumn),Global.System.Guid)
            End Get
            Set
                Me(Me.tableReference_WebSite.WebSite_GUIDColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property WebSite_ShortName() As String
            Get
                Try 
                    Return CType(Me(Me.tableReference_WebSite.WebSite_ShortNameColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'WebSite_ShortName' in table 'Reference_WebSite' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableReference_WebSite.WebSite_ShortNameColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property WebSite_Name() As String
            Get
                Try 
                    Return CType(Me(Me.tableReference_WebSite.WebSite_NameColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'WebSite_Name' in table 'Reference_WebSite' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableReference_WebSite.WebSite_NameColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property WebSite_Organization() As String
            Get
                Try 
                    Return CType(Me(Me.tableReference_WebSite.WebSite_OrganizationColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'WebSite_Organization' in table 'Reference_WebSite' is DBNull"& _ 
                            ".", e)
                End Try
            End Get
            Set
                Me(Me.tableReference_WebSite.WebSite_OrganizationColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property WebSite_DateViewed() As Date
            Get
                Try 
                    Return CType(Me(Me.tableReference_WebSite.WebSite_DateViewedColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'WebSite_DateViewed' in table 'Reference_WebSite' is DBNull."& _ 
                            "", e)
                End Try
            End Get
            Set
                Me(Me.tableReference_WebSite.WebSite_DateViewedColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property WebSite_URL() As String
            Get
                Try 
                    Return CType(Me(Me.tableReference_WebSite.WebSite_URLColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'WebSite_URL' in table 'Reference_WebSite' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableReference_WebSite.WebSite_URLColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property WebSite_Authors() As String
            Get
                Try 
                    Return CType(Me(Me.tableReference_WebSite.WebSite_AuthorsColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'WebSite_Authors' in table 'Reference_WebSite' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableReference_WebSite.WebSite_AuthorsColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property WebSite_Date() As Date
            Get
                Try 
                    Return CType(Me(Me.tableReference_WebSite.WebSite_DateColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'WebSite_Date' in table 'Reference_WebSite' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableReference_WebSite.WebSite_DateColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property WebSite_Notes() As String
            Get
                Try 
                    Return CType(Me(Me.tableReference_WebSite.WebSite_NotesColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'WebSite_Notes' in table 'Reference_WebSite' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableReference_WebSite.WebSite_NotesColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsWebSite_ShortNameNull() As Boolean
            Return Me.IsNull(Me.tableReference_WebSite.WebSite_ShortNameColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetWebSite_ShortNameNull()
            Me(Me.tableReference_WebSite.WebSite_ShortNameColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsWebSite_NameNull() As Boolean
            Return Me.IsNull(Me.tableReference_WebSite.WebSite_NameColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetWebSite_NameNull()
            Me(Me.tableReference_WebSite.WebSite_NameColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsWebSite_OrganizationNull() As Boolean
            Return Me.IsNull(Me.tableReference_WebSite.WebSite_OrganizationColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetWebSite_OrganizationNull()
            Me(Me.tableReference_WebSite.WebSite_OrganizationColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsWebSite_DateViewedNull() As Boolean
            Return Me.IsNull(Me.tableReference_WebSite.WebSite_DateViewedColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetWebSite_DateViewedNull()
            Me(Me.tableReference_WebSite.WebSite_DateViewedColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsWebSite_URLNull() As Boolean
            Return Me.IsNull(Me.tableReference_WebSite.WebSite_URLColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetWebSite_URLNull()
            Me(Me.tableReference_WebSite.WebSite_URLColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsWebSite_AuthorsNull() As Boolean
            Return Me.IsNull(Me.tableReference_WebSite.WebSite_AuthorsColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetWebSite_AuthorsNull()
            Me(Me.tableReference_WebSite.WebSite_AuthorsColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsWebSite_DateNull() As Boolean
            Return Me.IsNull(Me.tableReference_WebSite.WebSite_DateColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetWebSite_DateNull()
            Me(Me.tableReference_WebSite.WebSite_DateColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsWebSite_NotesNull() As Boolean
            Return Me.IsNull(Me.tableReference_WebSite.WebSite_NotesColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetWebSite_NotesNull()
            Me(Me.tableReference_WebSite.WebSite_NotesColumn) = Global.System.Convert.DBNull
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
        Public Property SampleAtt_GUID() As System.Guid
            Get
                Return CType(Me(Me.tableSampleAttribute.SampleAtt_GUIDColumn),Global.System.Guid)
            End Get
            Set
                Me(Me.tableSampleAttribute.SampleAtt_GUIDColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property SampleAtt_Method_GUID() As System.Guid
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
                    Throw New Global.System.Data.StrongTypingException("The value for column 'SampleAtt_FieldName' in table 'SampleAttribute' is DBNull.", e)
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
                    Throw New Global.System.Data.StrongTypingException("The value for column 'SampleAtt_Caption' in table 'SampleAttribute' is DBNull.", e)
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
        Public Property SampleAtt_Unit_GUID() As System.Guid
            Get
                Return CType(Me(Me.tableSampleAttribute.SampleAtt_Unit_GUIDColumn),Global.System.Guid)
            End Get
            Set
                Me(Me.tableSampleAttribute.SampleAtt_Unit_GUIDColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property SampleAtt_DataType_GUID() As System.Guid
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
                    Throw New Global.System.Data.StrongTypingException("The value for column 'SampleAtt_DecimalPlaces' in table 'SampleAttribute' is DBNu"& _ 
                            "ll.", e)
                End Try
            End Get
            Set
                Me(Me.tableSampleAttribute.SampleAtt_DecimalPlacesColumn) = value
            End Set
        End Property
        
    End Class
    
End Class
End Namespace
