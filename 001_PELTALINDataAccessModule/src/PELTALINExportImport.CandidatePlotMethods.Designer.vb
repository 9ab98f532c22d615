Option Strict Off
Option Explicit On

Partial Public Class PELTALINExportImport
    Inherits Global.System.Data.DataSet
    
    Partial Public Class CandidatePlotDataTable
        Inherits Global.System.Data.TypedTableBase(Of CandidatePlotRow)
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event CandidatePlotRowDeleted As CandidatePlotRowChangeEventHandler
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Overloads Sub AddCandidatePlotRow(ByVal row As CandidatePlotRow)
            Me.Rows.Add(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Overloads Function AddCandidatePlotRow( _
                    ByVal CandidatePlot_GUID As System.Guid,  _
                    ByVal parentRegistrationUnitRowByRegistrationUnit_CandidatePlot_FK As RegistrationUnitRow,  _
                    ByVal parentProjectUnitRowByProjectUnit_CandidatePlot_FK As ProjectUnitRow,  _
                    ByVal CandidatePlot_Name As String,  _
                    ByVal CandidatePlot_UTM_X As Double,  _
                    ByVal CandidatePlot_UTM_Y As Double,  _
                    ByVal CandidatePlot_UTMzone As String,  _
                    ByVal CandidatePlot_CreateDate As Date,  _
                    ByVal CandidatePlot_DNBRpoint As Double,  _
                    ByVal CandidatePlot_DNBRmean As Double,  _
                    ByVal CandidatePlot_DBNRmin As Double,  _
                    ByVal CandidatePlot_DNBRmax As Double,  _
                    ByVal CandidatePlot_Accept As Boolean,  _
                    ByVal CandidatePlot_Reject As Boolean,  _
                    ByVal CandidatePlot_RejectWhy As String,  _
                    ByVal CandidatePlot_Comment As String,  _
                    ByVal CandidatePlot_UV1 As String,  _
                    ByVal CandidatePlot_UV2 As String,  _
                    ByVal CandidatePlot_UV3 As String,  _
                    ByVal CandidatePlot_Original_GUID As System.Guid) As CandidatePlotRow
            Dim rowCandidatePlotRow As CandidatePlotRow = CType(Me.NewRow,CandidatePlotRow)
            Dim columnValuesArray() As Object = New Object() {CandidatePlot_GUID, Nothing, Nothing, CandidatePlot_Name, CandidatePlot_UTM_X, CandidatePlot_UTM_Y, CandidatePlot_UTMzone, CandidatePlot_CreateDate, CandidatePlot_DNBRpoint, CandidatePlot_DNBRmean, CandidatePlot_DBNRmin, CandidatePlot_DNBRmax, CandidatePlot_Accept, CandidatePlot_Reject, CandidatePlot_RejectWhy, CandidatePlot_Comment, CandidatePlot_UV1, CandidatePlot_UV2, CandidatePlot_UV3, CandidatePlot_Original_GUID}
            If (Not (parentRegistrationUnitRowByRegistrationUnit_CandidatePlot_FK) Is Nothing) Then
                columnValuesArray(1) = parentRegistrationUnitRowByRegistrationUnit_CandidatePlot_FK(0)
            End If
            If (Not (parentProjectUnitRowByProjectUnit_CandidatePlot_FK) Is Nothing) Then
                columnValuesArray(2) = parentProjectUnitRowByProjectUnit_CandidatePlot_FK(0)
            End If
            rowCandidatePlotRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowCandidatePlotRow)
            Return rowCandidatePlotRow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function FindByCandidatePlot_GUID(ByVal CandidatePlot_GUID As System.Guid) As CandidatePlotRow
            Return CType(Me.Rows.Find(New Object() {CandidatePlot_GUID}),CandidatePlotRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As CandidatePlotDataTable = CType(MyBase.Clone,CandidatePlotDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New CandidatePlotDataTable()
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Friend Sub InitVars()
            Me.columnCandidatePlot_GUID = MyBase.Columns("CandidatePlot_GUID")
            Me.columnCandidatePlot_RegistrationUnitGUID = MyBase.Columns("CandidatePlot_RegistrationUnitGUID")
            Me.columnCandidatePlot_ProjectUnit_GUID = MyBase.Columns("CandidatePlot_ProjectUnit_GUID")
            Me.columnCandidatePlot_Name = MyBase.Columns("CandidatePlot_Name")
            Me.columnCandidatePlot_UTM_X = MyBase.Columns("CandidatePlot_UTM_X")
            Me.columnCandidatePlot_UTM_Y = MyBase.Columns("CandidatePlot_UTM_Y")
            Me.columnCandidatePlot_UTMzone = MyBase.Columns("CandidatePlot_UTMzone")
            Me.columnCandidatePlot_CreateDate = MyBase.Columns("CandidatePlot_CreateDate")
            Me.columnCandidatePlot_DNBRpoint = MyBase.Columns("CandidatePlot_DNBRpoint")
            Me.columnCandidatePlot_DNBRmean = MyBase.Columns("CandidatePlot_DNBRmean")
            Me.columnCandidatePlot_DBNRmin = MyBase.Columns("CandidatePlot_DBNRmin")
            Me.columnCandidatePlot_DNBRmax = MyBase.Columns("CandidatePlot_DNBRmax")
            Me.columnCandidatePlot_Accept = MyBase.Columns("CandidatePlot_Accept")
            Me.columnCandidatePlot_Reject = MyBase.Columns("CandidatePlot_Reject")
            Me.columnCandidatePlot_RejectWhy = MyBase.Columns("CandidatePlot_RejectWhy")
            Me.columnCandidatePlot_Comment = MyBase.Columns("CandidatePlot_Comment")
            Me.columnCandidatePlot_UV1 = MyBase.Columns("CandidatePlot_UV1")
            Me.columnCandidatePlot_UV2 = MyBase.Columns("CandidatePlot_UV2")
            Me.columnCandidatePlot_UV3 = MyBase.Columns("CandidatePlot_UV3")
            Me.columnCandidatePlot_Original_GUID = MyBase.Columns("CandidatePlot_Original_GUID")
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Private Sub InitClass()
            Me.columnCandidatePlot_GUID = New Global.System.Data.DataColumn("CandidatePlot_GUID", GetType(System.Guid), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCandidatePlot_GUID)
            Me.columnCandidatePlot_RegistrationUnitGUID = New Global.System.Data.DataColumn("CandidatePlot_RegistrationUnitGUID", GetType(System.Guid), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCandidatePlot_RegistrationUnitGUID)
            Me.columnCandidatePlot_ProjectUnit_GUID = New Global.System.Data.DataColumn("CandidatePlot_ProjectUnit_GUID", GetType(System.Guid), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCandidatePlot_ProjectUnit_GUID)
            Me.columnCandidatePlot_Name = New Global.System.Data.DataColumn("CandidatePlot_Name", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCandidatePlot_Name)
            Me.columnCandidatePlot_UTM_X = New Global.System.Data.DataColumn("CandidatePlot_UTM_X", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCandidatePlot_UTM_X)
            Me.columnCandidatePlot_UTM_Y = New Global.System.Data.DataColumn("CandidatePlot_UTM_Y", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCandidatePlot_UTM_Y)
            Me.columnCandidatePlot_UTMzone = New Global.System.Data.DataColumn("CandidatePlot_UTMzone", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCandidatePlot_UTMzone)
            Me.columnCandidatePlot_CreateDate = New Global.System.Data.DataColumn("CandidatePlot_CreateDate", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCandidatePlot_CreateDate)
            Me.columnCandidatePlot_DNBRpoint = New Global.System.Data.DataColumn("CandidatePlot_DNBRpoint", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCandidatePlot_DNBRpoint)
            Me.columnCandidatePlot_DNBRmean = New Global.System.Data.DataColumn("CandidatePlot_DNBRmean", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCandidatePlot_DNBRmean)
            Me.columnCandidatePlot_DBNRmin = New Global.System.Data.DataColumn("CandidatePlot_DBNRmin", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCandidatePlot_DBNRmin)
            Me.columnCandidatePlot_DNBRmax = New Global.System.Data.DataColumn("CandidatePlot_DNBRmax", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCandidatePlot_DNBRmax)
            Me.columnCandidatePlot_Accept = New Global.System.Data.DataColumn("CandidatePlot_Accept", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCandidatePlot_Accept)
            Me.columnCandidatePlot_Reject = New Global.System.Data.DataColumn("CandidatePlot_Reject", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCandidatePlot_Reject)
            Me.columnCandidatePlot_RejectWhy = New Global.System.Data.DataColumn("CandidatePlot_RejectWhy", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCandidatePlot_RejectWhy)
            Me.columnCandidatePlot_Comment = New Global.System.Data.DataColumn("CandidatePlot_Comment", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCandidatePlot_Comment)
            Me.columnCandidatePlot_UV1 = New Global.System.Data.DataColumn("CandidatePlot_UV1", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCandidatePlot_UV1)
            Me.columnCandidatePlot_UV2 = New Global.System.Data.DataColumn("CandidatePlot_UV2", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCandidatePlot_UV2)
            Me.columnCandidatePlot_UV3 = New Global.System.Data.DataColumn("CandidatePlot_UV3", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCandidatePlot_UV3)
            Me.columnCandidatePlot_Original_GUID = New Global.System.Data.DataColumn("CandidatePlot_Original_GUID", GetType(System.Guid), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCandidatePlot_Original_GUID)
            Me.Constraints.Add(New Global.System.Data.UniqueConstraint("Constraint1", New Global.System.Data.DataColumn() {Me.columnCandidatePlot_GUID}, true))
            Me.columnCandidatePlot_GUID.AllowDBNull = false
            Me.columnCandidatePlot_GUID.Unique = true
            Me.columnCandidatePlot_RegistrationUnitGUID.AllowDBNull = false
            Me.columnCandidatePlot_ProjectUnit_GUID.AllowDBNull = false
            Me.columnCandidatePlot_Name.AllowDBNull = false
            Me.columnCandidatePlot_Name.MaxLength = 50
            Me.columnCandidatePlot_UTM_X.AllowDBNull = false
            Me.columnCandidatePlot_UTM_Y.AllowDBNull = false
            Me.columnCandidatePlot_UTMzone.MaxLength = 4
            Me.columnCandidatePlot_Accept.AllowDBNull = false
            Me.columnCandidatePlot_Reject.AllowDBNull = false
            Me.columnCandidatePlot_RejectWhy.MaxLength = 255
            Me.columnCandidatePlot_Comment.MaxLength = 4000
            Me.columnCandidatePlot_UV1.MaxLength = 255
            Me.columnCandidatePlot_UV2.MaxLength = 255
            Me.columnCandidatePlot_UV3.MaxLength = 255
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function NewCandidatePlotRow() As CandidatePlotRow
            Return CType(Me.NewRow,CandidatePlotRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New CandidatePlotRow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(CandidatePlotRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            If (Not (Me.CandidatePlotRowChangedEvent) Is Nothing) Then
                RaiseEvent CandidatePlotRowChanged(Me, New CandidatePlotRowChangeEvent(CType(e.Row,CandidatePlotRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            If (Not (Me.CandidatePlotRowChangingEvent) Is Nothing) Then
                RaiseEvent CandidatePlotRowChanging(Me, New CandidatePlotRowChangeEvent(CType(e.Row,CandidatePlotRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            If (Not (Me.CandidatePlotRowDeletedEvent) Is Nothing) Then
                RaiseEvent CandidatePlotRowDeleted(Me, New CandidatePlotRowChangeEvent(CType(e.Row,CandidatePlotRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            If (Not (Me.CandidatePlotRowDeletingEvent) Is Nothing) Then
                RaiseEvent CandidatePlotRowDeleting(Me, New CandidatePlotRowChangeEvent(CType(e.Row,CandidatePlotRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub RemoveCandidatePlotRow(ByVal row As CandidatePlotRow)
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
            attribute2.FixedValue = "CandidatePlotDataTable"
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
    Partial Public Class MM_ProjectUnit_MacroPlotDataTable
        Inherits Global.System.Data.TypedTableBase(Of MM_ProjectUnit_MacroPlotRow)
        
        Private columnMM_ProjectUnit_GUID As Global.System.Data.DataColumn
        
        Private columnMM_MacroPlot_GUID As Global.System.Data.DataColumn
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub New()
            MyBase.New
            Me.TableName = "MM_ProjectUnit_MacroPlot"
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
        Public ReadOnly Property MM_ProjectUnit_GUIDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnMM_ProjectUnit_GUID
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property MM_MacroPlot_GUIDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnMM_MacroPlot_GUID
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
        Public Default ReadOnly Property Item(ByVal index As Integer) As MM_ProjectUnit_MacroPlotRow
            Get
                Return CType(Me.Rows(index),MM_ProjectUnit_MacroPlotRow)
            End Get
        End Property
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event MM_ProjectUnit_MacroPlotRowChanging As MM_ProjectUnit_MacroPlotRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event MM_ProjectUnit_MacroPlotRowChanged As MM_ProjectUnit_MacroPlotRowChangeEventHandler
        
    End Class
    
End Class
