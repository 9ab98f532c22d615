Option Strict Off
Option Explicit On

Partial Public Class PELTALINExportImport
    Inherits Global.System.Data.DataSet
    
    Partial Public Class ProjectUnitDataTable
        Inherits Global.System.Data.TypedTableBase(Of ProjectUnitRow)
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Private Sub InitClass()
            Me.columnProjectUnit_GUID = New Global.System.Data.DataColumn("ProjectUnit_GUID", GetType(Global.System.Guid), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnProjectUnit_GUID)
            Me.columnProjectUnit_RegistrationUnitGUID = New Global.System.Data.DataColumn("ProjectUnit_RegistrationUnitGUID", GetType(Global.System.Guid), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnProjectUnit_RegistrationUnitGUID)
            Me.columnProjectUnit_Name = New Global.System.Data.DataColumn("ProjectUnit_Name", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnProjectUnit_Name)
            Me.columnProjectUnit_Agency = New Global.System.Data.DataColumn("ProjectUnit_Agency", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnProjectUnit_Agency)
            Me.columnProjectUnit_Area = New Global.System.Data.DataColumn("ProjectUnit_Area", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnProjectUnit_Area)
            Me.columnProjectUnit_DateIn = New Global.System.Data.DataColumn("ProjectUnit_DateIn", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnProjectUnit_DateIn)
            Me.columnProjectUnit_DateOut = New Global.System.Data.DataColumn("ProjectUnit_DateOut", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnProjectUnit_DateOut)
            Me.columnProjectUnit_Grid = New Global.System.Data.DataColumn("ProjectUnit_Grid", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnProjectUnit_Grid)
            Me.columnProjectUnit_Objective = New Global.System.Data.DataColumn("ProjectUnit_Objective", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnProjectUnit_Objective)
            Me.columnProjectUnit_Description = New Global.System.Data.DataColumn("ProjectUnit_Description", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnProjectUnit_Description)
            Me.columnProjectUnit_CreateCode = New Global.System.Data.DataColumn("ProjectUnit_CreateCode", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnProjectUnit_CreateCode)
            Me.columnProjectUnit_Comment = New Global.System.Data.DataColumn("ProjectUnit_Comment", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnProjectUnit_Comment)
            Me.columnProjectUnit_UV1 = New Global.System.Data.DataColumn("ProjectUnit_UV1", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnProjectUnit_UV1)
            Me.columnProjectUnit_UV2 = New Global.System.Data.DataColumn("ProjectUnit_UV2", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnProjectUnit_UV2)
            Me.columnProjectUnit_UV3 = New Global.System.Data.DataColumn("ProjectUnit_UV3", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnProjectUnit_UV3)
            Me.columnProjectUnit_Original_GUID = New Global.System.Data.DataColumn("ProjectUnit_Original_GUID", GetType(Global.System.Guid), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnProjectUnit_Original_GUID)
            Me.columnProjectUnit_AreaUnits = New Global.System.Data.DataColumn("ProjectUnit_AreaUnits", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnProjectUnit_AreaUnits)
            Me.columnProjectUnit_CreatedBy = New Global.System.Data.DataColumn("ProjectUnit_CreatedBy", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnProjectUnit_CreatedBy)
            Me.columnProjectUnit_CreatedDate = New Global.System.Data.DataColumn("ProjectUnit_CreatedDate", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnProjectUnit_CreatedDate)
            Me.columnProjectUnit_ModifiedBy = New Global.System.Data.DataColumn("ProjectUnit_ModifiedBy", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnProjectUnit_ModifiedBy)
            Me.columnProjectUnit_ModifiedDate = New Global.System.Data.DataColumn("ProjectUnit_ModifiedDate", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnProjectUnit_ModifiedDate)
            Me.Constraints.Add(New Global.System.Data.UniqueConstraint("Constraint1", New Global.System.Data.DataColumn() {Me.columnProjectUnit_GUID}, true))
            Me.columnProjectUnit_GUID.AllowDBNull = false
            Me.columnProjectUnit_GUID.Unique = true
            Me.columnProjectUnit_RegistrationUnitGUID.AllowDBNull = false
            Me.columnProjectUnit_Name.AllowDBNull = false
            Me.columnProjectUnit_Name.MaxLength = 50
            Me.columnProjectUnit_Agency.MaxLength = 50
            Me.columnProjectUnit_Grid.MaxLength = 255
            Me.columnProjectUnit_Objective.MaxLength = 1073741823
            Me.columnProjectUnit_Description.MaxLength = 1073741823
            Me.columnProjectUnit_CreateCode.MaxLength = 1073741823
            Me.columnProjectUnit_Comment.MaxLength = 1073741823
            Me.columnProjectUnit_UV1.MaxLength = 255
            Me.columnProjectUnit_UV2.MaxLength = 255
            Me.columnProjectUnit_UV3.MaxLength = 255
            Me.columnProjectUnit_AreaUnits.MaxLength = 50
            Me.columnProjectUnit_CreatedBy.MaxLength = 512
            Me.columnProjectUnit_ModifiedBy.MaxLength = 512
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function NewProjectUnitRow() As ProjectUnitRow
            Return CType(Me.NewRow,ProjectUnitRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New ProjectUnitRow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(ProjectUnitRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            If (Not (Me.ProjectUnitRowChangedEvent) Is Nothing) Then
                RaiseEvent ProjectUnitRowChanged(Me, New ProjectUnitRowChangeEvent(CType(e.Row,ProjectUnitRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            If (Not (Me.ProjectUnitRowChangingEvent) Is Nothing) Then
                RaiseEvent ProjectUnitRowChanging(Me, New ProjectUnitRowChangeEvent(CType(e.Row,ProjectUnitRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            If (Not (Me.ProjectUnitRowDeletedEvent) Is Nothing) Then
                RaiseEvent ProjectUnitRowDeleted(Me, New ProjectUnitRowChangeEvent(CType(e.Row,ProjectUnitRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            If (Not (Me.ProjectUnitRowDeletingEvent) Is Nothing) Then
                RaiseEvent ProjectUnitRowDeleting(Me, New ProjectUnitRowChangeEvent(CType(e.Row,ProjectUnitRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub RemoveProjectUnitRow(ByVal row As ProjectUnitRow)
            Me.Rows.Remove(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Shared Function GetTypedTableSchema(ByVal xs As Global.System.Xml.Schema.XmlSchemaSet) As Global.System.Xml.Schema.XmlSchemaComplexType
            Dim type As Global.System.Xml.Schema.XmlSchemaComplexType = New Global.System.Xml.Schema.XmlSchemaComplexType()
            Dim sequence As Global.System.Xml.Schema.XmlSchemaSequence = New Global.System.Xml.Schema.XmlSchemaSequence()
            Dim ds As PELTALINExportImport = New PELTALINExportImport()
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
            attribute2.FixedValue = "ProjectUnitDataTable"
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
    '''Represents the strongly named DataTable class.
    '''</summary>
    <Global.System.Serializable(),  _
     Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedTableSchema")>  _
    Partial Public Class LocalSpeciesDataTable
        Inherits Global.System.Data.TypedTableBase(Of LocalSpeciesRow)
        
        Private columnLocalSpecies_GUID As Global.System.Data.DataColumn
        
        Private columnLocalSpecies_RegistrationUnitGUID As Global.System.Data.DataColumn
        
        Private columnLocalSpecies_MasterSpeciesGUID As Global.System.Data.DataColumn
        
        Private columnLocalSpecies_AuxSpeciesGUID As Global.System.Data.DataColumn
        
        Private columnLocalSpecies_Symbol As Global.System.Data.DataColumn
        
        Private columnLocalSpecies_Description As Global.System.Data.DataColumn
        
        Private columnLocalSpecies_PreferedLifeForm_GUID As Global.System.Data.DataColumn
        
        Private columnLocalSpecies_CommonName As Global.System.Data.DataColumn
        
        Private columnLocalSpecies_LifeCycle As Global.System.Data.DataColumn
        
        Private columnLocalSpecies_UserAdded As Global.System.Data.DataColumn
        
        Private columnLocalSpecies_Nativity As Global.System.Data.DataColumn
        
        Private columnLocalSpecies_Invasive As Global.System.Data.DataColumn
        
        Private columnLocalSpecies_Cultural As Global.System.Data.DataColumn
        
        Private columnLocalSpecies_Concern As Global.System.Data.DataColumn
        
        Private columnLocalSpecies_Retired As Global.System.Data.DataColumn
        
        Private columnLocalSpecies_Comment As Global.System.Data.DataColumn
        
        Private columnLocalSpecies_UV1 As Global.System.Data.DataColumn
        
        Private columnLocalSpecies_UV2 As Global.System.Data.DataColumn
        
        Private columnLocalSpecies_UV3 As Global.System.Data.DataColumn
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub New()
            MyBase.New
            Me.TableName = "LocalSpecies"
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
        Public ReadOnly Property LocalSpecies_GUIDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnLocalSpecies_GUID
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property LocalSpecies_RegistrationUnitGUIDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnLocalSpecies_RegistrationUnitGUID
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property LocalSpecies_MasterSpeciesGUIDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnLocalSpecies_MasterSpeciesGUID
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property LocalSpecies_AuxSpeciesGUIDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnLocalSpecies_AuxSpeciesGUID
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property LocalSpecies_SymbolColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnLocalSpecies_Symbol
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property LocalSpecies_DescriptionColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnLocalSpecies_Description
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property LocalSpecies_PreferedLifeForm_GUIDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnLocalSpecies_PreferedLifeForm_GUID
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property LocalSpecies_CommonNameColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnLocalSpecies_CommonName
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property LocalSpecies_LifeCycleColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnLocalSpecies_LifeCycle
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property LocalSpecies_UserAddedColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnLocalSpecies_UserAdded
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property LocalSpecies_NativityColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnLocalSpecies_Nativity
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property LocalSpecies_InvasiveColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnLocalSpecies_Invasive
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property LocalSpecies_CulturalColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnLocalSpecies_Cultural
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property LocalSpecies_ConcernColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnLocalSpecies_Concern
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property LocalSpecies_RetiredColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnLocalSpecies_Retired
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property LocalSpecies_CommentColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnLocalSpecies_Comment
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property LocalSpecies_UV1Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnLocalSpecies_UV1
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property LocalSpecies_UV2Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnLocalSpecies_UV2
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property LocalSpecies_UV3Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnLocalSpecies_UV3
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
        Public Default ReadOnly Property Item(ByVal index As Integer) As LocalSpeciesRow
            Get
                Return CType(Me.Rows(index),LocalSpeciesRow)
            End Get
        End Property
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event LocalSpeciesRowChanging As LocalSpeciesRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event LocalSpeciesRowChanged As LocalSpeciesRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event LocalSpeciesRowDeleting As LocalSpeciesRowChangeEventHandler
        
    End Class
    
End Class
