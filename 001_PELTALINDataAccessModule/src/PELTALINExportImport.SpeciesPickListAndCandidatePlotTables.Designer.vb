Partial Public Class PELTALINExportImport
    Inherits Global.System.Data.DataSet
    
    Partial Public Class SpeciesPickListDataTable
        Inherits Global.System.Data.TypedTableBase(Of SpeciesPickListRow)
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Overloads Function AddSpeciesPickListRow(ByVal SpeciesPickList_GUID As System.Guid, ByVal SpeciesPickList_RegistrationUnitGUID As System.Guid, ByVal SpeciesPickList_Name As String, ByVal SpeciesPickList_Describe As String, ByVal SpeciesPickList_UV1 As String, ByVal SpeciesPickList_UV2 As String, ByVal SpeciesPickList_UV3 As String) As SpeciesPickListRow
            Dim rowSpeciesPickListRow As SpeciesPickListRow = CType(Me.NewRow,SpeciesPickListRow)
            Dim columnValuesArray() As Object = New Object() {SpeciesPickList_GUID, SpeciesPickList_RegistrationUnitGUID, SpeciesPickList_Name, SpeciesPickList_Describe, SpeciesPickList_UV1, SpeciesPickList_UV2, SpeciesPickList_UV3}
            rowSpeciesPickListRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowSpeciesPickListRow)
            Return rowSpeciesPickListRow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function FindBySpeciesPickList_GUID(ByVal SpeciesPickList_GUID As System.Guid) As SpeciesPickListRow
            Return CType(Me.Rows.Find(New Object() {SpeciesPickList_GUID}),SpeciesPickListRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As SpeciesPickListDataTable = CType(MyBase.Clone,SpeciesPickListDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New SpeciesPickListDataTable()
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Friend Sub InitVars()
            Me.columnSpeciesPickList_GUID = MyBase.Columns("SpeciesPickList_GUID")
            Me.columnSpeciesPickList_RegistrationUnitGUID = MyBase.Columns("SpeciesPickList_RegistrationUnitGUID")
            Me.columnSpeciesPickList_Name = MyBase.Columns("SpeciesPickList_Name")
            Me.columnSpeciesPickList_Describe = MyBase.Columns("SpeciesPickList_Describe")
            Me.columnSpeciesPickList_UV1 = MyBase.Columns("SpeciesPickList_UV1")
            Me.columnSpeciesPickList_UV2 = MyBase.Columns("SpeciesPickList_UV2")
            Me.columnSpeciesPickList_UV3 = MyBase.Columns("SpeciesPickList_UV3")
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Private Sub InitClass()
            Me.columnSpeciesPickList_GUID = New Global.System.Data.DataColumn("SpeciesPickList_GUID", GetType(System.Guid), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSpeciesPickList_GUID)
            Me.columnSpeciesPickList_RegistrationUnitGUID = New Global.System.Data.DataColumn("SpeciesPickList_RegistrationUnitGUID", GetType(System.Guid), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSpeciesPickList_RegistrationUnitGUID)
            Me.columnSpeciesPickList_Name = New Global.System.Data.DataColumn("SpeciesPickList_Name", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSpeciesPickList_Name)
            Me.columnSpeciesPickList_Describe = New Global.System.Data.DataColumn("SpeciesPickList_Describe", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSpeciesPickList_Describe)
            Me.columnSpeciesPickList_UV1 = New Global.System.Data.DataColumn("SpeciesPickList_UV1", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSpeciesPickList_UV1)
            Me.columnSpeciesPickList_UV2 = New Global.System.Data.DataColumn("SpeciesPickList_UV2", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSpeciesPickList_UV2)
            Me.columnSpeciesPickList_UV3 = New Global.System.Data.DataColumn("SpeciesPickList_UV3", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSpeciesPickList_UV3)
            Me.Constraints.Add(New Global.System.Data.UniqueConstraint("Constraint1", New Global.System.Data.DataColumn() {Me.columnSpeciesPickList_GUID}, true))
            Me.columnSpeciesPickList_GUID.AllowDBNull = false
            Me.columnSpeciesPickList_GUID.Unique = true
            Me.columnSpeciesPickList_RegistrationUnitGUID.AllowDBNull = false
            Me.columnSpeciesPickList_Name.AllowDBNull = false
            Me.columnSpeciesPickList_Name.MaxLength = 50
            Me.columnSpeciesPickList_Describe.MaxLength = 255
            Me.columnSpeciesPickList_UV1.MaxLength = 255
            Me.columnSpeciesPickList_UV2.MaxLength = 255
            Me.columnSpeciesPickList_UV3.MaxLength = 255
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function NewSpeciesPickListRow() As SpeciesPickListRow
            Return CType(Me.NewRow,SpeciesPickListRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New SpeciesPickListRow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(SpeciesPickListRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            If (Not (Me.SpeciesPickListRowChangedEvent) Is Nothing) Then
                RaiseEvent SpeciesPickListRowChanged(Me, New SpeciesPickListRowChangeEvent(CType(e.Row,SpeciesPickListRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            If (Not (Me.SpeciesPickListRowChangingEvent) Is Nothing) Then
                RaiseEvent SpeciesPickListRowChanging(Me, New SpeciesPickListRowChangeEvent(CType(e.Row,SpeciesPickListRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            If (Not (Me.SpeciesPickListRowDeletedEvent) Is Nothing) Then
                RaiseEvent SpeciesPickListRowDeleted(Me, New SpeciesPickListRowChangeEvent(CType(e.Row,SpeciesPickListRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            If (Not (Me.SpeciesPickListRowDeletingEvent) Is Nothing) Then
                RaiseEvent SpeciesPickListRowDeleting(Me, New SpeciesPickListRowChangeEvent(CType(e.Row,SpeciesPickListRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub RemoveSpeciesPickListRow(ByVal row As SpeciesPickListRow)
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
            attribute2.FixedValue = "SpeciesPickListDataTable"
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
    Partial Public Class CandidatePlotDataTable
        Inherits Global.System.Data.TypedTableBase(Of CandidatePlotRow)
        
        Private columnCandidatePlot_GUID As Global.System.Data.DataColumn
        
        Private columnCandidatePlot_RegistrationUnitGUID As Global.System.Data.DataColumn
        
        Private columnCandidatePlot_ProjectUnit_GUID As Global.System.Data.DataColumn
        
        Private columnCandidatePlot_Name As Global.System.Data.DataColumn
        
        Private columnCandidatePlot_UTM_X As Global.System.Data.DataColumn
        
        Private columnCandidatePlot_UTM_Y As Global.System.Data.DataColumn
        
        Private columnCandidatePlot_UTMzone As Global.System.Data.DataColumn
        
        Private columnCandidatePlot_CreateDate As Global.System.Data.DataColumn
        
        Private columnCandidatePlot_DNBRpoint As Global.System.Data.DataColumn
        
        Private columnCandidatePlot_DNBRmean As Global.System.Data.DataColumn
        
        Private columnCandidatePlot_DBNRmin As Global.System.Data.DataColumn
        
        Private columnCandidatePlot_DNBRmax As Global.System.Data.DataColumn
        
        Private columnCandidatePlot_Accept As Global.System.Data.DataColumn
        
        Private columnCandidatePlot_Reject As Global.System.Data.DataColumn
        
        Private columnCandidatePlot_RejectWhy As Global.System.Data.DataColumn
        
        Private columnCandidatePlot_Comment As Global.System.Data.DataColumn
        
        Private columnCandidatePlot_UV1 As Global.System.Data.DataColumn
        
        Private columnCandidatePlot_UV2 As Global.System.Data.DataColumn
        
        Private columnCandidatePlot_UV3 As Global.System.Data.DataColumn
        
        Private columnCandidatePlot_Original_GUID As Global.System.Data.DataColumn
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub New()
            MyBase.New
            Me.TableName = "CandidatePlot"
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
        Public ReadOnly Property CandidatePlot_GUIDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCandidatePlot_GUID
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property CandidatePlot_RegistrationUnitGUIDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCandidatePlot_RegistrationUnitGUID
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property CandidatePlot_ProjectUnit_GUIDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCandidatePlot_ProjectUnit_GUID
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property CandidatePlot_NameColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCandidatePlot_Name
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property CandidatePlot_UTM_XColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCandidatePlot_UTM_X
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property CandidatePlot_UTM_YColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCandidatePlot_UTM_Y
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property CandidatePlot_UTMzoneColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCandidatePlot_UTMzone
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property CandidatePlot_CreateDateColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCandidatePlot_CreateDate
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property CandidatePlot_DNBRpointColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCandidatePlot_DNBRpoint
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property CandidatePlot_DNBRmeanColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCandidatePlot_DNBRmean
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property CandidatePlot_DBNRminColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCandidatePlot_DBNRmin
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property CandidatePlot_DNBRmaxColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCandidatePlot_DNBRmax
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property CandidatePlot_AcceptColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCandidatePlot_Accept
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property CandidatePlot_RejectColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCandidatePlot_Reject
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property CandidatePlot_RejectWhyColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCandidatePlot_RejectWhy
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property CandidatePlot_CommentColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCandidatePlot_Comment
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property CandidatePlot_UV1Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnCandidatePlot_UV1
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property CandidatePlot_UV2Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnCandidatePlot_UV2
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property CandidatePlot_UV3Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnCandidatePlot_UV3
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property CandidatePlot_Original_GUIDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCandidatePlot_Original_GUID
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
        Public Default ReadOnly Property Item(ByVal index As Integer) As CandidatePlotRow
            Get
                Return CType(Me.Rows(index),CandidatePlotRow)
            End Get
        End Property
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event CandidatePlotRowChanging As CandidatePlotRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event CandidatePlotRowChanged As CandidatePlotRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event CandidatePlotRowDeleting As CandidatePlotRowChangeEventHandler
        
    End Class
    
End Class
