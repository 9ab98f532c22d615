Option Strict Off
Option Explicit On

Partial Public Class PELTALINExportImport
    Inherits Global.System.Data.DataSet
    
    Partial Public Class SampleEventDataTable
        Inherits Global.System.Data.TypedTableBase(Of SampleEventRow)

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")> _
        Private Sub InitClass()
            Me.columnSampleEvent_GUID = New Global.System.Data.DataColumn("SampleEvent_GUID", GetType(System.Guid), Nothing, Global.System.Data.MappingType.Element)
            Me.Columns.Add(Me.columnSampleEvent_GUID)
            Me.columnSampleEvent_Plot_GUID = New Global.System.Data.DataColumn("SampleEvent_Plot_GUID", GetType(System.Guid), Nothing, Global.System.Data.MappingType.Element)
            Me.Columns.Add(Me.columnSampleEvent_Plot_GUID)
            Me.columnSampleEvent_Date = New Global.System.Data.DataColumn("SampleEvent_Date", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            Me.Columns.Add(Me.columnSampleEvent_Date)
            Me.columnSampleEvent_DefaultMonitoringStatus = New Global.System.Data.DataColumn("SampleEvent_DefaultMonitoringStatus", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            Me.Columns.Add(Me.columnSampleEvent_DefaultMonitoringStatus)
            Me.columnSampleEvent_Who = New Global.System.Data.DataColumn("SampleEvent_Who", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            Me.Columns.Add(Me.columnSampleEvent_Who)
            Me.columnSampleEvent_Comment = New Global.System.Data.DataColumn("SampleEvent_Comment", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            Me.Columns.Add(Me.columnSampleEvent_Comment)
            Me.columnSampleEvent_UV1 = New Global.System.Data.DataColumn("SampleEvent_UV1", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            Me.Columns.Add(Me.columnSampleEvent_UV1)
            Me.columnSampleEvent_UV2 = New Global.System.Data.DataColumn("SampleEvent_UV2", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            Me.Columns.Add(Me.columnSampleEvent_UV2)
            Me.columnSampleEvent_UV3 = New Global.System.Data.DataColumn("SampleEvent_UV3", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            Me.Columns.Add(Me.columnSampleEvent_UV3)
            Me.columnSampleEvent_Original_GUID = New Global.System.Data.DataColumn("SampleEvent_Original_GUID", GetType(System.Guid), Nothing, Global.System.Data.MappingType.Element)
            Me.Columns.Add(Me.columnSampleEvent_Original_GUID)
            Me.columnSampleEvent_TreatmentUnit = New Global.System.Data.DataColumn("SampleEvent_TreatmentUnit", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            Me.Columns.Add(Me.columnSampleEvent_TreatmentUnit)
            Me.columnSampleEvent_CreatedBy = New Global.System.Data.DataColumn("SampleEvent_CreatedBy", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            Me.Columns.Add(Me.columnSampleEvent_CreatedBy)
            Me.columnSampleEvent_CreatedDate = New Global.System.Data.DataColumn("SampleEvent_CreatedDate", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            Me.Columns.Add(Me.columnSampleEvent_CreatedDate)
            Me.columnSampleEvent_ModifiedBy = New Global.System.Data.DataColumn("SampleEvent_ModifiedBy", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            Me.Columns.Add(Me.columnSampleEvent_ModifiedBy)
            Me.columnSampleEvent_ModifiedDate = New Global.System.Data.DataColumn("SampleEvent_ModifiedDate", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            Me.Columns.Add(Me.columnSampleEvent_ModifiedDate)
            Me.Constraints.Add(New Global.System.Data.UniqueConstraint("Constraint1", New Global.System.Data.DataColumn() {Me.columnSampleEvent_GUID}, True))
            Me.columnSampleEvent_GUID.AllowDBNull = False
            Me.columnSampleEvent_GUID.Unique = True
            Me.columnSampleEvent_Plot_GUID.AllowDBNull = False
            Me.columnSampleEvent_Date.AllowDBNull = False
            Me.columnSampleEvent_DefaultMonitoringStatus.MaxLength = 150
            Me.columnSampleEvent_Who.MaxLength = 500
            Me.columnSampleEvent_Comment.MaxLength = 4000
            Me.columnSampleEvent_UV1.MaxLength = 255
            Me.columnSampleEvent_UV2.MaxLength = 255
            Me.columnSampleEvent_UV3.MaxLength = 255
            Me.columnSampleEvent_TreatmentUnit.MaxLength = 150
            Me.columnSampleEvent_CreatedBy.MaxLength = 512
            Me.columnSampleEvent_ModifiedBy.MaxLength = 512
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")> _
        Public Function NewSampleEventRow() As SampleEventRow
            Return CType(Me.NewRow, SampleEventRow)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")> _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New SampleEventRow(builder)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")> _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(SampleEventRow)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")> _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            If (Not (Me.SampleEventRowChangedEvent) Is Nothing) Then
                RaiseEvent SampleEventRowChanged(Me, New SampleEventRowChangeEvent(CType(e.Row, SampleEventRow), e.Action))
            End If
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")> _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            If (Not (Me.SampleEventRowChangingEvent) Is Nothing) Then
                RaiseEvent SampleEventRowChanging(Me, New SampleEventRowChangeEvent(CType(e.Row, SampleEventRow), e.Action))
            End If
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")> _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            If (Not (Me.SampleEventRowDeletedEvent) Is Nothing) Then
                RaiseEvent SampleEventRowDeleted(Me, New SampleEventRowChangeEvent(CType(e.Row, SampleEventRow), e.Action))
            End If
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")> _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            If (Not (Me.SampleEventRowDeletingEvent) Is Nothing) Then
                RaiseEvent SampleEventRowDeleting(Me, New SampleEventRowChangeEvent(CType(e.Row, SampleEventRow), e.Action))
            End If
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")> _
        Public Sub RemoveSampleEventRow(ByVal row As SampleEventRow)
            Me.Rows.Remove(row)
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")> _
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
            attribute2.FixedValue = "SampleEventDataTable"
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

                            Do While ((s1.Position <> s1.Length) _
                                        AndAlso (s1.ReadByte = s2.ReadByte))


                            Loop
                            If (s1.Position = s1.Length) Then
                                Return type
                            End If
                        End If

                    Loop
                Finally
                    If (Not (s1) Is Nothing) Then
                        s1.Close()
                    End If
                    If (Not (s2) Is Nothing) Then
                        s2.Close()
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
    <Global.System.Serializable(), _
     Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedTableSchema")> _
    Partial Public Class LU_DataLevelDataTable
        Inherits Global.System.Data.TypedTableBase(Of LU_DataLevelRow)

        Private columnLU_DataLevel_GUID As Global.System.Data.DataColumn

        Private columnLU_DataLevel_Name As Global.System.Data.DataColumn

        Private columnLU_DataLevel_Description As Global.System.Data.DataColumn

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")> _
        Public Sub New()
            MyBase.New()
            Me.TableName = "LU_DataLevel"
            Me.BeginInit()
            Me.InitClass()
            Me.EndInit()
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")> _
        Friend Sub New(ByVal table As Global.System.Data.DataTable)
            MyBase.New()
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

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")> _
        Protected Sub New(ByVal info As Global.System.Runtime.Serialization.SerializationInfo, ByVal context As Global.System.Runtime.Serialization.StreamingContext)
            MyBase.New(info, context)
            Me.InitVars()
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")> _
        Public ReadOnly Property LU_DataLevel_GUIDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnLU_DataLevel_GUID
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")> _
        Public ReadOnly Property LU_DataLevel_NameColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnLU_DataLevel_Name
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")> _
        Public ReadOnly Property LU_DataLevel_DescriptionColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnLU_DataLevel_Description
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"), _
         Global.System.ComponentModel.Browsable(False)> _
        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")> _
        Public Default ReadOnly Property Item(ByVal index As Integer) As LU_DataLevelRow
            Get
                Return CType(Me.Rows(index), LU_DataLevelRow)
            End Get
        End Property

        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")> _
        Public Event LU_DataLevelRowChanging As LU_DataLevelRowChangeEventHandler

        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")> _
        Public Event LU_DataLevelRowChanged As LU_DataLevelRowChangeEventHandler

        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")> _
        Public Event LU_DataLevelRowDeleting As LU_DataLevelRowChangeEventHandler

        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")> _
        Public Event LU_DataLevelRowDeleted As LU_DataLevelRowChangeEventHandler

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")> _
        Public Overloads Sub AddLU_DataLevelRow(ByVal row As LU_DataLevelRow)
            Me.Rows.Add(row)
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")> _
        Public Overloads Function AddLU_DataLevelRow(ByVal LU_DataLevel_GUID As System.Guid, ByVal LU_DataLevel_Name As String, ByVal LU_DataLevel_Description As String) As LU_DataLevelRow
            Dim rowLU_DataLevelRow As LU_DataLevelRow = CType(Me.NewRow, LU_DataLevelRow)
            Dim columnValuesArray() As Object = New Object() {LU_DataLevel_GUID, LU_DataLevel_Name, LU_DataLevel_Description}
            rowLU_DataLevelRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowLU_DataLevelRow)
            Return rowLU_DataLevelRow
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")> _
        Public Function FindByLU_DataLevel_GUID(ByVal LU_DataLevel_GUID As System.Guid) As LU_DataLevelRow
            Return CType(Me.Rows.Find(New Object() {LU_DataLevel_GUID}), LU_DataLevelRow)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")> _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As LU_DataLevelDataTable = CType(MyBase.Clone, LU_DataLevelDataTable)
            cln.InitVars()
            Return cln
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")> _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New LU_DataLevelDataTable()
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")> _
        Friend Sub InitVars()
            Me.columnLU_DataLevel_GUID = MyBase.Columns("LU_DataLevel_GUID")
            Me.columnLU_DataLevel_Name = MyBase.Columns("LU_DataLevel_Name")
            Me.columnLU_DataLevel_Description = MyBase.Columns("LU_DataLevel_Description")
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")> _
        Private Sub InitClass()
            Me.columnLU_DataLevel_GUID = New Global.System.Data.DataColumn("LU_DataLevel_GUID", GetType(System.Guid), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnLU_DataLevel_GUID)
            Me.columnLU_DataLevel_Name = New Global.System.Data.DataColumn("LU_DataLevel_Name", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnLU_DataLevel_Name)
            Me.columnLU_DataLevel_Description = New Global.System.Data.DataColumn("LU_DataLevel_Description", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnLU_DataLevel_Description)
            Me.Constraints.Add(New Global.System.Data.UniqueConstraint("Constraint1", New Global.System.Data.DataColumn() {Me.columnLU_DataLevel_GUID}, True))
            Me.columnLU_DataLevel_GUID.AllowDBNull = False
            Me.columnLU_DataLevel_GUID.Unique = True
            Me.columnLU_DataLevel_Name.MaxLength = 50
            Me.columnLU_DataLevel_Description.MaxLength = 255
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")> _
        Public Function NewLU_DataLevelRow() As LU_DataLevelRow
            Return CType(Me.NewRow, LU_DataLevelRow)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")> _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New LU_DataLevelRow(builder)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")> _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(LU_DataLevelRow)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")> _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            If (Not (Me.LU_DataLevelRowChangedEvent) Is Nothing) Then
                RaiseEvent LU_DataLevelRowChanged(Me, New LU_DataLevelRowChangeEvent(CType(e.Row, LU_DataLevelRow), e.Action))
            End If
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")> _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            If (Not (Me.LU_DataLevelRowChangingEvent) Is Nothing) Then
                RaiseEvent LU_DataLevelRowChanging(Me, New LU_DataLevelRowChangeEvent(CType(e.Row, LU_DataLevelRow), e.Action))
            End If
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")> _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            If (Not (Me.LU_DataLevelRowDeletedEvent) Is Nothing) Then
                RaiseEvent LU_DataLevelRowDeleted(Me, New LU_DataLevelRowChangeEvent(CType(e.Row, LU_DataLevelRow), e.Action))
            End If
        End Sub


    End Class

End Class
