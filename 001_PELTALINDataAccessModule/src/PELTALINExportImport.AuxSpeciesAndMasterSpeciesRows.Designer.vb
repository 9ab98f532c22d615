Partial Public Class PELTALINExportImport
    Inherits Global.System.Data.DataSet
    
    Partial Public Class LocalSpeciesRow
        Inherits Global.System.Data.DataRow
        
        Private tableLocalSpecies As LocalSpeciesDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsLocalSpecies_UV1Null() As Boolean
            Return Me.IsNull(Me.tableLocalSpecies.LocalSpecies_UV1Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetLocalSpecies_UV1Null()
            Me(Me.tableLocalSpecies.LocalSpecies_UV1Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsLocalSpecies_UV2Null() As Boolean
            Return Me.IsNull(Me.tableLocalSpecies.LocalSpecies_UV2Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetLocalSpecies_UV2Null()
            Me(Me.tableLocalSpecies.LocalSpecies_UV2Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsLocalSpecies_UV3Null() As Boolean
            Return Me.IsNull(Me.tableLocalSpecies.LocalSpecies_UV3Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetLocalSpecies_UV3Null()
            Me(Me.tableLocalSpecies.LocalSpecies_UV3Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function GetMM_LocalSpecies_SpeciesPickListRows() As MM_LocalSpecies_SpeciesPickListRow()
            If (Me.Table.ChildRelations("LocalSpecies_MM_LocalSpecies_SpeciesPickList_FK") Is Nothing) Then
                Return New MM_LocalSpecies_SpeciesPickListRow(-1) {}
            Else
                Return CType(MyBase.GetChildRows(Me.Table.ChildRelations("LocalSpecies_MM_LocalSpecies_SpeciesPickList_FK")),MM_LocalSpecies_SpeciesPickListRow())
            End If
        End Function
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    Public Class AuxSpeciesRow
        Inherits Global.System.Data.DataRow
        
        Private tableAuxSpecies As AuxSpeciesDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableAuxSpecies = CType(Me.Table,AuxSpeciesDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property AuxSpecies_GUID() As System.Guid
            Get
                Return CType(Me(Me.tableAuxSpecies.AuxSpecies_GUIDColumn),Global.System.Guid)
            End Get
            Set
                Me(Me.tableAuxSpecies.AuxSpecies_GUIDColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property AuxSpecies_RegistrationUnitGUID() As System.Guid
            Get
                Return CType(Me(Me.tableAuxSpecies.AuxSpecies_RegistrationUnitGUIDColumn),Global.System.Guid)
            End Get
            Set
                Me(Me.tableAuxSpecies.AuxSpecies_RegistrationUnitGUIDColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property AuxSpecies_DefaultLifeFormGUID() As System.Guid
            Get
                Return CType(Me(Me.tableAuxSpecies.AuxSpecies_DefaultLifeFormGUIDColumn),Global.System.Guid)
            End Get
            Set
                Me(Me.tableAuxSpecies.AuxSpecies_DefaultLifeFormGUIDColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property AuxSpecies_Symbol() As String
            Get
                Try 
                    Return CType(Me(Me.tableAuxSpecies.AuxSpecies_SymbolColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'AuxSpecies_Symbol' in table 'AuxSpecies' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAuxSpecies.AuxSpecies_SymbolColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property AuxSpecies_ScientificName() As String
            Get
                Try 
                    Return CType(Me(Me.tableAuxSpecies.AuxSpecies_ScientificNameColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'AuxSpecies_ScientificName' in table 'AuxSpecies' is DBNul"& _ 
                            "l.", e)
                End Try
            End Get
            Set
                Me(Me.tableAuxSpecies.AuxSpecies_ScientificNameColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property AuxSpecies_ITIS_TSN() As Double
            Get
                Try 
                    Return CType(Me(Me.tableAuxSpecies.AuxSpecies_ITIS_TSNColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'AuxSpecies_ITIS_TSN' in table 'AuxSpecies' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAuxSpecies.AuxSpecies_ITIS_TSNColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property AuxSpecies_Family() As String
            Get
                Try 
                    Return CType(Me(Me.tableAuxSpecies.AuxSpecies_FamilyColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'AuxSpecies_Family' in table 'AuxSpecies' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAuxSpecies.AuxSpecies_FamilyColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property AuxSpecies_Genus() As String
            Get
                Try 
                    Return CType(Me(Me.tableAuxSpecies.AuxSpecies_GenusColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'AuxSpecies_Genus' in table 'AuxSpecies' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAuxSpecies.AuxSpecies_GenusColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property AuxSpecies_IsUnknown() As Boolean
            Get
                Return CType(Me(Me.tableAuxSpecies.AuxSpecies_IsUnknownColumn),Boolean)
            End Get
            Set
                Me(Me.tableAuxSpecies.AuxSpecies_IsUnknownColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property AuxSpecies_IsUnlisted() As Boolean
            Get
                Return CType(Me(Me.tableAuxSpecies.AuxSpecies_IsUnlistedColumn),Boolean)
            End Get
            Set
                Me(Me.tableAuxSpecies.AuxSpecies_IsUnlistedColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property AuxSpecies_NotBiological() As Boolean
            Get
                Return CType(Me(Me.tableAuxSpecies.AuxSpecies_NotBiologicalColumn),Boolean)
            End Get
            Set
                Me(Me.tableAuxSpecies.AuxSpecies_NotBiologicalColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property LU_LifeFormRow() As LU_LifeFormRow
            Get
                Return CType(Me.GetParentRow(Me.Table.ParentRelations("LU_LifeForm_AuxSpecies_FK")),LU_LifeFormRow)
            End Get
            Set
                Me.SetParentRow(value, Me.Table.ParentRelations("LU_LifeForm_AuxSpecies_FK"))
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsAuxSpecies_SymbolNull() As Boolean
            Return Me.IsNull(Me.tableAuxSpecies.AuxSpecies_SymbolColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetAuxSpecies_SymbolNull()
            Me(Me.tableAuxSpecies.AuxSpecies_SymbolColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsAuxSpecies_ScientificNameNull() As Boolean
            Return Me.IsNull(Me.tableAuxSpecies.AuxSpecies_ScientificNameColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetAuxSpecies_ScientificNameNull()
            Me(Me.tableAuxSpecies.AuxSpecies_ScientificNameColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsAuxSpecies_ITIS_TSNNull() As Boolean
            Return Me.IsNull(Me.tableAuxSpecies.AuxSpecies_ITIS_TSNColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetAuxSpecies_ITIS_TSNNull()
            Me(Me.tableAuxSpecies.AuxSpecies_ITIS_TSNColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsAuxSpecies_FamilyNull() As Boolean
            Return Me.IsNull(Me.tableAuxSpecies.AuxSpecies_FamilyColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetAuxSpecies_FamilyNull()
            Me(Me.tableAuxSpecies.AuxSpecies_FamilyColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsAuxSpecies_GenusNull() As Boolean
            Return Me.IsNull(Me.tableAuxSpecies.AuxSpecies_GenusColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetAuxSpecies_GenusNull()
            Me(Me.tableAuxSpecies.AuxSpecies_GenusColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function GetLocalSpeciesRows() As LocalSpeciesRow()
            If (Me.Table.ChildRelations("AuxSpecies_LocalSpecies_FK") Is Nothing) Then
                Return New LocalSpeciesRow(-1) {}
            Else
                Return CType(MyBase.GetChildRows(Me.Table.ChildRelations("AuxSpecies_LocalSpecies_FK")),LocalSpeciesRow())
            End If
        End Function
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    Partial Public Class MasterSpeciesRow
        Inherits Global.System.Data.DataRow
        
        Private tableMasterSpecies As MasterSpeciesDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableMasterSpecies = CType(Me.Table,MasterSpeciesDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property MasterSpecies_GUID() As System.Guid
            Get
                Return CType(Me(Me.tableMasterSpecies.MasterSpecies_GUIDColumn),Global.System.Guid)
            End Get
            Set
                Me(Me.tableMasterSpecies.MasterSpecies_GUIDColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property MasterSpecies_PLANTS_GUID() As System.Guid
            Get
                Return CType(Me(Me.tableMasterSpecies.MasterSpecies_PLANTS_GUIDColumn),Global.System.Guid)
            End Get
            Set
                Me(Me.tableMasterSpecies.MasterSpecies_PLANTS_GUIDColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property MasterSpecies_SymbolKey() As String
            Get
                Try 
                    Return CType(Me(Me.tableMasterSpecies.MasterSpecies_SymbolKeyColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'MasterSpecies_SymbolKey' in table 'MasterSpecies' is DBNul"& _ 
                            "l.", e)
                End Try
            End Get
            Set
                Me(Me.tableMasterSpecies.MasterSpecies_SymbolKeyColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property MasterSpecies_Synonym_SymbolKey() As String
            Get
                Try 
                    Return CType(Me(Me.tableMasterSpecies.MasterSpecies_Synonym_SymbolKeyColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'MasterSpecies_Synonym_SymbolKey' in table 'MasterSpecies' i"& _ 
                            "s DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableMasterSpecies.MasterSpecies_Synonym_SymbolKeyColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property MasterSpecies_Symbol() As String
            Get
                Try 
                    Return CType(Me(Me.tableMasterSpecies.MasterSpecies_SymbolColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'MasterSpecies_Symbol' in table 'MasterSpecies' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableMasterSpecies.MasterSpecies_SymbolColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property MasterSpecies_DefaultLifeFormGUID() As System.Guid
            Get
                Try 
                    Return CType(Me(Me.tableMasterSpecies.MasterSpecies_DefaultLifeFormGUIDColumn),Global.System.Guid)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'MasterSpecies_DefaultLifeFormGUID' in table 'MasterSpecies' i"& _ 
                            "s DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableMasterSpecies.MasterSpecies_DefaultLifeFormGUIDColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property MasterSpecies_ScientificName() As String
            Get
                Try 
                    Return CType(Me(Me.tableMasterSpecies.MasterSpecies_ScientificNameColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'MasterSpecies_ScientificName' in table 'MasterSpecies' is DBN"& _ 
                            "ull.", e)
                End Try
            End Get
            Set
                Me(Me.tableMasterSpecies.MasterSpecies_ScientificNameColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property MasterSpecies_CommonName() As String
            Get
                Try 
                    Return CType(Me(Me.tableMasterSpecies.MasterSpecies_CommonNameColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'MasterSpecies_CommonName' in table 'MasterSpecies' is DBNull"& _ 
                            ".", e)
                End Try
            End Get
            Set
                Me(Me.tableMasterSpecies.MasterSpecies_CommonNameColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property MasterSpecies_ITIS_TSN() As Double
            Get
                Try 
                    Return CType(Me(Me.tableMasterSpecies.MasterSpecies_ITIS_TSNColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'MasterSpecies_ITIS_TSN' in table 'MasterSpecies' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableMasterSpecies.MasterSpecies_ITIS_TSNColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property MasterSpecies_Genus() As String
            Get
                Try 
                    Return CType(Me(Me.tableMasterSpecies.MasterSpecies_GenusColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'MasterSpecies_Genus' in table 'MasterSpecies' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableMasterSpecies.MasterSpecies_GenusColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property MasterSpecies_Family() As String
            Get
                Try 
                    Return CType(Me(Me.tableMasterSpecies.MasterSpecies_FamilyColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'MasterSpecies_Family' in table 'MasterSpecies' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableMasterSpecies.MasterSpecies_FamilyColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property MasterSpecies_LifeForm1GUID() As System.Guid
            Get
                Try 
                    Return CType(Me(Me.tableMasterSpecies.MasterSpecies_LifeForm1GUIDColumn),Global.System.Guid)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'MasterSpecies_LifeForm1GUID' in table 'MasterSpecies' is DBN"& _ 
                            "ull.", e)
                End Try
            End Get
            Set
                Me(Me.tableMasterSpecies.MasterSpecies_LifeForm1GUIDColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property MasterSpecies_LifeForm2GUID() As System.Guid
            Get
                Try 
                    Return CType(Me(Me.tableMasterSpecies.MasterSpecies_LifeForm2GUIDColumn),Global.System.Guid)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'MasterSpecies_LifeForm2GUID' in table 'MasterSpecies' is DBN"& _ 
                            "ull.", e)
                End Try
            End Get
            Set
                Me(Me.tableMasterSpecies.MasterSpecies_LifeForm2GUIDColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property MasterSpecies_LifeForm3GUID() As System.Guid
            Get
                Try 
                    Return CType(Me(Me.tableMasterSpecies.MasterSpecies_LifeForm3GUIDColumn),Global.System.Guid)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'MasterSpecies_LifeForm3GUID' in table 'MasterSpecies' is DBN"& _ 
                            "ull.", e)
                End Try
            End Get
            Set
                Me(Me.tableMasterSpecies.MasterSpecies_LifeForm3GUIDColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property MasterSpecies_NotBiological() As Boolean
            Get
                Return CType(Me(Me.tableMasterSpecies.MasterSpecies_NotBiologicalColumn),Boolean)
            End Get
            Set
                Me(Me.tableMasterSpecies.MasterSpecies_NotBiologicalColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property MasterSpecies_Nativity() As Boolean
            Get
                Return CType(Me(Me.tableMasterSpecies.MasterSpecies_NativityColumn),Boolean)
            End Get
            Set
                Me(Me.tableMasterSpecies.MasterSpecies_NativityColumn) = value
            End Set
        End Property
        
    End Class
    
End Class
