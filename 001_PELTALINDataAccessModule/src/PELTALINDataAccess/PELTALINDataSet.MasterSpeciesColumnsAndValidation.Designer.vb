Option Strict Off
Option Explicit On

Namespace PELTALINDataAccess
Partial Public Class PELTALINDataSet
    Inherits Global.System.Data.DataSet
    
    Partial Public Class MasterSpeciesDataTable
        Inherits Global.System.Data.TypedTableBase(Of MasterSpeciesRow)
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub New()
            MyBase.New
            Me.TableName = "MasterSpecies"
            Me.BeginInit
            Me.InitClass
            Me.EndInit
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Friend Sub New(ByVal table As Global.System.Data.DataTable)
            MyBase.New
            Me.TableName = table.TableName
            If (table.CaseSensitive <> table.DataSet.CaseSensitive) Then
                Me.CaseSensitive = table.CaseSensitive
            End If
            If (table.Locale.ToString <> table.DataSet.Locale.ToString) Then
                Me.Locale = table.Locale
            End If
            If (table.Namespace <> table.DataSet.Namespace) Then
                Me.Namespace = table.Namespace
            End If
            Me.Prefix = table.Prefix
            Me.MinimumCapacity = table.MinimumCapacity
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Sub New(ByVal info As Global.System.Runtime.Serialization.SerializationInfo, ByVal context As Global.System.Runtime.Serialization.StreamingContext)
            MyBase.New(info, context)
            Me.InitVars
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property MasterSpecies_GUIDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnMasterSpecies_GUID
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property MasterSpecies_PLANTS_GUIDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnMasterSpecies_PLANTS_GUID
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property MasterSpecies_SymbolKeyColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnMasterSpecies_SymbolKey
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property MasterSpecies_Synonym_SymbolKeyColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnMasterSpecies_Synonym_SymbolKey
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property MasterSpecies_SymbolColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnMasterSpecies_Symbol
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property MasterSpecies_DefaultLifeFormGUIDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnMasterSpecies_DefaultLifeFormGUID
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property MasterSpecies_ScientificNameColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnMasterSpecies_ScientificName
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property MasterSpecies_CommonNameColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnMasterSpecies_CommonName
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property MasterSpecies_ITIS_TSNColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnMasterSpecies_ITIS_TSN
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property MasterSpecies_GenusColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnMasterSpecies_Genus
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property MasterSpecies_FamilyColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnMasterSpecies_Family
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property MasterSpecies_LifeForm1GUIDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnMasterSpecies_LifeForm1GUID
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property MasterSpecies_LifeForm2GUIDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnMasterSpecies_LifeForm2GUID
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property MasterSpecies_LifeForm3GUIDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnMasterSpecies_LifeForm3GUID
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property MasterSpecies_NotBiologicalColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnMasterSpecies_NotBiological
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property MasterSpecies_NativityColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnMasterSpecies_Nativity
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property MasterSpecies_PreferredNameColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnMasterSpecies_PreferredName
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property MasterSpecies_LifecycleColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnMasterSpecies_Lifecycle
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
         Global.System.ComponentModel.Browsable(false)>  _
        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Default ReadOnly Property Item(ByVal index As Integer) As MasterSpeciesRow
            Get
                Return CType(Me.Rows(index),MasterSpeciesRow)
            End Get
        End Property
        
        Private Sub MasterSpeciesDataTable_ColumnChanging(ByVal sender As Object, ByVal e As Global.System.Data.DataColumnChangeEventArgs) Handles Me.ColumnChanging
            Try
                Select Case e.Column.ColumnName 
                    Case MasterSpecies_GUIDColumn.ColumnName
                        MasterSpecies_GUIDValidation(sender, e)
                    Case MasterSpecies_PLANTS_GUIDColumn.ColumnName
                        MasterSpecies_PLANTS_GUIDValidation(sender, e)
                    Case MasterSpecies_SymbolKeyColumn.ColumnName
                        MasterSpecies_SymbolKeyValidation(sender, e)
                    Case MasterSpecies_Synonym_SymbolKeyColumn.ColumnName
                        MasterSpecies_Synonym_SymbolKeyValidation(sender, e)
                    Case MasterSpecies_SymbolColumn.ColumnName
                        MasterSpecies_SymbolValidation(sender, e)
                    Case MasterSpecies_DefaultLifeFormGUIDColumn.ColumnName
                        MasterSpecies_DefaultLifeFormGUIDValidation(sender, e)
                    Case MasterSpecies_ScientificNameColumn.ColumnName
                        MasterSpecies_ScientificNameValidation(sender, e)
                    Case MasterSpecies_CommonNameColumn.ColumnName
                        MasterSpecies_CommonNameValidation(sender, e)
                    Case MasterSpecies_ITIS_TSNColumn.ColumnName
                        MasterSpecies_ITIS_TSNValidation(sender, e)
                    Case MasterSpecies_GenusColumn.ColumnName
                        MasterSpecies_GenusValidation(sender, e)
                    Case MasterSpecies_FamilyColumn.ColumnName
                        MasterSpecies_FamilyValidation(sender, e)
                    Case MasterSpecies_LifeForm1GUIDColumn.ColumnName
                        MasterSpecies_LifeForm1GUIDValidation(sender, e)
                    Case MasterSpecies_LifeForm2GUIDColumn.ColumnName
                        MasterSpecies_LifeForm2GUIDValidation(sender, e)
                    Case MasterSpecies_LifeForm3GUIDColumn.ColumnName
                        MasterSpecies_LifeForm3GUIDValidation(sender, e)
                    Case MasterSpecies_NotBiologicalColumn.ColumnName
                        MasterSpecies_NotBiologicalValidation(sender, e)
                    Case MasterSpecies_NativityColumn.ColumnName
                        MasterSpecies_NativityValidation(sender, e)
                    Case MasterSpecies_LifecycleColumn.ColumnName
                        MasterSpecies_LifecycleValidation(sender, e)
                    Case MasterSpecies_PreferredNameColumn.ColumnName
                        MasterSpecies_PreferredNameValidation(sender, e)
                End Select
            Catch ex As Exception
                PELTALIN.ErrorModule.ExceptionHandling.LogExceptionInHandler(ex, False)
            End Try
        End Sub
        
        Private Sub MasterSpeciesDataTable_MasterSpeciesRowChanged(ByVal sender As Object, ByVal e As MasterSpeciesRowChangeEvent) Handles Me.MasterSpeciesRowChanged
            Try
                If (Me.IsInitialized = false)
                    Return 
                End If
                If (Not (e.Action = Global.System.Data.DataRowAction.Rollback)  _
                            And Not (e.Row.RowState = Global.System.Data.DataRowState.Deleted)  _
                            And Not (e.Row.RowState = Global.System.Data.DataRowState.Detached)) Then
                    For Each column As Global.System.Data.DataColumn In e.Row.Table.Columns
                        MasterSpeciesDataTable_ColumnChanging(sender, New Global.System.Data.DataColumnChangeEventArgs(e.Row, column, e.Row(column)))
                    Next
                End If
            Catch ex As Exception
                PELTALIN.ErrorModule.ExceptionHandling.LogExceptionInHandler(ex, False)
            End Try
        End Sub
        
        Private Sub MasterSpecies_GUIDValidation(ByVal sender As Object, ByVal e As Global.System.Data.DataColumnChangeEventArgs)
            Try
                If (e.Row.GetColumnError(e.Column) <> CType(Nothing,String)) Then
                    e.Row.SetColumnError(e.Column, Nothing)
                End If
                
            Catch ex As Exception
                PELTALIN.ErrorModule.ExceptionHandling.LogExceptionInFunction(ex, False)
            End Try
        End Sub
        
        Private Sub MasterSpecies_PLANTS_GUIDValidation(ByVal sender As Object, ByVal e As Global.System.Data.DataColumnChangeEventArgs)
            Try
                If (e.Row.GetColumnError(e.Column) <> CType(Nothing,String)) Then
                    e.Row.SetColumnError(e.Column, Nothing)
                End If
                
            Catch ex As Exception
                PELTALIN.ErrorModule.ExceptionHandling.LogExceptionInFunction(ex, False)
            End Try
        End Sub
        
        Private Sub MasterSpecies_SymbolKeyValidation(ByVal sender As Object, ByVal e As Global.System.Data.DataColumnChangeEventArgs)
            Try
                If (e.Row.GetColumnError(e.Column) <> CType(Nothing,String)) Then
                    e.Row.SetColumnError(e.Column, Nothing)
                End If
                
            Catch ex As Exception
                PELTALIN.ErrorModule.ExceptionHandling.LogExceptionInFunction(ex, False)
            End Try
        End Sub
        
        Private Sub MasterSpecies_Synonym_SymbolKeyValidation(ByVal sender As Object, ByVal e As Global.System.Data.DataColumnChangeEventArgs)
            Try
                If (e.Row.GetColumnError(e.Column) <> CType(Nothing,String)) Then
                    e.Row.SetColumnError(e.Column, Nothing)
                End If
                
            Catch ex As Exception
                PELTALIN.ErrorModule.ExceptionHandling.LogExceptionInFunction(ex, False)
            End Try
        End Sub
        
        Private Sub MasterSpecies_SymbolValidation(ByVal sender As Object, ByVal e As Global.System.Data.DataColumnChangeEventArgs)
            Try
                If (e.Row.GetColumnError(e.Column) <> CType(Nothing,String)) Then
                    e.Row.SetColumnError(e.Column, Nothing)
                End If
                
            Catch ex As Exception
                PELTALIN.ErrorModule.ExceptionHandling.LogExceptionInFunction(ex, False)
            End Try
        End Sub
        
        Private Sub MasterSpecies_DefaultLifeFormGUIDValidation(ByVal sender As Object, ByVal e As Global.System.Data.DataColumnChangeEventArgs)
            Try
                If (e.Row.GetColumnError(e.Column) <> CType(Nothing,String)) Then
                    e.Row.SetColumnError(e.Column, Nothing)
                End If
                
            Catch ex As Exception
                PELTALIN.ErrorModule.ExceptionHandling.LogExceptionInFunction(ex, False)
            End Try
        End Sub
        
        Private Sub MasterSpecies_ScientificNameValidation(ByVal sender As Object, ByVal e As Global.System.Data.DataColumnChangeEventArgs)
            Try
                If (e.Row.GetColumnError(e.Column) <> CType(Nothing,String)) Then
                    e.Row.SetColumnError(e.Column, Nothing)
                End If
                
            Catch ex As Exception
                PELTALIN.ErrorModule.ExceptionHandling.LogExceptionInFunction(ex, False)
            End Try
        End Sub
        
        Private Sub MasterSpecies_CommonNameValidation(ByVal sender As Object, ByVal e As Global.System.Data.DataColumnChangeEventArgs)
            Try
                If (e.Row.GetColumnError(e.Column) <> CType(Nothing,String)) Then
                    e.Row.SetColumnError(e.Column, Nothing)
                End If
                
            Catch ex As Exception
                PELTALIN.ErrorModule.ExceptionHandling.LogExceptionInFunction(ex, False)
            End Try
        End Sub
        
        Private Sub MasterSpecies_ITIS_TSNValidation(ByVal sender As Object, ByVal e As Global.System.Data.DataColumnChangeEventArgs)
            Try
                If (e.Row.GetColumnError(e.Column) <> CType(Nothing,String)) Then
                    e.Row.SetColumnError(e.Column, Nothing)
                End If
                
            Catch ex As Exception
                PELTALIN.ErrorModule.ExceptionHandling.LogExceptionInFunction(ex, False)
            End Try
        End Sub
        
        Private Sub MasterSpecies_GenusValidation(ByVal sender As Object, ByVal e As Global.System.Data.DataColumnChangeEventArgs)
            Try
                If (e.Row.GetColumnError(e.Column) <> CType(Nothing,String)) Then
                    e.Row.SetColumnError(e.Column, Nothing)
                End If
                
            Catch ex As Exception
                PELTALIN.ErrorModule.ExceptionHandling.LogExceptionInFunction(ex, False)
            End Try
        End Sub
        
        Private Sub MasterSpecies_FamilyValidation(ByVal sender As Object, ByVal e As Global.System.Data.DataColumnChangeEventArgs)
            Try
                If (e.Row.GetColumnError(e.Column) <> CType(Nothing,String)) Then
                    e.Row.SetColumnError(e.Column, Nothing)
                End If
                
            Catch ex As Exception
                PELTALIN.ErrorModule.ExceptionHandling.LogExceptionInFunction(ex, False)
            End Try
        End Sub
        
        Private Sub MasterSpecies_LifeForm1GUIDValidation(ByVal sender As Object, ByVal e As Global.System.Data.DataColumnChangeEventArgs)
            Try
                If (e.Row.GetColumnError(e.Column) <> CType(Nothing,String)) Then
                    e.Row.SetColumnError(e.Column, Nothing)
                End If
                
            Catch ex As Exception
                PELTALIN.ErrorModule.ExceptionHandling.LogExceptionInFunction(ex, False)
            End Try
        End Sub
        
        Private Sub MasterSpecies_LifeForm2GUIDValidation(ByVal sender As Object, ByVal e As Global.System.Data.DataColumnChangeEventArgs)
            Try
                If (e.Row.GetColumnError(e.Column) <> CType(Nothing,String)) Then
                    e.Row.SetColumnError(e.Column, Nothing)
                End If
                
            Catch ex As Exception
                PELTALIN.ErrorModule.ExceptionHandling.LogExceptionInFunction(ex, False)
            End Try
        End Sub
        
        Private Sub MasterSpecies_LifeForm3GUIDValidation(ByVal sender As Object, ByVal e As Global.System.Data.DataColumnChangeEventArgs)
            Try
                If (e.Row.GetColumnError(e.Column) <> CType(Nothing,String)) Then
                    e.Row.SetColumnError(e.Column, Nothing)
                End If
                
            Catch ex As Exception
                PELTALIN.ErrorModule.ExceptionHandling.LogExceptionInFunction(ex, False)
            End Try
        End Sub
        
        Private Sub MasterSpecies_NotBiologicalValidation(ByVal sender As Object, ByVal e As Global.System.Data.DataColumnChangeEventArgs)
            Try
                If (e.Row.GetColumnError(e.Column) <> CType(Nothing,String)) Then
                    e.Row.SetColumnError(e.Column, Nothing)
                End If
                
            Catch ex As Exception
                PELTALIN.ErrorModule.ExceptionHandling.LogExceptionInFunction(ex, False)
            End Try
        End Sub
        
        Private Sub MasterSpecies_NativityValidation(ByVal sender As Object, ByVal e As Global.System.Data.DataColumnChangeEventArgs)
            Try
                If (e.Row.GetColumnError(e.Column) <> CType(Nothing,String)) Then
                    e.Row.SetColumnError(e.Column, Nothing)
                End If
                
            Catch ex As Exception
                PELTALIN.ErrorModule.ExceptionHandling.LogExceptionInFunction(ex, False)
            End Try
        End Sub
        
        Private Sub MasterSpecies_LifecycleValidation(ByVal sender As Object, ByVal e As Global.System.Data.DataColumnChangeEventArgs)
            Try
                If (e.Row.GetColumnError(e.Column) <> CType(Nothing,String)) Then
                    e.Row.SetColumnError(e.Column, Nothing)
                End If
                
            Catch ex As Exception
                PELTALIN.ErrorModule.ExceptionHandling.LogExceptionInFunction(ex, False)
            End Try
        End Sub
        
        Private Sub MasterSpecies_PreferredNameValidation(ByVal sender As Object, ByVal e As Global.System.Data.DataColumnChangeEventArgs)
            Try
                If (e.Row.GetColumnError(e.Column) <> CType(Nothing,String)) Then
                    e.Row.SetColumnError(e.Column, Nothing)
                End If
                
            Catch ex As Exception
                PELTALIN.ErrorModule.ExceptionHandling.LogExceptionInFunction(ex, False)
            End Try
        End Sub
    End Class
    
End Class
End Namespace
