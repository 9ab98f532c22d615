Partial Public Class PELTALINExportImport
    Inherits Global.System.Data.DataSet
    
    Partial Public Class RegistrationUnitDataTable
        Inherits Global.System.Data.TypedTableBase(Of RegistrationUnitRow)
        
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
            attribute2.FixedValue = "RegistrationUnitDataTable"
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
                        schema = CType(schemas.Current, Global.System.Xml.Schema.XmlSchema)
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
    Partial Public Class ProjectUnitDataTable
        Inherits Global.System.Data.TypedTableBase(Of ProjectUnitRow)
        
        Private columnProjectUnit_GUID As Global.System.Data.DataColumn
        
        Private columnProjectUnit_RegistrationUnitGUID As Global.System.Data.DataColumn
        
        Private columnProjectUnit_Name As Global.System.Data.DataColumn
        
        Private columnProjectUnit_Agency As Global.System.Data.DataColumn
        
        Private columnProjectUnit_Area As Global.System.Data.DataColumn
        
        Private columnProjectUnit_DateIn As Global.System.Data.DataColumn
        
        Private columnProjectUnit_DateOut As Global.System.Data.DataColumn
        
        Private columnProjectUnit_Grid As Global.System.Data.DataColumn
        
        Private columnProjectUnit_Objective As Global.System.Data.DataColumn
        
        Private columnProjectUnit_Description As Global.System.Data.DataColumn
        
        Private columnProjectUnit_CreateCode As Global.System.Data.DataColumn
        
        Private columnProjectUnit_Comment As Global.System.Data.DataColumn
        
        Private columnProjectUnit_UV1 As Global.System.Data.DataColumn
        
        Private columnProjectUnit_UV2 As Global.System.Data.DataColumn
        
        Private columnProjectUnit_UV3 As Global.System.Data.DataColumn
        
        Private columnProjectUnit_Original_GUID As Global.System.Data.DataColumn
        
        Private columnProjectUnit_AreaUnits As Global.System.Data.DataColumn
        
        Private columnProjectUnit_CreatedBy As Global.System.Data.DataColumn
        
        Private columnProjectUnit_CreatedDate As Global.System.Data.DataColumn
        
        Private columnProjectUnit_ModifiedBy As Global.System.Data.DataColumn
        
        Private columnProjectUnit_ModifiedDate As Global.System.Data.DataColumn
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub New()
            MyBase.New
            Me.TableName = "ProjectUnit"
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
        Public ReadOnly Property ProjectUnit_GUIDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnProjectUnit_GUID
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property ProjectUnit_RegistrationUnitGUIDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnProjectUnit_RegistrationUnitGUID
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property ProjectUnit_NameColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnProjectUnit_Name
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property ProjectUnit_AgencyColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnProjectUnit_Agency
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property ProjectUnit_AreaColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnProjectUnit_Area
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property ProjectUnit_DateInColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnProjectUnit_DateIn
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property ProjectUnit_DateOutColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnProjectUnit_DateOut
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property ProjectUnit_GridColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnProjectUnit_Grid
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property ProjectUnit_ObjectiveColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnProjectUnit_Objective
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property ProjectUnit_DescriptionColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnProjectUnit_Description
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property ProjectUnit_CreateCodeColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnProjectUnit_CreateCode
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property ProjectUnit_CommentColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnProjectUnit_Comment
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property ProjectUnit_UV1Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnProjectUnit_UV1
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property ProjectUnit_UV2Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnProjectUnit_UV2
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property ProjectUnit_UV3Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnProjectUnit_UV3
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property ProjectUnit_Original_GUIDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnProjectUnit_Original_GUID
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property ProjectUnit_AreaUnitsColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnProjectUnit_AreaUnits
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property ProjectUnit_CreatedByColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnProjectUnit_CreatedBy
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property ProjectUnit_CreatedDateColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnProjectUnit_CreatedDate
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property ProjectUnit_ModifiedByColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnProjectUnit_ModifiedBy
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property ProjectUnit_ModifiedDateColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnProjectUnit_ModifiedDate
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
        Public Default ReadOnly Property Item(ByVal index As Integer) As ProjectUnitRow
            Get
                Return CType(Me.Rows(index),ProjectUnitRow)
            End Get
        End Property
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event ProjectUnitRowChanging As ProjectUnitRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event ProjectUnitRowChanged As ProjectUnitRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event ProjectUnitRowDeleting As ProjectUnitRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event ProjectUnitRowDeleted As ProjectUnitRowChangeEventHandler
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Overloads Sub AddProjectUnitRow(ByVal row As ProjectUnitRow)
            Me.Rows.Add(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Overloads Function AddProjectUnitRow( _
                    ByVal ProjectUnit_GUID As System.Guid,  _
                    ByVal parentRegistrationUnitRowByRegistrationUnit_ProjectUnit_FK As RegistrationUnitRow,  _
                    ByVal ProjectUnit_Name As String,  _
                    ByVal ProjectUnit_Agency As String,  _
                    ByVal ProjectUnit_Area As Double,  _
                    ByVal ProjectUnit_DateIn As Date,  _
                    ByVal ProjectUnit_DateOut As Date,  _
                    ByVal ProjectUnit_Grid As String,  _
                    ByVal ProjectUnit_Objective As String,  _
                    ByVal ProjectUnit_Description As String,  _
                    ByVal ProjectUnit_CreateCode As String,  _
                    ByVal ProjectUnit_Comment As String,  _
                    ByVal ProjectUnit_UV1 As String,  _
                    ByVal ProjectUnit_UV2 As String,  _
                    ByVal ProjectUnit_UV3 As String,  _
                    ByVal ProjectUnit_Original_GUID As System.Guid,  _
                    ByVal ProjectUnit_AreaUnits As String,  _
                    ByVal ProjectUnit_CreatedBy As String,  _
                    ByVal ProjectUnit_CreatedDate As Date,  _
                    ByVal ProjectUnit_ModifiedBy As String,  _
                    ByVal ProjectUnit_ModifiedDate As Date) As ProjectUnitRow
            Dim rowProjectUnitRow As ProjectUnitRow = CType(Me.NewRow,ProjectUnitRow)
            Dim columnValuesArray() As Object = New Object() {ProjectUnit_GUID, Nothing, ProjectUnit_Name, ProjectUnit_Agency, ProjectUnit_Area, ProjectUnit_DateIn, ProjectUnit_DateOut, ProjectUnit_Grid, ProjectUnit_Objective, ProjectUnit_Description, ProjectUnit_CreateCode, ProjectUnit_Comment, ProjectUnit_UV1, ProjectUnit_UV2, ProjectUnit_UV3, ProjectUnit_Original_GUID, ProjectUnit_AreaUnits, ProjectUnit_CreatedBy, ProjectUnit_CreatedDate, ProjectUnit_ModifiedBy, ProjectUnit_ModifiedDate}
            If (Not (parentRegistrationUnitRowByRegistrationUnit_ProjectUnit_FK) Is Nothing) Then
                columnValuesArray(1) = parentRegistrationUnitRowByRegistrationUnit_ProjectUnit_FK(0)
            End If
            rowProjectUnitRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowProjectUnitRow)
            Return rowProjectUnitRow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function FindByProjectUnit_GUID(ByVal ProjectUnit_GUID As System.Guid) As ProjectUnitRow
            Return CType(Me.Rows.Find(New Object() {ProjectUnit_GUID}),ProjectUnitRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As ProjectUnitDataTable = CType(MyBase.Clone,ProjectUnitDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New ProjectUnitDataTable()
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Friend Sub InitVars()
            Me.columnProjectUnit_GUID = MyBase.Columns("ProjectUnit_GUID")
            Me.columnProjectUnit_RegistrationUnitGUID = MyBase.Columns("ProjectUnit_RegistrationUnitGUID")
            Me.columnProjectUnit_Name = MyBase.Columns("ProjectUnit_Name")
            Me.columnProjectUnit_Agency = MyBase.Columns("ProjectUnit_Agency")
            Me.columnProjectUnit_Area = MyBase.Columns("ProjectUnit_Area")
            Me.columnProjectUnit_DateIn = MyBase.Columns("ProjectUnit_DateIn")
            Me.columnProjectUnit_DateOut = MyBase.Columns("ProjectUnit_DateOut")
            Me.columnProjectUnit_Grid = MyBase.Columns("ProjectUnit_Grid")
            Me.columnProjectUnit_Objective = MyBase.Columns("ProjectUnit_Objective")
            Me.columnProjectUnit_Description = MyBase.Columns("ProjectUnit_Description")
            Me.columnProjectUnit_CreateCode = MyBase.Columns("ProjectUnit_CreateCode")
            Me.columnProjectUnit_Comment = MyBase.Columns("ProjectUnit_Comment")
            Me.columnProjectUnit_UV1 = MyBase.Columns("ProjectUnit_UV1")
            Me.columnProjectUnit_UV2 = MyBase.Columns("ProjectUnit_UV2")
            Me.columnProjectUnit_UV3 = MyBase.Columns("ProjectUnit_UV3")
            Me.columnProjectUnit_Original_GUID = MyBase.Columns("ProjectUnit_Original_GUID")
            Me.columnProjectUnit_AreaUnits = MyBase.Columns("ProjectUnit_AreaUnits")
            Me.columnProjectUnit_CreatedBy = MyBase.Columns("ProjectUnit_CreatedBy")
            Me.columnProjectUnit_CreatedDate = MyBase.Columns("ProjectUnit_CreatedDate")
            Me.columnProjectUnit_ModifiedBy = MyBase.Columns("ProjectUnit_ModifiedBy")
            Me.columnProjectUnit_ModifiedDate = MyBase.Columns("ProjectUnit_ModifiedDate")
        End Sub
        
    End Class
    
End Class
