Option Strict Off
Option Explicit On

Namespace PELTALINDataAccess
Partial Public Class PELTALINDataSet
    Inherits Global.System.Data.DataSet
    
    Partial Public Class MacroPlotRow
        Inherits Global.System.Data.DataRow
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsMacroPlot_ModifiedByNull() As Boolean
            Return Me.IsNull(Me.tableMacroPlot.MacroPlot_ModifiedByColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetMacroPlot_ModifiedByNull()
            Me(Me.tableMacroPlot.MacroPlot_ModifiedByColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsMacroPlot_ModifiedDateNull() As Boolean
            Return Me.IsNull(Me.tableMacroPlot.MacroPlot_ModifiedDateColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetMacroPlot_ModifiedDateNull()
            Me(Me.tableMacroPlot.MacroPlot_ModifiedDateColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function GetMM_ProjectUnit_MacroPlotRows() As MM_ProjectUnit_MacroPlotRow()
            If (Me.Table.ChildRelations("MacroPlot_MM_ProjectUnit_MacroPlot_FK") Is Nothing) Then
                Return New MM_ProjectUnit_MacroPlotRow(-1) {}
            Else
                Return CType(MyBase.GetChildRows(Me.Table.ChildRelations("MacroPlot_MM_ProjectUnit_MacroPlot_FK")),MM_ProjectUnit_MacroPlotRow())
            End If
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function GetSampleEventRows() As SampleEventRow()
            If (Me.Table.ChildRelations("MacroPlot_SampleEvent_FK") Is Nothing) Then
                Return New SampleEventRow(-1) {}
            Else
                Return CType(MyBase.GetChildRows(Me.Table.ChildRelations("MacroPlot_SampleEvent_FK")),SampleEventRow())
            End If
        End Function
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    Public Class MasterSpeciesRow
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
        Public Property MasterSpecies_GUID() As Global.System.Guid
            Get
                Return CType(Me(Me.tableMasterSpecies.MasterSpecies_GUIDColumn),Global.System.Guid)
            End Get
            Set
                Me(Me.tableMasterSpecies.MasterSpecies_GUIDColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property MasterSpecies_PLANTS_GUID() As Global.System.Guid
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
                    Throw New Global.System.Data.StrongTypingException("The value for column 'MasterSpecies_SymbolKey' in table 'MasterSpecies' is DBNull.", e)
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
                    Throw New Global.System.Data.StrongTypingException("The value for column 'MasterSpecies_Synonym_SymbolKey' in table 'MasterSpecies' is"& _ 
                            " DBNull.", e)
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
        Public Property MasterSpecies_DefaultLifeFormGUID() As Global.System.Guid
            Get
                Try 
                    Return CType(Me(Me.tableMasterSpecies.MasterSpecies_DefaultLifeFormGUIDColumn),Global.System.Guid)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'MasterSpecies_DefaultLifeFormGUID' in table 'MasterSpecies' is"& _ 
                            " DBNull.", e)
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
                    Throw New Global.System.Data.StrongTypingException("The value for column 'MasterSpecies_ScientificName' in table 'MasterSpecies' is DBNu"& _ 
                            "ll.", e)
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
                    Throw New Global.System.Data.StrongTypingException("The value for column 'MasterSpecies_CommonName' in table 'MasterSpecies' is DBNull.", e)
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
        Public Property MasterSpecies_LifeForm1GUID() As Global.System.Guid
            Get
                Try 
                    Return CType(Me(Me.tableMasterSpecies.MasterSpecies_LifeForm1GUIDColumn),Global.System.Guid)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'MasterSpecies_LifeForm1GUID' in table 'MasterSpecies' is DBNu"& _ 
                            "ll.", e)
                End Try
            End Get
            Set
                Me(Me.tableMasterSpecies.MasterSpecies_LifeForm1GUIDColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property MasterSpecies_LifeForm2GUID() As Global.System.Guid
            Get
                Try 
                    Return CType(Me(Me.tableMasterSpecies.MasterSpecies_LifeForm2GUIDColumn),Global.System.Guid)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'MasterSpecies_LifeForm2GUID' in table 'MasterSpecies' is DBNu"& _ 
                            "ll.", e)
                End Try
            End Get
            Set
                Me(Me.tableMasterSpecies.MasterSpecies_LifeForm2GUIDColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property MasterSpecies_LifeForm3GUID() As Global.System.Guid
            Get
                Try 
                    Return CType(Me(Me.tableMasterSpecies.MasterSpecies_LifeForm3GUIDColumn),Global.System.Guid)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'MasterSpecies_LifeForm3GUID' in table 'MasterSpecies' is DBNu"& _ 
                            "ll.", e)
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
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property MasterSpecies_PreferredName() As Boolean
            Get
                Return CType(Me(Me.tableMasterSpecies.MasterSpecies_PreferredNameColumn),Boolean)
            End Get
            Set
                Me(Me.tableMasterSpecies.MasterSpecies_PreferredNameColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property MasterSpecies_Lifecycle() As String
            Get
                Try 
                    Return CType(Me(Me.tableMasterSpecies.MasterSpecies_LifecycleColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'MasterSpecies_Lifecycle' in table 'MasterSpecies' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableMasterSpecies.MasterSpecies_LifecycleColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property LU_LifeFormRow() As LU_LifeFormRow
            Get
                Return CType(Me.GetParentRow(Me.Table.ParentRelations("LU_LifeForm_MasterSpecies_FK")),LU_LifeFormRow)
            End Get
            Set
                Me.SetParentRow(value, Me.Table.ParentRelations("LU_LifeForm_MasterSpecies_FK"))
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsMasterSpecies_SymbolKeyNull() As Boolean
            Return Me.IsNull(Me.tableMasterSpecies.MasterSpecies_SymbolKeyColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetMasterSpecies_SymbolKeyNull()
            Me(Me.tableMasterSpecies.MasterSpecies_SymbolKeyColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsMasterSpecies_Synonym_SymbolKeyNull() As Boolean
            Return Me.IsNull(Me.tableMasterSpecies.MasterSpecies_Synonym_SymbolKeyColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetMasterSpecies_Synonym_SymbolKeyNull()
            Me(Me.tableMasterSpecies.MasterSpecies_Synonym_SymbolKeyColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsMasterSpecies_SymbolNull() As Boolean
            Return Me.IsNull(Me.tableMasterSpecies.MasterSpecies_SymbolColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetMasterSpecies_SymbolNull()
            Me(Me.tableMasterSpecies.MasterSpecies_SymbolColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsMasterSpecies_DefaultLifeFormGUIDNull() As Boolean
            Return Me.IsNull(Me.tableMasterSpecies.MasterSpecies_DefaultLifeFormGUIDColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetMasterSpecies_DefaultLifeFormGUIDNull()
            Me(Me.tableMasterSpecies.MasterSpecies_DefaultLifeFormGUIDColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsMasterSpecies_ScientificNameNull() As Boolean
            Return Me.IsNull(Me.tableMasterSpecies.MasterSpecies_ScientificNameColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetMasterSpecies_ScientificNameNull()
            Me(Me.tableMasterSpecies.MasterSpecies_ScientificNameColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsMasterSpecies_CommonNameNull() As Boolean
            Return Me.IsNull(Me.tableMasterSpecies.MasterSpecies_CommonNameColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetMasterSpecies_CommonNameNull()
            Me(Me.tableMasterSpecies.MasterSpecies_CommonNameColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsMasterSpecies_ITIS_TSNNull() As Boolean
            Return Me.IsNull(Me.tableMasterSpecies.MasterSpecies_ITIS_TSNColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetMasterSpecies_ITIS_TSNNull()
            Me(Me.tableMasterSpecies.MasterSpecies_ITIS_TSNColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsMasterSpecies_GenusNull() As Boolean
            Return Me.IsNull(Me.tableMasterSpecies.MasterSpecies_GenusColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetMasterSpecies_GenusNull()
            Me(Me.tableMasterSpecies.MasterSpecies_GenusColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsMasterSpecies_FamilyNull() As Boolean
            Return Me.IsNull(Me.tableMasterSpecies.MasterSpecies_FamilyColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetMasterSpecies_FamilyNull()
            Me(Me.tableMasterSpecies.MasterSpecies_FamilyColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsMasterSpecies_LifeForm1GUIDNull() As Boolean
            Return Me.IsNull(Me.tableMasterSpecies.MasterSpecies_LifeForm1GUIDColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetMasterSpecies_LifeForm1GUIDNull()
            Me(Me.tableMasterSpecies.MasterSpecies_LifeForm1GUIDColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsMasterSpecies_LifeForm2GUIDNull() As Boolean
            Return Me.IsNull(Me.tableMasterSpecies.MasterSpecies_LifeForm2GUIDColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetMasterSpecies_LifeForm2GUIDNull()
            Me(Me.tableMasterSpecies.MasterSpecies_LifeForm2GUIDColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsMasterSpecies_LifeForm3GUIDNull() As Boolean
            Return Me.IsNull(Me.tableMasterSpecies.MasterSpecies_LifeForm3GUIDColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetMasterSpecies_LifeForm3GUIDNull()
            Me(Me.tableMasterSpecies.MasterSpecies_LifeForm3GUIDColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsMasterSpecies_LifecycleNull() As Boolean
            Return Me.IsNull(Me.tableMasterSpecies.MasterSpecies_LifecycleColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetMasterSpecies_LifecycleNull()
            Me(Me.tableMasterSpecies.MasterSpecies_LifecycleColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function GetLocalSpeciesRows() As LocalSpeciesRow()
            If (Me.Table.ChildRelations("MasterSpecies_LocalSpecies_FK") Is Nothing) Then
                Return New LocalSpeciesRow(-1) {}
            Else
                Return CType(MyBase.GetChildRows(Me.Table.ChildRelations("MasterSpecies_LocalSpecies_FK")),LocalSpeciesRow())
            End If
        End Function
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    Partial Public Class MetaDataRow
        Inherits Global.System.Data.DataRow
        
        Private tableMetaData As MetaDataDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableMetaData = CType(Me.Table,MetaDataDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property MetaData_GUID() As Global.System.Guid
            Get
                Return CType(Me(Me.tableMetaData.MetaData_GUIDColumn),Global.System.Guid)
            End Get
            Set
                Me(Me.tableMetaData.MetaData_GUIDColumn) = value
            End Set
        End Property
        
    End Class
    
End Class
End Namespace
