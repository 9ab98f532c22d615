Option Strict Off
Option Explicit On

Namespace PELTALINDataAccess
Partial Public Class PELTALINDataSet
    Inherits Global.System.Data.DataSet
    
    Partial Public Class MasterSpecies_LastModifiedDataTable
        Inherits Global.System.Data.TypedTableBase(Of MasterSpecies_LastModifiedRow)
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Private Sub InitClass()
            Me.columnmodify_date = New Global.System.Data.DataColumn("modify_date", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnmodify_date)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function NewMasterSpecies_LastModifiedRow() As MasterSpecies_LastModifiedRow
            Return CType(Me.NewRow,MasterSpecies_LastModifiedRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New MasterSpecies_LastModifiedRow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(MasterSpecies_LastModifiedRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            If (Not (Me.MasterSpecies_LastModifiedRowChangedEvent) Is Nothing) Then
                RaiseEvent MasterSpecies_LastModifiedRowChanged(Me, New MasterSpecies_LastModifiedRowChangeEvent(CType(e.Row,MasterSpecies_LastModifiedRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            If (Not (Me.MasterSpecies_LastModifiedRowChangingEvent) Is Nothing) Then
                RaiseEvent MasterSpecies_LastModifiedRowChanging(Me, New MasterSpecies_LastModifiedRowChangeEvent(CType(e.Row,MasterSpecies_LastModifiedRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            If (Not (Me.MasterSpecies_LastModifiedRowDeletedEvent) Is Nothing) Then
                RaiseEvent MasterSpecies_LastModifiedRowDeleted(Me, New MasterSpecies_LastModifiedRowChangeEvent(CType(e.Row,MasterSpecies_LastModifiedRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            If (Not (Me.MasterSpecies_LastModifiedRowDeletingEvent) Is Nothing) Then
                RaiseEvent MasterSpecies_LastModifiedRowDeleting(Me, New MasterSpecies_LastModifiedRowChangeEvent(CType(e.Row,MasterSpecies_LastModifiedRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub RemoveMasterSpecies_LastModifiedRow(ByVal row As MasterSpecies_LastModifiedRow)
            Me.Rows.Remove(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Shared Function GetTypedTableSchema(ByVal xs As Global.System.Xml.Schema.XmlSchemaSet) As Global.System.Xml.Schema.XmlSchemaComplexType
            Dim type As Global.System.Xml.Schema.XmlSchemaComplexType = New Global.System.Xml.Schema.XmlSchemaComplexType()
            Dim sequence As Global.System.Xml.Schema.XmlSchemaSequence = New Global.System.Xml.Schema.XmlSchemaSequence()
            Dim ds As PELTALINDataSet = New PELTALINDataSet()
            Dim any1 As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny()
            any1.Namespace = "http://www.w3.org/2001/XMLSchema"
            any1.MinOccurs = New Decimal(0)
            any1.MaxOccurs = Decimal.MaxValue
            any1.ProcessContents = Global.System.Xml.Schema.XmlSchemaContentProcessing.Lax
            sequence.Items.Add(any1)
            Dim any2 As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny()
            any2.Namespace = "urn:schemas-microsoft-com:xml-diffgram-v1"
            any2.MinOccurs = New Decimal(1)
            any2.ProcessContents = Global.System.Xml.Schema.XmlSchemaContentProcessing.Lax
            sequence.Items.Add(any2)
            Dim attribute1 As Global.System.Xml.Schema.XmlSchemaAttribute = New Global.System.Xml.Schema.XmlSchemaAttribute()
            attribute1.Name = "namespace"
            attribute1.FixedValue = ds.Namespace
            type.Attributes.Add(attribute1)
            Dim attribute2 As Global.System.Xml.Schema.XmlSchemaAttribute = New Global.System.Xml.Schema.XmlSchemaAttribute()
            attribute2.Name = "tableTypeName"
            attribute2.FixedValue = "MasterSpecies_LastModifiedDataTable"
            type.Attributes.Add(attribute2)
            type.Particle = sequence
            Dim dsSchema As Global.System.Xml.Schema.XmlSchema = ds.GetSchemaSerializable
            If xs.Contains(dsSchema.TargetNamespace) Then
                Dim s1 As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream()
                Dim s2 As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream()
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
        Public Property AuxSpecies_GUID() As Global.System.Guid
            Get
                Return CType(Me(Me.tableAuxSpecies.AuxSpecies_GUIDColumn),Global.System.Guid)
            End Get
            Set
                Me(Me.tableAuxSpecies.AuxSpecies_GUIDColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property AuxSpecies_RegistrationUnitGUID() As Global.System.Guid
            Get
                Return CType(Me(Me.tableAuxSpecies.AuxSpecies_RegistrationUnitGUIDColumn),Global.System.Guid)
            End Get
            Set
                Me(Me.tableAuxSpecies.AuxSpecies_RegistrationUnitGUIDColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property AuxSpecies_DefaultLifeFormGUID() As Global.System.Guid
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
                    Throw New Global.System.Data.StrongTypingException("The value for column 'AuxSpecies_ScientificName' in table 'AuxSpecies' is DBNu"& _ 
                            "ll.", e)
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
    Partial Public Class SpeciesPickListRow
        Inherits Global.System.Data.DataRow
        
        Private tableSpeciesPickList As SpeciesPickListDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableSpeciesPickList = CType(Me.Table,SpeciesPickListDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property SpeciesPickList_GUID() As Global.System.Guid
            Get
                Return CType(Me(Me.tableSpeciesPickList.SpeciesPickList_GUIDColumn),Global.System.Guid)
            End Get
            Set
                Me(Me.tableSpeciesPickList.SpeciesPickList_GUIDColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property SpeciesPickList_Name() As String
            Get
                Return CType(Me(Me.tableSpeciesPickList.SpeciesPickList_NameColumn),String)
            End Get
            Set
                Me(Me.tableSpeciesPickList.SpeciesPickList_NameColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property SpeciesPickList_Describe() As String
            Get
                Try 
                    Return CType(Me(Me.tableSpeciesPickList.SpeciesPickList_DescribeColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'SpeciesPickList_Describe' in table 'SpeciesPickList' is DB"& _ 
                            "Null.", e)
                End Try
            End Get
            Set
                Me(Me.tableSpeciesPickList.SpeciesPickList_DescribeColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property SpeciesPickList_UV1() As String
            Get
                Try 
                    Return CType(Me(Me.tableSpeciesPickList.SpeciesPickList_UV1Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'SpeciesPickList_UV1' in table 'SpeciesPickList' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSpeciesPickList.SpeciesPickList_UV1Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property SpeciesPickList_UV2() As String
            Get
                Try 
                    Return CType(Me(Me.tableSpeciesPickList.SpeciesPickList_UV2Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'SpeciesPickList_UV2' in table 'SpeciesPickList' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSpeciesPickList.SpeciesPickList_UV2Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property SpeciesPickList_UV3() As String
            Get
                Try 
                    Return CType(Me(Me.tableSpeciesPickList.SpeciesPickList_UV3Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'SpeciesPickList_UV3' in table 'SpeciesPickList' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSpeciesPickList.SpeciesPickList_UV3Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property SpeciesPickList_RegistrationUnitGUID() As Global.System.Guid
            Get
                Return CType(Me(Me.tableSpeciesPickList.SpeciesPickList_RegistrationUnitGUIDColumn),Global.System.Guid)
            End Get
            Set
                Me(Me.tableSpeciesPickList.SpeciesPickList_RegistrationUnitGUIDColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property RegistrationUnitRow() As RegistrationUnitRow
            Get
                Return CType(Me.GetParentRow(Me.Table.ParentRelations("RegistrationUnit_SpeciesPickList_FK")),RegistrationUnitRow)
            End Get
            Set
                Me.SetParentRow(value, Me.Table.ParentRelations("RegistrationUnit_SpeciesPickList_FK"))
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsSpeciesPickList_DescribeNull() As Boolean
            Return Me.IsNull(Me.tableSpeciesPickList.SpeciesPickList_DescribeColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetSpeciesPickList_DescribeNull()
            Me(Me.tableSpeciesPickList.SpeciesPickList_DescribeColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsSpeciesPickList_UV1Null() As Boolean
            Return Me.IsNull(Me.tableSpeciesPickList.SpeciesPickList_UV1Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetSpeciesPickList_UV1Null()
            Me(Me.tableSpeciesPickList.SpeciesPickList_UV1Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsSpeciesPickList_UV2Null() As Boolean
            Return Me.IsNull(Me.tableSpeciesPickList.SpeciesPickList_UV2Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetSpeciesPickList_UV2Null()
            Me(Me.tableSpeciesPickList.SpeciesPickList_UV2Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsSpeciesPickList_UV3Null() As Boolean
            Return Me.IsNull(Me.tableSpeciesPickList.SpeciesPickList_UV3Column)
        End Function
        
    End Class
    
End Class
End Namespace
