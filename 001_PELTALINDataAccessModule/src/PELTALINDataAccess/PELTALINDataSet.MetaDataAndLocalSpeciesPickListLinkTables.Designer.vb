Option Strict Off
Option Explicit On

Namespace PELTALINDataAccess
Partial Public Class PELTALINDataSet
    Inherits Global.System.Data.DataSet
    
    Partial Public Class MetaDataDataTable
        Inherits Global.System.Data.TypedTableBase(Of MetaDataRow)
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event MetaDataRowDeleted As MetaDataRowChangeEventHandler
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Overloads Sub AddMetaDataRow(ByVal row As MetaDataRow)
            Me.Rows.Add(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Overloads Function AddMetaDataRow( _
                    ByVal MetaData_GUID As System.Guid,  _
                    ByVal parentProjectUnitRowByProjectUnit_MetaData_FK As ProjectUnitRow,  _
                    ByVal MetaData_Code As String,  _
                    ByVal MetaData_Name As String,  _
                    ByVal MetaData_BurnPrescribe As String,  _
                    ByVal MetaData_ManageObj As String,  _
                    ByVal MetaData_MonitoringObj As String,  _
                    ByVal MetaData_ObjVar As String,  _
                    ByVal MetaData_PysDesc As String,  _
                    ByVal MetaData_BioDesc As String,  _
                    ByVal MetaData_RejectCriteria As String,  _
                    ByVal MetaData_FieldInst As String,  _
                    ByVal MetaData_Date As Date,  _
                    ByVal MetaData_Comment As String,  _
                    ByVal MetaData_HyperlinkDocs As String,  _
                    ByVal MetaData_lock As Boolean,  _
                    ByVal MetaData_Original_GUID As System.Guid) As MetaDataRow
            Dim rowMetaDataRow As MetaDataRow = CType(Me.NewRow,MetaDataRow)
            Dim columnValuesArray() As Object = New Object() {MetaData_GUID, Nothing, MetaData_Code, MetaData_Name, MetaData_BurnPrescribe, MetaData_ManageObj, MetaData_MonitoringObj, MetaData_ObjVar, MetaData_PysDesc, MetaData_BioDesc, MetaData_RejectCriteria, MetaData_FieldInst, MetaData_Date, MetaData_Comment, MetaData_HyperlinkDocs, MetaData_lock, MetaData_Original_GUID}
            If (Not (parentProjectUnitRowByProjectUnit_MetaData_FK) Is Nothing) Then
                columnValuesArray(1) = parentProjectUnitRowByProjectUnit_MetaData_FK(0)
            End If
            rowMetaDataRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowMetaDataRow)
            Return rowMetaDataRow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function FindByMetaData_GUID(ByVal MetaData_GUID As System.Guid) As MetaDataRow
            Return CType(Me.Rows.Find(New Object() {MetaData_GUID}),MetaDataRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As MetaDataDataTable = CType(MyBase.Clone,MetaDataDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New MetaDataDataTable()
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Friend Sub InitVars()
            Me.columnMetaData_GUID = MyBase.Columns("MetaData_GUID")
            Me.columnMetaData_ProjectUnit_GUID = MyBase.Columns("MetaData_ProjectUnit_GUID")
            Me.columnMetaData_Code = MyBase.Columns("MetaData_Code")
            Me.columnMetaData_Name = MyBase.Columns("MetaData_Name")
            Me.columnMetaData_BurnPrescribe = MyBase.Columns("MetaData_BurnPrescribe")
            Me.columnMetaData_ManageObj = MyBase.Columns("MetaData_ManageObj")
            Me.columnMetaData_MonitoringObj = MyBase.Columns("MetaData_MonitoringObj")
            Me.columnMetaData_ObjVar = MyBase.Columns("MetaData_ObjVar")
            Me.columnMetaData_PysDesc = MyBase.Columns("MetaData_PysDesc")
            Me.columnMetaData_BioDesc = MyBase.Columns("MetaData_BioDesc")
            Me.columnMetaData_RejectCriteria = MyBase.Columns("MetaData_RejectCriteria")
            Me.columnMetaData_FieldInst = MyBase.Columns("MetaData_FieldInst")
            Me.columnMetaData_Date = MyBase.Columns("MetaData_Date")
            Me.columnMetaData_Comment = MyBase.Columns("MetaData_Comment")
            Me.columnMetaData_HyperlinkDocs = MyBase.Columns("MetaData_HyperlinkDocs")
            Me.columnMetaData_lock = MyBase.Columns("MetaData_lock")
            Me.columnMetaData_Original_GUID = MyBase.Columns("MetaData_Original_GUID")
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Private Sub InitClass()
            Me.columnMetaData_GUID = New Global.System.Data.DataColumn("MetaData_GUID", GetType(System.Guid), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMetaData_GUID)
            Me.columnMetaData_ProjectUnit_GUID = New Global.System.Data.DataColumn("MetaData_ProjectUnit_GUID", GetType(System.Guid), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMetaData_ProjectUnit_GUID)
            Me.columnMetaData_Code = New Global.System.Data.DataColumn("MetaData_Code", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMetaData_Code)
            Me.columnMetaData_Name = New Global.System.Data.DataColumn("MetaData_Name", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMetaData_Name)
            Me.columnMetaData_BurnPrescribe = New Global.System.Data.DataColumn("MetaData_BurnPrescribe", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMetaData_BurnPrescribe)
            Me.columnMetaData_ManageObj = New Global.System.Data.DataColumn("MetaData_ManageObj", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMetaData_ManageObj)
            Me.columnMetaData_MonitoringObj = New Global.System.Data.DataColumn("MetaData_MonitoringObj", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMetaData_MonitoringObj)
            Me.columnMetaData_ObjVar = New Global.System.Data.DataColumn("MetaData_ObjVar", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMetaData_ObjVar)
            Me.columnMetaData_PysDesc = New Global.System.Data.DataColumn("MetaData_PysDesc", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMetaData_PysDesc)
            Me.columnMetaData_BioDesc = New Global.System.Data.DataColumn("MetaData_BioDesc", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMetaData_BioDesc)
            Me.columnMetaData_RejectCriteria = New Global.System.Data.DataColumn("MetaData_RejectCriteria", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMetaData_RejectCriteria)
            Me.columnMetaData_FieldInst = New Global.System.Data.DataColumn("MetaData_FieldInst", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMetaData_FieldInst)
            Me.columnMetaData_Date = New Global.System.Data.DataColumn("MetaData_Date", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMetaData_Date)
            Me.columnMetaData_Comment = New Global.System.Data.DataColumn("MetaData_Comment", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMetaData_Comment)
            Me.columnMetaData_HyperlinkDocs = New Global.System.Data.DataColumn("MetaData_HyperlinkDocs", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMetaData_HyperlinkDocs)
            Me.columnMetaData_lock = New Global.System.Data.DataColumn("MetaData_lock", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMetaData_lock)
            Me.columnMetaData_Original_GUID = New Global.System.Data.DataColumn("MetaData_Original_GUID", GetType(System.Guid), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMetaData_Original_GUID)
            Me.Constraints.Add(New Global.System.Data.UniqueConstraint("Constraint1", New Global.System.Data.DataColumn() {Me.columnMetaData_GUID}, true))
            Me.columnMetaData_GUID.AllowDBNull = false
            Me.columnMetaData_GUID.Unique = true
            Me.columnMetaData_ProjectUnit_GUID.AllowDBNull = false
            Me.columnMetaData_Code.MaxLength = 255
            Me.columnMetaData_Name.MaxLength = 50
            Me.columnMetaData_BurnPrescribe.MaxLength = 400000
            Me.columnMetaData_ManageObj.MaxLength = 400000
            Me.columnMetaData_MonitoringObj.MaxLength = 400000
            Me.columnMetaData_ObjVar.MaxLength = 400000
            Me.columnMetaData_PysDesc.MaxLength = 400000
            Me.columnMetaData_BioDesc.MaxLength = 400000
            Me.columnMetaData_RejectCriteria.MaxLength = 400000
            Me.columnMetaData_FieldInst.MaxLength = 400000
            Me.columnMetaData_Comment.MaxLength = 400000
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function NewMetaDataRow() As MetaDataRow
            Return CType(Me.NewRow,MetaDataRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New MetaDataRow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(MetaDataRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            RaiseEvent MetaDataRowChanged(Me, New MetaDataRowChangeEvent(CType(e.Row,MetaDataRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            RaiseEvent MetaDataRowChanging(Me, New MetaDataRowChangeEvent(CType(e.Row,MetaDataRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            RaiseEvent MetaDataRowDeleted(Me, New MetaDataRowChangeEvent(CType(e.Row,MetaDataRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            RaiseEvent MetaDataRowDeleting(Me, New MetaDataRowChangeEvent(CType(e.Row,MetaDataRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub RemoveMetaDataRow(ByVal row As MetaDataRow)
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
            attribute2.FixedValue = "MetaDataDataTable"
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
    Partial Public Class MM_LocalSpecies_SpeciesPickListDataTable
        Inherits Global.System.Data.TypedTableBase(Of MM_LocalSpecies_SpeciesPickListRow)
        
        Private columnMM_SpeciesPickList_GUID As Global.System.Data.DataColumn
        
        Private columnMM_LocalSpecies_GUID As Global.System.Data.DataColumn
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub New()
            MyBase.New
            Me.TableName = "MM_LocalSpecies_SpeciesPickList"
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
        Public ReadOnly Property MM_SpeciesPickList_GUIDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnMM_SpeciesPickList_GUID
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property MM_LocalSpecies_GUIDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnMM_LocalSpecies_GUID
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
        Public Default ReadOnly Property Item(ByVal index As Integer) As MM_LocalSpecies_SpeciesPickListRow
            Get
                Return CType(Me.Rows(index),MM_LocalSpecies_SpeciesPickListRow)
            End Get
        End Property
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event MM_LocalSpecies_SpeciesPickListRowChanging As MM_LocalSpecies_SpeciesPickListRowChangeEventHandler


        Private Sub MM_LocalSpecies_SpeciesPickListDataTable_ColumnChanging(ByVal sender As System.Object, ByVal e As System.Data.DataColumnChangeEventArgs) Handles Me.ColumnChanging
            Try
                Select Case e.Column.ColumnName
                    Case Me.MM_SpeciesPickList_GUIDColumn.ColumnName
                        Me.MM_SpeciesPickList_GUIDValidation(sender, e)
                    Case Me.MM_LocalSpecies_GUIDColumn.ColumnName
                        Me.MM_LocalSpecies_GUIDValidation(sender, e)
                        
                End Select
            Catch ex As Exception
                PELTALIN.ErrorModule.ExceptionHandling.LogExceptionInHandler(ex, False)
            End Try
        End Sub

        Private Sub MM_LocalSpecies_SpeciesPickListDataTable_MM_LocalSpecies_SpeciesPickListRowChanged(ByVal sender As Object, ByVal e As PELTALINDataSet.MM_LocalSpecies_SpeciesPickListRowChangeEvent) Handles Me.MM_LocalSpecies_SpeciesPickListRowChanged
            Try
                If (Me.IsInitialized = False) Then
                    Return
                End If
                If (e.Action <> DataRowAction.Rollback And e.Row.RowState <> DataRowState.Deleted And e.Row.RowState <> DataRowState.Detached) Then
                    For Each dr As DataColumn In e.Row.Table.Columns
                        MM_LocalSpecies_SpeciesPickListDataTable_ColumnChanging(sender, New System.Data.DataColumnChangeEventArgs(e.Row, dr, e.Row.Item(dr)))
                    Next
                End If
            Catch ex As Exception
                PELTALIN.ErrorModule.ExceptionHandling.LogExceptionInHandler(ex, False)
            End Try
        End Sub

        Private Sub MM_SpeciesPickList_GUIDValidation(ByVal sender As System.Object, ByVal e As System.Data.DataColumnChangeEventArgs)
            Try
                ' Put AFTER field validation
                If e.Row.GetColumnError(e.Column) <> Nothing Then e.Row.SetColumnError(e.Column, Nothing)
            Catch ex As Exception
                PELTALIN.ErrorModule.ExceptionHandling.LogExceptionInFunction(ex, False)
            End Try
        End Sub

        Private Sub MM_LocalSpecies_GUIDValidation(ByVal sender As System.Object, ByVal e As System.Data.DataColumnChangeEventArgs)
            Try
                'Put AFTER field validation
                If e.Row.GetColumnError(e.Column) <> Nothing Then e.Row.SetColumnError(e.Column, Nothing)
            Catch ex As Exception
                PELTALIN.ErrorModule.ExceptionHandling.LogExceptionInFunction(ex, False)
            End Try
        End Sub
        
    End Class
    
End Class
End Namespace
