' Defines, inside the PMDataSet typed dataset, a table of protocol versions and a reference-book
' table. ProtocolVersionDataTable builds five columns keyed by ProtocolVersion_GUID, offers typed
' add, find and remove helpers, and re-raises DataTable row events as ProtocolVersionRow events.
' Its shared schema function registers the dataset schema with a caller's schema set, adding it
' only when no byte-identical copy is already there. Reference_BookDataTable handles its own
' ColumnChanging and typed row-changed events. Each column change is routed by column name to a
' per-column routine that clears that column's error, and after a row change every column of the
' row is sent through the same router again.
Option Strict Off
Option Explicit On

Namespace ProtocolManagerDataAccess
Partial Public Class PMDataSet
    Inherits Global.System.Data.DataSet
    
    Partial Public Class ProtocolVersionDataTable
        Inherits Global.System.Data.TypedTableBase(Of ProtocolVersionRow)
        
        ''' <summary>
        ''' Raised from OnRowChanging, after the base DataTable handling, with the row cast to
        ''' ProtocolVersionRow; the other three events follow the same pattern from their matching
        ''' overrides.
        ''' </summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event ProtocolVersionRowChanging As ProtocolVersionRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event ProtocolVersionRowChanged As ProtocolVersionRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event ProtocolVersionRowDeleting As ProtocolVersionRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event ProtocolVersionRowDeleted As ProtocolVersionRowChangeEventHandler
        
        ''' <summary>
        ''' Adds an already built row; the usual DataTable.Rows.Add rules apply, so a row already in
        ''' a table or one repeating an existing ProtocolVersion_GUID is refused with an exception.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Overloads Sub AddProtocolVersionRow(ByVal row As ProtocolVersionRow)
            Me.Rows.Add(row)
        End Sub
        
        ''' <summary>
        ''' Builds, fills and adds a row in one call, taking the protocol link from a parent row
        ''' rather than from a raw GUID.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Overloads Function AddProtocolVersionRow(ByVal ProtocolVersion_GUID As System.Guid, ByVal ProtocolVersion_Family_GUID As System.Guid, ByVal parentProtocolRowByProtocol_ProtocolVersion_FK1 As ProtocolRow, ByVal ProtocolVersion_Description As String, ByVal ProtocolVersion_TimeStamp As Date) As ProtocolVersionRow
            Dim rowProtocolVersionRow As ProtocolVersionRow = CType(Me.NewRow,ProtocolVersionRow)
            ' Array positions must match the column order created in InitClass: GUID, family GUID,
            ' protocol GUID, description, timestamp.
            Dim columnValuesArray() As Object = New Object() {ProtocolVersion_GUID, ProtocolVersion_Family_GUID, Nothing, ProtocolVersion_Description, ProtocolVersion_TimeStamp}
            If (Not (parentProtocolRowByProtocol_ProtocolVersion_FK1) Is Nothing) Then
                ' The first field of the parent row is copied into slot 2, the
                ' ProtocolVersion_Protocol_GUID column; without a parent row that slot stays
                ' Nothing.
                columnValuesArray(2) = parentProtocolRowByProtocol_ProtocolVersion_FK1(0)
            End If
            ' All five values are assigned at once before the row joins the table, so constraint
            ' checks run when Rows.Add is called.
            rowProtocolVersionRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowProtocolVersionRow)
            Return rowProtocolVersionRow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function FindByProtocolVersion_GUID(ByVal ProtocolVersion_GUID As System.Guid) As ProtocolVersionRow
            ' Find searches by primary key, which exists because Constraint1 in InitClass is
            ' created as a primary key; it returns Nothing when no row has that GUID.
            Return CType(Me.Rows.Find(New Object() {ProtocolVersion_GUID}),ProtocolVersionRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            ' The base Clone copies the schema into a fresh table from CreateInstance, but the
            ' column fields would still point at this table's columns until InitVars rebinds them.
            Dim cln As ProtocolVersionDataTable = CType(MyBase.Clone,ProtocolVersionDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            ' Called by the base Clone, so the copy is again a ProtocolVersionDataTable rather
            ' than a plain DataTable.
            Return New ProtocolVersionDataTable()
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Friend Sub InitVars()
            ' Looks columns up by name in an existing column collection, so it depends on the
            ' names used in InitClass.
            Me.columnProtocolVersion_GUID = MyBase.Columns("ProtocolVersion_GUID")
            Me.columnProtocolVersion_Family_GUID = MyBase.Columns("ProtocolVersion_Family_GUID")
            Me.columnProtocolVersion_Protocol_GUID = MyBase.Columns("ProtocolVersion_Protocol_GUID")
            Me.columnProtocolVersion_Description = MyBase.Columns("ProtocolVersion_Description")
            Me.columnProtocolVersion_TimeStamp = MyBase.Columns("ProtocolVersion_TimeStamp")
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Private Sub InitClass()
            ' Creates the columns in the order that AddProtocolVersionRow relies on for its value
            ' array.
            Me.columnProtocolVersion_GUID = New Global.System.Data.DataColumn("ProtocolVersion_GUID", GetType(System.Guid), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnProtocolVersion_GUID)
            Me.columnProtocolVersion_Family_GUID = New Global.System.Data.DataColumn("ProtocolVersion_Family_GUID", GetType(System.Guid), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnProtocolVersion_Family_GUID)
            Me.columnProtocolVersion_Protocol_GUID = New Global.System.Data.DataColumn("ProtocolVersion_Protocol_GUID", GetType(System.Guid), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnProtocolVersion_Protocol_GUID)
            Me.columnProtocolVersion_Description = New Global.System.Data.DataColumn("ProtocolVersion_Description", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnProtocolVersion_Description)
            Me.columnProtocolVersion_TimeStamp = New Global.System.Data.DataColumn("ProtocolVersion_TimeStamp", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnProtocolVersion_TimeStamp)
            ' The final true makes this unique constraint the table's primary key, which
            ' FindByProtocolVersion_GUID needs.
            Me.Constraints.Add(New Global.System.Data.UniqueConstraint("Constraint1", New Global.System.Data.DataColumn() {Me.columnProtocolVersion_GUID}, true))
            ' The key column rejects null values; the description is capped at 4000 characters,
            ' while the other columns keep their defaults.
            Me.columnProtocolVersion_GUID.AllowDBNull = false
            Me.columnProtocolVersion_GUID.Unique = true
            Me.columnProtocolVersion_Description.MaxLength = 4000
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function NewProtocolVersionRow() As ProtocolVersionRow
            ' The cast holds because NewRowFromBuilder makes NewRow produce ProtocolVersionRow
            ' instances.
            Return CType(Me.NewRow,ProtocolVersionRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            ' Every row the table creates passes through here, so rows are always the typed
            ' ProtocolVersionRow.
            Return New ProtocolVersionRow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(ProtocolVersionRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            ' The base class runs first; the typed event is raised only if it has handlers, so no
            ' event argument object is built when nobody listens.
            MyBase.OnRowChanged(e)
            If (Not (Me.ProtocolVersionRowChangedEvent) Is Nothing) Then
                RaiseEvent ProtocolVersionRowChanged(Me, New ProtocolVersionRowChangeEvent(CType(e.Row,ProtocolVersionRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            ' Same order as OnRowChanged: base handling, then the typed event only when it has
            ' subscribers.
            MyBase.OnRowChanging(e)
            If (Not (Me.ProtocolVersionRowChangingEvent) Is Nothing) Then
                RaiseEvent ProtocolVersionRowChanging(Me, New ProtocolVersionRowChangeEvent(CType(e.Row,ProtocolVersionRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            ' Raised after deletion; e.Row is the deleted row cast to its typed class.
            MyBase.OnRowDeleted(e)
            If (Not (Me.ProtocolVersionRowDeletedEvent) Is Nothing) Then
                RaiseEvent ProtocolVersionRowDeleted(Me, New ProtocolVersionRowChangeEvent(CType(e.Row,ProtocolVersionRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            ' Raised before deletion, passing the row and action on unchanged.
            MyBase.OnRowDeleting(e)
            If (Not (Me.ProtocolVersionRowDeletingEvent) Is Nothing) Then
                RaiseEvent ProtocolVersionRowDeleting(Me, New ProtocolVersionRowChangeEvent(CType(e.Row,ProtocolVersionRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub RemoveProtocolVersionRow(ByVal row As ProtocolVersionRow)
            ' Rows.Remove takes the row out of the table directly instead of marking it deleted,
            ' so no deleted row is left for an update to send.
            Me.Rows.Remove(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Shared Function GetTypedTableSchema(ByVal xs As Global.System.Xml.Schema.XmlSchemaSet) As Global.System.Xml.Schema.XmlSchemaComplexType
            ' Builds the XML schema type used when the table is serialized on its own: a sequence
            ' of two wildcard elements plus two fixed attributes.
            Dim type As Global.System.Xml.Schema.XmlSchemaComplexType = New Global.System.Xml.Schema.XmlSchemaComplexType()
            Dim sequence As Global.System.Xml.Schema.XmlSchemaSequence = New Global.System.Xml.Schema.XmlSchemaSequence()
            Dim ds As PMDataSet = New PMDataSet()
            Dim any1 As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny()
            ' First wildcard: any number of elements from the XML Schema namespace, from zero up
            ' to Decimal.MaxValue, validated laxly.
            any1.Namespace = "http://www.w3.org/2001/XMLSchema"
            any1.MinOccurs = New Decimal(0)
            any1.MaxOccurs = Decimal.MaxValue
            any1.ProcessContents = Global.System.Xml.Schema.XmlSchemaContentProcessing.Lax
            sequence.Items.Add(any1)
            Dim any2 As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny()
            ' Second wildcard: at least one element from the diffgram namespace, which carries the
            ' row data.
            any2.Namespace = "urn:schemas-microsoft-com:xml-diffgram-v1"
            any2.MinOccurs = New Decimal(1)
            any2.ProcessContents = Global.System.Xml.Schema.XmlSchemaContentProcessing.Lax
            sequence.Items.Add(any2)
            Dim attribute1 As Global.System.Xml.Schema.XmlSchemaAttribute = New Global.System.Xml.Schema.XmlSchemaAttribute()
            ' Fixed attributes record the dataset namespace and the table class name, which lets a
            ' reader identify which typed table the content belongs to.
            attribute1.Name = "namespace"
            attribute1.FixedValue = ds.Namespace
            type.Attributes.Add(attribute1)
            Dim attribute2 As Global.System.Xml.Schema.XmlSchemaAttribute = New Global.System.Xml.Schema.XmlSchemaAttribute()
            attribute2.Name = "tableTypeName"
            attribute2.FixedValue = "ProtocolVersionDataTable"
            type.Attributes.Add(attribute2)
            type.Particle = sequence
            ' The full dataset schema is added to xs below unless an identical schema is already
            ' registered under the same target namespace.
            Dim dsSchema As Global.System.Xml.Schema.XmlSchema = ds.GetSchemaSerializable
            If xs.Contains(dsSchema.TargetNamespace) Then
                Dim s1 As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream()
                Dim s2 As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream()
                Try 
                    Dim schema As Global.System.Xml.Schema.XmlSchema = Nothing
                    ' The candidate schema is serialized once into s1; each registered schema for
                    ' the namespace is serialized into s2 for comparison.
                    dsSchema.Write(s1)
                    Dim schemas As Global.System.Collections.IEnumerator = xs.Schemas(dsSchema.TargetNamespace).GetEnumerator
                    Do While schemas.MoveNext
                        schema = CType(schemas.Current,Global.System.Xml.Schema.XmlSchema)
                        ' s2 is truncated before each write so no bytes from the previous schema
                        ' remain.
                        s2.SetLength(0)
                        schema.Write(s2)
                        ' Bytes are compared only when lengths match; for example, 500 against 480
                        ' bytes skips straight to the next schema.
                        If (s1.Length = s2.Length) Then
                            s1.Position = 0
                            s2.Position = 0
                            
                            ' Reads both streams in step and stops at the end of s1 or at the
                            ' first differing byte; with 500 bytes and a difference at byte 120,
                            ' s1 stops at position 120, not 500.
                            Do While ((s1.Position <> s1.Length)  _
                                        AndAlso (s1.ReadByte = s2.ReadByte))
                                
                                
                            Loop
                            ' Reaching the end of s1 means every byte matched, so the existing
                            ' schema is reused and xs is left unchanged.
                            If (s1.Position = s1.Length) Then
                                Return type
                            End If
                        End If
                        
                    Loop
                Finally
                    ' The streams are closed on every exit path, including the early return for a
                    ' matching schema.
                    If (Not (s1) Is Nothing) Then
                        s1.Close
                    End If
                    If (Not (s2) Is Nothing) Then
                        s2.Close
                    End If
                End Try
            End If
            ' Reached when no registered schema matched or the namespace was absent.
            xs.Add(dsSchema)
            Return type
        End Function
    End Class
    
    '''<summary>
    '''Represents the strongly named DataTable class.
    '''</summary>
    <Global.System.Serializable(),  _
     Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedTableSchema")>  _
    Partial Public Class Reference_BookDataTable
        Inherits Global.System.Data.TypedTableBase(Of Reference_BookRow)
        
        ''' <summary>
        ''' Runs for every column change on this table and also when called by the row-changed
        ''' handler below; the column name selects the matching validation routine, and unknown
        ''' columns are ignored.
        ''' </summary>
        Private Sub Reference_BookDataTable_ColumnChanging(ByVal sender As Object, ByVal e As System.Data.DataColumnChangeEventArgs) Handles Me.ColumnChanging
            Try
                Dim columnName As String = e.Column.ColumnName
                If columnName = Book_GUIDColumn.ColumnName Then
                    Book_GUIDValidation(sender, e)
                ElseIf columnName = Book_ShortNameColumn.ColumnName Then
                    Book_ShortNameValidation(sender, e)
                ElseIf columnName = Book_AuthorsColumn.ColumnName Then
                    Book_AuthorsValidation(sender, e)
                ElseIf columnName = Book_TitleColumn.ColumnName Then
                    Book_TitleValidation(sender, e)
                ElseIf columnName = Book_EditionColumn.ColumnName Then
                    Book_EditionValidation(sender, e)
                ElseIf columnName = Book_PublisherLocationColumn.ColumnName Then
                    Book_PublisherLocationValidation(sender, e)
                ElseIf columnName = Book_PublisherNameColumn.ColumnName Then
                    Book_PublisherNameValidation(sender, e)
                ElseIf columnName = Book_PublicationYearColumn.ColumnName Then
                    Book_PublicationYearValidation(sender, e)
                ElseIf columnName = Book_NotesColumn.ColumnName Then
                    Book_NotesValidation(sender, e)
                End If
            Catch ex As Exception
                ' Any exception is passed to ErrorModule.ExceptionHandling and not rethrown, so a
                ' failing check never blocks the column change.
                ErrorModule.ExceptionHandling.LogExceptionInHandler(ex, False)
            End Try
        End Sub


        ''' <summary>
        ''' After a row change, every column is run through the column router again so errors on
        ''' every column are rechecked, not only on the edited one.
        ''' </summary>
        Private Sub Reference_BookDataTable_Reference_BookRowChanged(ByVal sender As Object, ByVal e As Reference_BookRowChangeEvent) Handles Me.Reference_BookRowChanged
            Try
                ' Rolled-back, deleted and detached rows are skipped, because reading column
                ' values from a deleted row throws; And evaluates all three tests, and all must
                ' hold.
                If ((e.Action <> System.Data.DataRowAction.Rollback) And (e.Row.RowState <> System.Data.DataRowState.Deleted) And (e.Row.RowState <> System.Data.DataRowState.Detached)) Then
                    For Each column As DataColumn In e.Row.Table.Columns
                        ' Builds change arguments that carry the row's current value for each
                        ' column, imitating a change of that column to its present value.
                        Reference_BookDataTable_ColumnChanging(sender, New System.Data.DataColumnChangeEventArgs(e.Row, column, e.Row(column)))
                    Next
                End If
            Catch ex As Exception
                ErrorModule.ExceptionHandling.LogExceptionInHandler(ex, False)
            End Try
        End Sub

        ''' <summary>
        ''' Clears any error text on the column; GetColumnError returns an empty string when none is
        ''' set, which VB treats as equal to Nothing, so only a non-empty error is reset.
        ''' </summary>
        Private Sub Book_GUIDValidation(ByVal sender As Object, ByVal e As System.Data.DataColumnChangeEventArgs)
            Try
                If e.Row.GetColumnError(e.Column) <> Nothing Then
                    e.Row.SetColumnError(e.Column, Nothing)
                End If
            Catch ex As Exception
                ErrorModule.ExceptionHandling.LogExceptionInFunction(ex, False)
            End Try
        End Sub

        ''' <summary>
        ''' Same error-clearing step as Book_GUIDValidation, applied to the short name column.
        ''' </summary>
        Private Sub Book_ShortNameValidation(ByVal sender As Object, ByVal e As System.Data.DataColumnChangeEventArgs)
            Try
                If e.Row.GetColumnError(e.Column) <> Nothing Then
                    e.Row.SetColumnError(e.Column, Nothing)
                End If
            Catch ex As Exception
                ErrorModule.ExceptionHandling.LogExceptionInFunction(ex, False)
            End Try
        End Sub

        ''' <summary>
        ''' Clears an existing error on the authors column, or does nothing if none is set.
        ''' </summary>
        Private Sub Book_AuthorsValidation(ByVal sender As Object, ByVal e As System.Data.DataColumnChangeEventArgs)
            Try
                If e.Row.GetColumnError(e.Column) <> Nothing Then
                    e.Row.SetColumnError(e.Column, Nothing)
                End If
            Catch ex As Exception
                ErrorModule.ExceptionHandling.LogExceptionInFunction(ex, False)
            End Try
        End Sub

        ''' <summary>
        ''' Clears an existing error on the title column; no value check is made.
        ''' </summary>
        Private Sub Book_TitleValidation(ByVal sender As Object, ByVal e As System.Data.DataColumnChangeEventArgs)
            Try
                If e.Row.GetColumnError(e.Column) <> Nothing Then
                    e.Row.SetColumnError(e.Column, Nothing)
                End If
            Catch ex As Exception
                ErrorModule.ExceptionHandling.LogExceptionInFunction(ex, False)
            End Try
        End Sub

        ''' <summary>
        ''' Clears an existing error on the edition column.
        ''' </summary>
        Private Sub Book_EditionValidation(ByVal sender As Object, ByVal e As System.Data.DataColumnChangeEventArgs)
            Try
                If e.Row.GetColumnError(e.Column) <> Nothing Then
                    e.Row.SetColumnError(e.Column, Nothing)
                End If
            Catch ex As Exception
                ErrorModule.ExceptionHandling.LogExceptionInFunction(ex, False)
            End Try
        End Sub

        ''' <summary>
        ''' Clears an existing error on the publisher location column.
        ''' </summary>
        Private Sub Book_PublisherLocationValidation(ByVal sender As Object, ByVal e As System.Data.DataColumnChangeEventArgs)
            Try
                If e.Row.GetColumnError(e.Column) <> Nothing Then
                    e.Row.SetColumnError(e.Column, Nothing)
                End If
            Catch ex As Exception
                ErrorModule.ExceptionHandling.LogExceptionInFunction(ex, False)
            End Try
        End Sub

        ''' <summary>
        ''' Clears an existing error on the publisher name column.
        ''' </summary>
        Private Sub Book_PublisherNameValidation(ByVal sender As Object, ByVal e As System.Data.DataColumnChangeEventArgs)
            Try
                If e.Row.GetColumnError(e.Column) <> Nothing Then
                    e.Row.SetColumnError(e.Column, Nothing)
                End If
            Catch ex As Exception
                ErrorModule.ExceptionHandling.LogExceptionInFunction(ex, False)
            End Try
        End Sub

        ''' <summary>
        ''' Clears an existing error on the publication year column; the value itself is not
        ''' checked, so any year is accepted.
        ''' </summary>
        Private Sub Book_PublicationYearValidation(ByVal sender As Object, ByVal e As System.Data.DataColumnChangeEventArgs)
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
