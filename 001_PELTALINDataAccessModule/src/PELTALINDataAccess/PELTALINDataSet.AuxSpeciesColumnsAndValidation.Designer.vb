Option Strict Off
Option Explicit On

Namespace PELTALINDataAccess
Partial Public Class PELTALINDataSet
    Inherits Global.System.Data.DataSet
    
    Partial Public Class DataGridViewSettingsDataTable
        Inherits Global.System.Data.TypedTableBase(Of DataGridViewSettingsRow)
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Shared Function GetTypedTableSchema(ByVal xs As Global.System.Xml.Schema.XmlSchemaSet) As Global.System.Xml.Schema.XmlSchemaComplexType
            Dim type As Global.System.Xml.Schema.XmlSchemaComplexType = New Global.System.Xml.Schema.XmlSchemaComplexType
            Dim sequence As Global.System.Xml.Schema.XmlSchemaSequence = New Global.System.Xml.Schema.XmlSchemaSequence
            Dim ds As PELTALINDataSet = New PELTALINDataSet
            Dim any1 As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny
            any1.Namespace = "http://www.w3.org/2001/XMLSchema"
            any1.MinOccurs = New Decimal(0)
            any1.MaxOccurs = Decimal.MaxValue
            any1.ProcessContents = Global.System.Xml.Schema.XmlSchemaContentProcessing.Lax
            sequence.Items.Add(any1)
            Dim any2 As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny
            any2.Namespace = "urn:schemas-microsoft-com:xml-diffgram-v1"
            any2.MinOccurs = New Decimal(1)
            any2.ProcessContents = Global.System.Xml.Schema.XmlSchemaContentProcessing.Lax
            sequence.Items.Add(any2)
            Dim attribute1 As Global.System.Xml.Schema.XmlSchemaAttribute = New Global.System.Xml.Schema.XmlSchemaAttribute
            attribute1.Name = "namespace"
            attribute1.FixedValue = ds.Namespace
            type.Attributes.Add(attribute1)
            Dim attribute2 As Global.System.Xml.Schema.XmlSchemaAttribute = New Global.System.Xml.Schema.XmlSchemaAttribute
            attribute2.Name = "tableTypeName"
            attribute2.FixedValue = "DataGridViewSettingsDataTable"
            type.Attributes.Add(attribute2)
            type.Particle = sequence
            Dim dsSchema As Global.System.Xml.Schema.XmlSchema = ds.GetSchemaSerializable
            If xs.Contains(dsSchema.TargetNamespace) Then
                Dim s1 As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream
                Dim s2 As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream
                Try 
                    Dim schema As Global.System.Xml.Schema.XmlSchema = Nothing
                    dsSchema.Write(s1)
                    Dim schemas As Global.System.Collections.IEnumerator = xs.Schemas(dsSchema.TargetNamespace).GetEnumerator
                    Do While schemas.MoveNext
                        schema = CType(schemas.Current,Global.System.Xml.Schema.XmlSchema)
                        s2.SetLength(0)
                        schema.Write(s2)
                        If (s1.Length = s2.Length) Then
                            s1.Position = 0
                            s2.Position = 0
                            
                            Do While ((s1.Position <> s1.Length)  _
                                        AndAlso (s1.ReadByte = s2.ReadByte))
                                
                                
                            Loop
                            If (s1.Position = s1.Length) Then
                                Return type
                            End If
                        End If
                        
                    Loop
                Finally
                    If (Not (s1) Is Nothing) Then
                        s1.Close
                    End If
                    If (Not (s2) Is Nothing) Then
                        s2.Close
                    End If
                End Try
            End If
            xs.Add(dsSchema)
            Return type
        End Function
    End Class
    
    '''<summary>
    '''Represents the strongly named DataTable class.
    '''</summary>
    <Global.System.Serializable(),  _
     Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedTableSchema")>  _
    Partial Public Class AuxSpeciesDataTable
        Inherits Global.System.Data.TypedTableBase(Of AuxSpeciesRow)
        
        Private columnAuxSpecies_GUID As Global.System.Data.DataColumn
        
        Private columnAuxSpecies_RegistrationUnitGUID As Global.System.Data.DataColumn
        
        Private columnAuxSpecies_DefaultLifeFormGUID As Global.System.Data.DataColumn
        
        Private columnAuxSpecies_Symbol As Global.System.Data.DataColumn
        
        Private columnAuxSpecies_ScientificName As Global.System.Data.DataColumn
        
        Private columnAuxSpecies_ITIS_TSN As Global.System.Data.DataColumn
        
        Private columnAuxSpecies_Family As Global.System.Data.DataColumn
        
        Private columnAuxSpecies_Genus As Global.System.Data.DataColumn
        
        Private columnAuxSpecies_IsUnknown As Global.System.Data.DataColumn
        
        Private columnAuxSpecies_IsUnlisted As Global.System.Data.DataColumn
        
        Private columnAuxSpecies_NotBiological As Global.System.Data.DataColumn
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub New()
            MyBase.New
            Me.TableName = "AuxSpecies"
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
        Public ReadOnly Property AuxSpecies_GUIDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnAuxSpecies_GUID
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property AuxSpecies_RegistrationUnitGUIDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnAuxSpecies_RegistrationUnitGUID
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property AuxSpecies_DefaultLifeFormGUIDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnAuxSpecies_DefaultLifeFormGUID
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property AuxSpecies_SymbolColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnAuxSpecies_Symbol
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property AuxSpecies_ScientificNameColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnAuxSpecies_ScientificName
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property AuxSpecies_ITIS_TSNColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnAuxSpecies_ITIS_TSN
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property AuxSpecies_FamilyColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnAuxSpecies_Family
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property AuxSpecies_GenusColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnAuxSpecies_Genus
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property AuxSpecies_IsUnknownColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnAuxSpecies_IsUnknown
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property AuxSpecies_IsUnlistedColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnAuxSpecies_IsUnlisted
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property AuxSpecies_NotBiologicalColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnAuxSpecies_NotBiological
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
        Default Public ReadOnly Property Item(ByVal index As Integer) As AuxSpeciesRow
            Get
                Return CType(Me.Rows(index),AuxSpeciesRow)
            End Get
        End Property
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event AuxSpeciesRowChanging As AuxSpeciesRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event AuxSpeciesRowChanged As AuxSpeciesRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event AuxSpeciesRowDeleting As AuxSpeciesRowChangeEventHandler
        
        Private Sub AuxSpeciesDataTable_ColumnChanging(ByVal sender As System.Object, ByVal e As System.Data.DataColumnChangeEventArgs) Handles Me.ColumnChanging
            Try
                Select Case e.Column.ColumnName
                    Case Me.AuxSpecies_GUIDColumn.ColumnName
                        AuxSpecies_GUIDValidation(sender, e)
                    Case Me.AuxSpecies_RegistrationUnitGUIDColumn.ColumnName
                        AuxSpecies_RegistrationUnitGUIDValidation(sender, e)
                    Case Me.AuxSpecies_DefaultLifeFormGUIDColumn.ColumnName
                        AuxSpecies_DefaultLifeFormGUIDValidation(sender, e)
                    Case Me.AuxSpecies_SymbolColumn.ColumnName
                        AuxSpecies_SymbolValidation(sender, e)
                    Case Me.AuxSpecies_ScientificNameColumn.ColumnName
                        AuxSpecies_ScientificNameValidation(sender, e)
                    Case Me.AuxSpecies_ITIS_TSNColumn.ColumnName
                        AuxSpecies_ITIS_TSNValidation(sender, e)
                    Case Me.AuxSpecies_FamilyColumn.ColumnName
                        AuxSpecies_FamilyValidation(sender, e)
                    Case Me.AuxSpecies_GenusColumn.ColumnName
                        AuxSpecies_GenusValidation(sender, e)
                    Case Me.AuxSpecies_IsUnknownColumn.ColumnName
                        AuxSpecies_IsUnknownValidation(sender, e)
                    Case Me.AuxSpecies_IsUnlistedColumn.ColumnName
                        AuxSpecies_IsUnlistedValidation(sender, e)
                    Case Me.AuxSpecies_NotBiologicalColumn.ColumnName
                        AuxSpecies_NotBiologicalValidation(sender, e)
                End Select
            Catch ex As Exception
                ErrorModule.ExceptionHandling.LogExceptionInHandler(ex, False)
            End Try
        End Sub

        Private Sub AuxSpeciesDataTable_AuxSpeciesRowChanged(ByVal sender As System.Object, ByVal e As AuxSpeciesRowChangeEvent) Handles Me.AuxSpeciesRowChanged
            Try
                If Not Me.IsInitialized Then Return

                If (e.Action <> DataRowAction.Rollback AndAlso e.Row.RowState <> DataRowState.Deleted AndAlso e.Row.RowState <> DataRowState.Detached) Then
                    For Each column As DataColumn In e.Row.Table.Columns
                        AuxSpeciesDataTable_ColumnChanging(sender, New System.Data.DataColumnChangeEventArgs(e.Row, column, e.Row(column)))
                    Next
                End If
            Catch ex As Exception
                ErrorModule.ExceptionHandling.LogExceptionInHandler(ex, False)
            End Try
        End Sub

        Private Sub AuxSpecies_GUIDValidation(ByVal sender As System.Object, ByVal e As System.Data.DataColumnChangeEventArgs)
            Try
                If e.Row.GetColumnError(e.Column) <> Nothing Then
                    e.Row.SetColumnError(e.Column, Nothing)
                End If

            Catch ex As Exception
                ErrorModule.ExceptionHandling.LogExceptionInFunction(ex, False)
            End Try
        End Sub

        Private Sub AuxSpecies_RegistrationUnitGUIDValidation(ByVal sender As System.Object, ByVal e As System.Data.DataColumnChangeEventArgs)
            Try
                If e.Row.GetColumnError(e.Column) <> Nothing Then
                    e.Row.SetColumnError(e.Column, Nothing)
                End If

            Catch ex As Exception
                ErrorModule.ExceptionHandling.LogExceptionInFunction(ex, False)
            End Try
        End Sub

        Private Sub AuxSpecies_DefaultLifeFormGUIDValidation(ByVal sender As System.Object, ByVal e As System.Data.DataColumnChangeEventArgs)
            Try
                If e.Row.GetColumnError(e.Column) <> Nothing Then
                    e.Row.SetColumnError(e.Column, Nothing)
                End If

            Catch ex As Exception
                ErrorModule.ExceptionHandling.LogExceptionInFunction(ex, False)
            End Try
        End Sub

        Private Sub AuxSpecies_SymbolValidation(ByVal sender As System.Object, ByVal e As System.Data.DataColumnChangeEventArgs)
            Try
                If e.Row.GetColumnError(e.Column) <> Nothing Then
                    e.Row.SetColumnError(e.Column, Nothing)
                End If

            Catch ex As Exception
                ErrorModule.ExceptionHandling.LogExceptionInFunction(ex, False)
            End Try
        End Sub

        Private Sub AuxSpecies_ScientificNameValidation(ByVal sender As System.Object, ByVal e As System.Data.DataColumnChangeEventArgs)
            Try
                If e.Row.GetColumnError(e.Column) <> Nothing Then
                    e.Row.SetColumnError(e.Column, Nothing)
                End If

            Catch ex As Exception
                ErrorModule.ExceptionHandling.LogExceptionInFunction(ex, False)
            End Try
        End Sub

        Private Sub AuxSpecies_ITIS_TSNValidation(ByVal sender As System.Object, ByVal e As System.Data.DataColumnChangeEventArgs)
            Try
                If e.Row.GetColumnError(e.Column) <> Nothing Then
                    e.Row.SetColumnError(e.Column, Nothing)
                End If

            Catch ex As Exception
                ErrorModule.ExceptionHandling.LogExceptionInFunction(ex, False)
            End Try
        End Sub

        Private Sub AuxSpecies_FamilyValidation(ByVal sender As System.Object, ByVal e As System.Data.DataColumnChangeEventArgs)
            Try
                If e.Row.GetColumnError(e.Column) <> Nothing Then
                    e.Row.SetColumnError(e.Column, Nothing)
                End If

            Catch ex As Exception
                ErrorModule.ExceptionHandling.LogExceptionInFunction(ex, False)
            End Try
        End Sub

        Private Sub AuxSpecies_GenusValidation(ByVal sender As System.Object, ByVal e As System.Data.DataColumnChangeEventArgs)
            Try
                If e.Row.GetColumnError(e.Column) <> Nothing Then
                    e.Row.SetColumnError(e.Column, Nothing)
                End If

            Catch ex As Exception
                ErrorModule.ExceptionHandling.LogExceptionInFunction(ex, False)
            End Try
        End Sub

        Private Sub AuxSpecies_IsUnknownValidation(ByVal sender As System.Object, ByVal e As System.Data.DataColumnChangeEventArgs)
            Try
                If e.Row.GetColumnError(e.Column) <> Nothing Then
                    e.Row.SetColumnError(e.Column, Nothing)
                End If

            Catch ex As Exception
                ErrorModule.ExceptionHandling.LogExceptionInFunction(ex, False)
            End Try
        End Sub

        Private Sub AuxSpecies_IsUnlistedValidation(ByVal sender As System.Object, ByVal e As System.Data.DataColumnChangeEventArgs)
            Try
                If e.Row.GetColumnError(e.Column) <> Nothing Then
                    e.Row.SetColumnError(e.Column, Nothing)
                End If

            Catch ex As Exception
                ErrorModule.ExceptionHandling.LogExceptionInFunction(ex, False)
            End Try
        End Sub

        Private Sub AuxSpecies_NotBiologicalValidation(ByVal sender As System.Object, ByVal e As System.Data.DataColumnChangeEventArgs)
            Try
                If e.Row.GetColumnError(e.Column) <> Nothing Then
                    e.Row.SetColumnError(e.Column, Nothing)
                End If

            Catch ex As Exception
                ErrorModule.ExceptionHandling.LogExceptionInFunction(ex, False)
            End Try
        End Sub
        
    End Class
    
End Class
End Namespace
