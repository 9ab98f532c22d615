Option Strict Off
Option Explicit On

Namespace PELTALINDataAccess
Partial Public Class PELTALINDataSet
    Inherits Global.System.Data.DataSet
    
    Partial Public Class AuxSpeciesDataTable
        Inherits Global.System.Data.TypedTableBase(Of AuxSpeciesRow)
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event AuxSpeciesRowDeleted As AuxSpeciesRowChangeEventHandler
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Overloads Sub AddAuxSpeciesRow(ByVal row As AuxSpeciesRow)
            Me.Rows.Add(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Overloads Function AddAuxSpeciesRow( _
                    ByVal AuxSpecies_GUID As System.Guid,  _
                    ByVal AuxSpecies_RegistrationUnitGUID As System.Guid,  _
                    ByVal parentLU_LifeFormRowByLU_LifeForm_AuxSpecies_FK As LU_LifeFormRow,  _
                    ByVal AuxSpecies_Symbol As String,  _
                    ByVal AuxSpecies_ScientificName As String,  _
                    ByVal AuxSpecies_ITIS_TSN As Double,  _
                    ByVal AuxSpecies_Family As String,  _
                    ByVal AuxSpecies_Genus As String,  _
                    ByVal AuxSpecies_IsUnknown As Boolean,  _
                    ByVal AuxSpecies_IsUnlisted As Boolean,  _
                    ByVal AuxSpecies_NotBiological As Boolean) As AuxSpeciesRow
            Dim rowAuxSpeciesRow As AuxSpeciesRow = CType(Me.NewRow,AuxSpeciesRow)
            Dim columnValuesArray() As Object = New Object() {AuxSpecies_GUID, AuxSpecies_RegistrationUnitGUID, Nothing, AuxSpecies_Symbol, AuxSpecies_ScientificName, AuxSpecies_ITIS_TSN, AuxSpecies_Family, AuxSpecies_Genus, AuxSpecies_IsUnknown, AuxSpecies_IsUnlisted, AuxSpecies_NotBiological}
            If (Not (parentLU_LifeFormRowByLU_LifeForm_AuxSpecies_FK) Is Nothing) Then
                columnValuesArray(2) = parentLU_LifeFormRowByLU_LifeForm_AuxSpecies_FK(0)
            End If
            rowAuxSpeciesRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowAuxSpeciesRow)
            Return rowAuxSpeciesRow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function FindByAuxSpecies_GUID(ByVal AuxSpecies_GUID As System.Guid) As AuxSpeciesRow
            Return CType(Me.Rows.Find(New Object() {AuxSpecies_GUID}),AuxSpeciesRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As AuxSpeciesDataTable = CType(MyBase.Clone,AuxSpeciesDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New AuxSpeciesDataTable()
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Friend Sub InitVars()
            Me.columnAuxSpecies_GUID = MyBase.Columns("AuxSpecies_GUID")
            Me.columnAuxSpecies_RegistrationUnitGUID = MyBase.Columns("AuxSpecies_RegistrationUnitGUID")
            Me.columnAuxSpecies_DefaultLifeFormGUID = MyBase.Columns("AuxSpecies_DefaultLifeFormGUID")
            Me.columnAuxSpecies_Symbol = MyBase.Columns("AuxSpecies_Symbol")
            Me.columnAuxSpecies_ScientificName = MyBase.Columns("AuxSpecies_ScientificName")
            Me.columnAuxSpecies_ITIS_TSN = MyBase.Columns("AuxSpecies_ITIS_TSN")
            Me.columnAuxSpecies_Family = MyBase.Columns("AuxSpecies_Family")
            Me.columnAuxSpecies_Genus = MyBase.Columns("AuxSpecies_Genus")
            Me.columnAuxSpecies_IsUnknown = MyBase.Columns("AuxSpecies_IsUnknown")
            Me.columnAuxSpecies_IsUnlisted = MyBase.Columns("AuxSpecies_IsUnlisted")
            Me.columnAuxSpecies_NotBiological = MyBase.Columns("AuxSpecies_NotBiological")
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Private Sub InitClass()
            Me.columnAuxSpecies_GUID = New Global.System.Data.DataColumn("AuxSpecies_GUID", GetType(System.Guid), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnAuxSpecies_GUID)
            Me.columnAuxSpecies_RegistrationUnitGUID = New Global.System.Data.DataColumn("AuxSpecies_RegistrationUnitGUID", GetType(System.Guid), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnAuxSpecies_RegistrationUnitGUID)
            Me.columnAuxSpecies_DefaultLifeFormGUID = New Global.System.Data.DataColumn("AuxSpecies_DefaultLifeFormGUID", GetType(System.Guid), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnAuxSpecies_DefaultLifeFormGUID)
            Me.columnAuxSpecies_Symbol = New Global.System.Data.DataColumn("AuxSpecies_Symbol", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnAuxSpecies_Symbol)
            Me.columnAuxSpecies_ScientificName = New Global.System.Data.DataColumn("AuxSpecies_ScientificName", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnAuxSpecies_ScientificName)
            Me.columnAuxSpecies_ITIS_TSN = New Global.System.Data.DataColumn("AuxSpecies_ITIS_TSN", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnAuxSpecies_ITIS_TSN)
            Me.columnAuxSpecies_Family = New Global.System.Data.DataColumn("AuxSpecies_Family", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnAuxSpecies_Family)
            Me.columnAuxSpecies_Genus = New Global.System.Data.DataColumn("AuxSpecies_Genus", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnAuxSpecies_Genus)
            Me.columnAuxSpecies_IsUnknown = New Global.System.Data.DataColumn("AuxSpecies_IsUnknown", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnAuxSpecies_IsUnknown)
            Me.columnAuxSpecies_IsUnlisted = New Global.System.Data.DataColumn("AuxSpecies_IsUnlisted", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnAuxSpecies_IsUnlisted)
            Me.columnAuxSpecies_NotBiological = New Global.System.Data.DataColumn("AuxSpecies_NotBiological", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnAuxSpecies_NotBiological)
            Me.Constraints.Add(New Global.System.Data.UniqueConstraint("Constraint1", New Global.System.Data.DataColumn() {Me.columnAuxSpecies_GUID}, true))
            Me.columnAuxSpecies_GUID.AllowDBNull = false
            Me.columnAuxSpecies_GUID.Unique = true
            Me.columnAuxSpecies_RegistrationUnitGUID.AllowDBNull = false
            Me.columnAuxSpecies_DefaultLifeFormGUID.AllowDBNull = false
            Me.columnAuxSpecies_Symbol.MaxLength = 10
            Me.columnAuxSpecies_ScientificName.MaxLength = 255
            Me.columnAuxSpecies_Family.MaxLength = 255
            Me.columnAuxSpecies_Genus.MaxLength = 255
            Me.columnAuxSpecies_IsUnknown.AllowDBNull = false
            Me.columnAuxSpecies_IsUnlisted.AllowDBNull = false
            Me.columnAuxSpecies_NotBiological.AllowDBNull = false
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function NewAuxSpeciesRow() As AuxSpeciesRow
            Return CType(Me.NewRow,AuxSpeciesRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New AuxSpeciesRow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(AuxSpeciesRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            RaiseEvent AuxSpeciesRowChanged(Me, New AuxSpeciesRowChangeEvent(CType(e.Row,AuxSpeciesRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            RaiseEvent AuxSpeciesRowChanging(Me, New AuxSpeciesRowChangeEvent(CType(e.Row,AuxSpeciesRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            RaiseEvent AuxSpeciesRowDeleted(Me, New AuxSpeciesRowChangeEvent(CType(e.Row,AuxSpeciesRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            RaiseEvent AuxSpeciesRowDeleting(Me, New AuxSpeciesRowChangeEvent(CType(e.Row,AuxSpeciesRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub RemoveAuxSpeciesRow(ByVal row As AuxSpeciesRow)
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
            attribute2.FixedValue = "AuxSpeciesDataTable"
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
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event CandidatePlotRowChanging As CandidatePlotRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event CandidatePlotRowChanged As CandidatePlotRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event CandidatePlotRowDeleting As CandidatePlotRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event CandidatePlotRowDeleted As CandidatePlotRowChangeEventHandler
        
        Private Sub CandidatePlotDataTable_ColumnChanging(ByVal sender As System.Object, ByVal e As System.Data.DataColumnChangeEventArgs) Handles Me.ColumnChanging
            Try 
                Dim colName As String = e.Column.ColumnName
                If (colName = CandidatePlot_GUIDColumn.ColumnName) Then
                    Me.CandidatePlot_GUIDValidation(sender, e)
                ElseIf (colName = CandidatePlot_RegistrationUnitGUIDColumn.ColumnName) Then 
                    Me.CandidatePlot_RegistrationUnitGUIDValidation(sender, e)
                ElseIf (colName = CandidatePlot_ProjectUnit_GUIDColumn.ColumnName) Then 
                    Me.CandidatePlot_ProjectUnit_GUIDValidation(sender, e)
                ElseIf (colName = CandidatePlot_NameColumn.ColumnName) Then 
                    Me.CandidatePlot_NameValidation(sender, e)
                ElseIf (colName = CandidatePlot_UTM_XColumn.ColumnName) Then 
                    Me.CandidatePlot_UTM_XValidation(sender, e)
                ElseIf (colName = CandidatePlot_UTM_YColumn.ColumnName) Then 
                    Me.CandidatePlot_UTM_YValidation(sender, e)
                ElseIf (colName = CandidatePlot_UTMzoneColumn.ColumnName) Then 
                    Me.CandidatePlot_UTMzoneValidation(sender, e)
                ElseIf (colName = CandidatePlot_CreateDateColumn.ColumnName) Then 
                    Me.CandidatePlot_CreateDateValidation(sender, e)
                ElseIf (colName = CandidatePlot_DNBRpointColumn.ColumnName) Then 
                    Me.CandidatePlot_DNBRpointValidation(sender, e)
                ElseIf (colName = CandidatePlot_DNBRmeanColumn.ColumnName) Then 
                    Me.CandidatePlot_DNBRmeanValidation(sender, e)
                ElseIf (colName = CandidatePlot_DBNRminColumn.ColumnName) Then 
                    Me.CandidatePlot_DBNRminValidation(sender, e)
                ElseIf (colName = CandidatePlot_DNBRmaxColumn.ColumnName) Then 
                    Me.CandidatePlot_DNBRmaxValidation(sender, e)
                ElseIf (colName = CandidatePlot_AcceptColumn.ColumnName) Then 
                    Me.CandidatePlot_AcceptValidation(sender, e)
                ElseIf (colName = CandidatePlot_RejectColumn.ColumnName) Then 
                    Me.CandidatePlot_RejectValidation(sender, e)
                ElseIf (colName = CandidatePlot_RejectWhyColumn.ColumnName) Then 
                    Me.CandidatePlot_RejectWhyValidation(sender, e)
                ElseIf (colName = CandidatePlot_CommentColumn.ColumnName) Then 
                    Me.CandidatePlot_CommentValidation(sender, e)
                ElseIf (colName = CandidatePlot_UV1Column.ColumnName) Then 
                    Me.CandidatePlot_UV1Validation(sender, e)
                ElseIf (colName = CandidatePlot_UV2Column.ColumnName) Then 
                    Me.CandidatePlot_UV2Validation(sender, e)
                ElseIf (colName = CandidatePlot_UV3Column.ColumnName) Then 
                    Me.CandidatePlot_UV3Validation(sender, e)
                End If
            Catch ex As System.Exception
                PELTALIN.ErrorModule.ExceptionHandling.LogExceptionInHandler(ex, False)
            End Try
        End Sub
        
        Private Sub CandidatePlotDataTable_CandidatePlotRowChanged(ByVal sender As System.Object, ByVal e As CandidatePlotRowChangeEvent) Handles Me.CandidatePlotRowChanged
            Try 
                If Me.IsInitialized = False Then
                    Exit Sub
                End If
                If (e.Action = Global.System.Data.DataRowAction.Rollback) Then
                    Exit Sub
                End If
                If ((e.Row.RowState = Global.System.Data.DataRowState.Deleted)  _
                            OrElse (e.Row.RowState = Global.System.Data.DataRowState.Detached)) Then
                    Exit Sub
                End If
                For Each column As Data.DataColumn In e.Row.Table.Columns
                    CandidatePlotDataTable_ColumnChanging(sender, New Global.System.Data.DataColumnChangeEventArgs(e.Row, column, e.Row.Item(column)))
                Next
            Catch ex As System.Exception
                PELTALIN.ErrorModule.ExceptionHandling.LogExceptionInHandler(ex, False)
            End Try
        End Sub
        
        Private Sub CandidatePlot_GUIDValidation(ByVal sender As System.Object, ByVal e As System.Data.DataColumnChangeEventArgs)
            Try 
                If e.Row.GetColumnError(e.Column) <> Nothing Then
                    e.Row.SetColumnError(e.Column, Nothing)
                End If
            Catch ex As System.Exception
                PELTALIN.ErrorModule.ExceptionHandling.LogExceptionInFunction(ex, False)
            End Try
        End Sub
        
        Private Sub CandidatePlot_RegistrationUnitGUIDValidation(ByVal sender As System.Object, ByVal e As System.Data.DataColumnChangeEventArgs)
            Try 
                If e.Row.GetColumnError(e.Column) <> Nothing Then
                    e.Row.SetColumnError(e.Column, Nothing)
                End If
            Catch ex As System.Exception
                PELTALIN.ErrorModule.ExceptionHandling.LogExceptionInFunction(ex, False)
            End Try
        End Sub
        
        Private Sub CandidatePlot_ProjectUnit_GUIDValidation(ByVal sender As System.Object, ByVal e As System.Data.DataColumnChangeEventArgs)
            Try 
                If e.Row.GetColumnError(e.Column) <> Nothing Then
                    e.Row.SetColumnError(e.Column, Nothing)
                End If
            Catch ex As System.Exception
                PELTALIN.ErrorModule.ExceptionHandling.LogExceptionInFunction(ex, False)
            End Try
        End Sub
        
    End Class
    
End Class
End Namespace
