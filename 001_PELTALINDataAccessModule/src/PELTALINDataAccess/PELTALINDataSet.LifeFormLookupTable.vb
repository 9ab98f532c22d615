' Extends two typed lookup tables of the dataset so that, after a row is added or changed, every
' column of that row is run again through the table's column-changing routine. A row change in the
' base DataTable goes to the OnRowChanged override, which raises the typed RowChanged event. That
' event reaches a handler subscribed with a Handles clause, which loops over the columns and
' passes each one to the column-changing routine along with its current value. For the life-form
' table, the per-column validation routines only clear existing column errors. The rest of that
' class is the generated typed-table plumbing: schema setup, typed row creation and lookup, typed
' events, cloning and XML schema publication. The handlers do nothing until the constructor's
' BeginInit/EndInit sequence has finished, and they log exceptions instead of rethrowing them.
Imports PELTALIN.ErrorModule

Namespace PELTALINDataAccess
Partial Public Class PELTALINDataSet
    Inherits Global.System.Data.DataSet

    Partial Public Class LU_LifeFormDataTable
        Inherits Global.System.Data.TypedTableBase(Of LU_LifeFormRow)

        ''' <summary>
        ''' Reacts to every typed row-changed notification by re-checking each column of the
        ''' affected row, so a whole row is validated once it has been added, modified or committed.
        ''' </summary>
        Private Sub LU_LifeFormDataTable_LU_LifeFormRowChanged(sender As Object, e As PELTALINDataSet.LU_LifeFormRowChangeEvent) Handles Me.LU_LifeFormRowChanged
            ' Any exception is logged through LogExceptionInHandler and swallowed, so a failing
            ' check never propagates back into the DataTable operation that raised the event.
            Try
                ' IsInitialized is False between BeginInit and EndInit in the constructor, so
                ' changes made while the schema is being built are ignored.
                If (Not Me.IsInitialized) Then
                    Exit Sub
                End If

                ' A Rollback (RejectChanges) is skipped, and so are Deleted rows, whose current
                ' values can no longer be read, and Detached rows, which belong to no table; for
                ' example, Rows.Add (Add) and AcceptChanges (Commit) still pass.
                If (Not (e.Action() = System.Data.DataRowAction.Rollback)) And
                   (Not (e.Row.RowState = System.Data.DataRowState.Deleted)) And
                   (Not (e.Row.RowState = System.Data.DataRowState.Detached)) Then

                    Dim theColumn As System.Data.DataColumn
                    ' Table.Columns is this table's column collection, so every column of the row
                    ' is visited in schema order: GUID, Name, Description.
                    For Each theColumn In e.Row.Table.Columns
                        ' The synthetic event args pass the value already stored in the row as the
                        ' proposed value, so the column-changing routine judges the row as it now
                        ' stands.
                        Me.LU_LifeFormDataTable_ColumnChanging(sender, New System.Data.DataColumnChangeEventArgs(e.Row, theColumn, e.Row(theColumn)))
                    Next
                End If

            Catch ex As Exception
                ' Trap any and all exceptions on a column change and log the problem
                ExceptionHandling.LogExceptionInHandler(ex, False)
            End Try
        End Sub

        ''' <summary>
        ''' Performs no real check on the GUID: it only removes any error text left on the column,
        ''' so the column ends up error-free after it runs; exceptions are logged through
        ''' LogExceptionInFunction.
        ''' </summary>
        Private Sub LU_LifeForm_GUIDValidation(sender As Object, e As System.Data.DataColumnChangeEventArgs)
            Try
                ' Only a column that currently carries error text is touched; SetColumnError with
                ' Nothing removes that message.
                If e.Row.GetColumnError(e.Column) <> Nothing Then
                    e.Row.SetColumnError(e.Column, Nothing)
                End If

            Catch ex As Exception
                ' Trap any and all exceptions on a column change and log the problem
                ExceptionHandling.LogExceptionInFunction(ex, False)
            End Try
        End Sub

        ''' <summary>
        ''' Same pattern as the GUID routine, applied to the Name column: any existing column error
        ''' is cleared and nothing else is checked.
        ''' </summary>
        Private Sub LU_LifeForm_NameValidation(sender As Object, e As System.Data.DataColumnChangeEventArgs)
            Try
                If e.Row.GetColumnError(e.Column) <> Nothing Then
                    e.Row.SetColumnError(e.Column, Nothing)
                End If

            Catch ex As Exception
                ' Trap any and all exceptions on a column change and log the problem
                ExceptionHandling.LogExceptionInFunction(ex, False)
            End Try
        End Sub

        ''' <summary>
        ''' Same pattern applied to the Description column; length and null rules are enforced by
        ''' the column settings in InitClass, not here.
        ''' </summary>
        Private Sub LU_LifeForm_DescriptionValidation(sender As Object, e As System.Data.DataColumnChangeEventArgs)
            Try
                If e.Row.GetColumnError(e.Column) <> Nothing Then
                    e.Row.SetColumnError(e.Column, Nothing)
                End If

            Catch ex As Exception
                ' Trap any and all exceptions on a column change and log the problem
                ExceptionHandling.LogExceptionInFunction(ex, False)
            End Try
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub New()
            MyBase.New
            Me.TableName = "LU_LifeForm"
            ' BeginInit and EndInit bracket the schema construction so that IsInitialized stays
            ' False until all columns and constraints exist.
            Me.BeginInit
            Me.InitClass
            Me.EndInit
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Friend Sub New(ByVal table As Global.System.Data.DataTable)
            MyBase.New
            Me.TableName = table.TableName
            ' The source table must belong to a DataSet, otherwise reading table.DataSet throws a
            ' NullReferenceException; each setting is copied only where it differs from the
            ' dataset's, so matching values stay inherited.
            If (table.CaseSensitive <> table.DataSet.CaseSensitive) Then
                Me.CaseSensitive = table.CaseSensitive
            End If
            ' Locales are compared by their culture names rather than by reference.
            If (table.Locale.ToString <> table.DataSet.Locale.ToString) Then
                Me.Locale = table.Locale
            End If
            If (table.Namespace <> table.DataSet.Namespace) Then
                Me.Namespace = table.Namespace
            End If
            ' Prefix and MinimumCapacity are copied whatever their value; no columns are created
            ' by this constructor.
            Me.Prefix = table.Prefix
            Me.MinimumCapacity = table.MinimumCapacity
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Sub New(ByVal info As Global.System.Runtime.Serialization.SerializationInfo, ByVal context As Global.System.Runtime.Serialization.StreamingContext)
            MyBase.New(info, context)
            ' The base constructor restores the columns from the serialized data, so InitVars only
            ' has to rebind the typed column fields to them by name.
            Me.InitVars
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property LU_LifeForm_GUIDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnLU_LifeForm_GUID
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property LU_LifeForm_NameColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnLU_LifeForm_Name
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property LU_LifeForm_DescriptionColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnLU_LifeForm_Description
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
         Global.System.ComponentModel.Browsable(false)>  _
        Public ReadOnly Property Count() As Integer
            Get
                ' Rows.Count also includes rows marked Deleted that have not yet been accepted.
                Return Me.Rows.Count
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Default ReadOnly Property Item(ByVal index As Integer) As LU_LifeFormRow
            Get
                ' An index out of range throws from Rows; the cast holds because NewRowFromBuilder
                ' makes every row of this table a LU_LifeFormRow.
                Return CType(Me.Rows(index),LU_LifeFormRow)
            End Get
        End Property

        ''' <summary>
        ''' The four typed events are raised by the OnRow overrides below and carry the typed row
        ''' together with the DataRowAction.
        ''' </summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event LU_LifeFormRowChanging As LU_LifeFormRowChangeEventHandler

        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event LU_LifeFormRowChanged As LU_LifeFormRowChangeEventHandler

        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event LU_LifeFormRowDeleting As LU_LifeFormRowChangeEventHandler

        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event LU_LifeFormRowDeleted As LU_LifeFormRowChangeEventHandler

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Overloads Sub AddLU_LifeFormRow(ByVal row As LU_LifeFormRow)
            ' The row should come from NewLU_LifeFormRow; a duplicate GUID throws
            ' ConstraintException, a null column throws NoNullAllowedException, and a row that
            ' already belongs to a table is rejected with an ArgumentException.
            Me.Rows.Add(row)
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Overloads Function AddLU_LifeFormRow(ByVal LU_LifeForm_GUID As System.Guid, ByVal LU_LifeForm_Name As String, ByVal LU_LifeForm_Description As String) As LU_LifeFormRow
            Dim rowLU_LifeFormRow As LU_LifeFormRow = CType(Me.NewRow,LU_LifeFormRow)
            Dim columnValuesArray() As Object = New Object() {LU_LifeForm_GUID, LU_LifeForm_Name, LU_LifeForm_Description}
            ' The array order must match the column order set in InitClass (GUID, Name,
            ' Description); for example, a Name of 51 characters exceeds MaxLength 50 and is
            ' rejected when the values are assigned.
            rowLU_LifeFormRow.ItemArray = columnValuesArray
            ' Adding the row raises RowChanging and RowChanged with action Add, which drives the
            ' column re-check handler at the top of the class.
            Me.Rows.Add(rowLU_LifeFormRow)
            Return rowLU_LifeFormRow
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function FindByLU_LifeForm_GUID(ByVal LU_LifeForm_GUID As System.Guid) As LU_LifeFormRow
            ' Find works because Constraint1 marks the GUID column as primary key; it returns
            ' Nothing when no row has that GUID.
            Return CType(Me.Rows.Find(New Object() {LU_LifeForm_GUID}),LU_LifeFormRow)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            ' After the base copy, InitVars rebinds the typed column fields by name, so the
            ' clone's accessors return the clone's own columns.
            Dim cln As LU_LifeFormDataTable = CType(MyBase.Clone,LU_LifeFormDataTable)
            cln.InitVars
            Return cln
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            ' Used by base DataTable operations such as Clone to create an instance of the typed
            ' table rather than a plain DataTable.
            Return New LU_LifeFormDataTable()
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Friend Sub InitVars()
            ' A column name that is not found leaves the field set to Nothing, and the matching
            ' column property then returns Nothing.
            Me.columnLU_LifeForm_GUID = MyBase.Columns("LU_LifeForm_GUID")
            Me.columnLU_LifeForm_Name = MyBase.Columns("LU_LifeForm_Name")
            Me.columnLU_LifeForm_Description = MyBase.Columns("LU_LifeForm_Description")
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Private Sub InitClass()
            ' The order in which columns are added fixes the ItemArray order that
            ' AddLU_LifeFormRow relies on.
            Me.columnLU_LifeForm_GUID = New Global.System.Data.DataColumn("LU_LifeForm_GUID", GetType(System.Guid), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnLU_LifeForm_GUID)
            Me.columnLU_LifeForm_Name = New Global.System.Data.DataColumn("LU_LifeForm_Name", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnLU_LifeForm_Name)
            Me.columnLU_LifeForm_Description = New Global.System.Data.DataColumn("LU_LifeForm_Description", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnLU_LifeForm_Description)
            ' The final True makes this unique constraint the primary key, which is what lets
            ' FindByLU_LifeForm_GUID use Rows.Find.
            Me.Constraints.Add(New Global.System.Data.UniqueConstraint("Constraint1", New Global.System.Data.DataColumn() {Me.columnLU_LifeForm_GUID}, true))
            Me.columnLU_LifeForm_GUID.AllowDBNull = false
            Me.columnLU_LifeForm_GUID.Unique = true
            Me.columnLU_LifeForm_Name.AllowDBNull = false
            ' String lengths are limited to 50 characters for Name and 255 for Description; a
            ' 300-character description would be refused.
            Me.columnLU_LifeForm_Name.MaxLength = 50
            Me.columnLU_LifeForm_Description.AllowDBNull = false
            Me.columnLU_LifeForm_Description.MaxLength = 255
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function NewLU_LifeFormRow() As LU_LifeFormRow
            ' The new row is detached and only enters the table through AddLU_LifeFormRow; all
            ' three columns must be filled first, since none allows null.
            Return CType(Me.NewRow,LU_LifeFormRow)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            ' NewRow calls this builder hook, which is why every row of this table can be cast to
            ' LU_LifeFormRow.
            Return New LU_LifeFormRow(builder)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(LU_LifeFormRow)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            ' The base handlers run first; the typed event is raised only when a handler is
            ' attached, and the Handles clause on the row-changed handler attaches one, so every
            ' change reaches it through this path.
            MyBase.OnRowChanged(e)
            If (Not (Me.LU_LifeFormRowChangedEvent) Is Nothing) Then
                RaiseEvent LU_LifeFormRowChanged(Me, New LU_LifeFormRowChangeEvent(CType(e.Row,LU_LifeFormRow), e.Action))
            End If
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            ' Raised before a change is applied; if a listener throws here, the change does not go
            ' through.
            MyBase.OnRowChanging(e)
            If (Not (Me.LU_LifeFormRowChangingEvent) Is Nothing) Then
                RaiseEvent LU_LifeFormRowChanging(Me, New LU_LifeFormRowChangeEvent(CType(e.Row,LU_LifeFormRow), e.Action))
            End If
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            ' The typed row passed along is already marked Deleted, so its current values cannot
            ' be read.
            MyBase.OnRowDeleted(e)
            If (Not (Me.LU_LifeFormRowDeletedEvent) Is Nothing) Then
                RaiseEvent LU_LifeFormRowDeleted(Me, New LU_LifeFormRowChangeEvent(CType(e.Row,LU_LifeFormRow), e.Action))
            End If
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            ' Raised before a deletion; the row's values can still be read at this point.
            MyBase.OnRowDeleting(e)
            If (Not (Me.LU_LifeFormRowDeletingEvent) Is Nothing) Then
                RaiseEvent LU_LifeFormRowDeleting(Me, New LU_LifeFormRowChangeEvent(CType(e.Row,LU_LifeFormRow), e.Action))
            End If
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub RemoveLU_LifeFormRow(ByVal row As LU_LifeFormRow)
            ' Rows.Remove detaches the row at once instead of marking it Deleted, so no delete is
            ' left pending for a later update.
            Me.Rows.Remove(row)
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Shared Function GetTypedTableSchema(ByVal xs As Global.System.Xml.Schema.XmlSchemaSet) As Global.System.Xml.Schema.XmlSchemaComplexType
            ' Builds the XML schema type for this table: a sequence of any-elements plus two fixed
            ' attributes that name the dataset namespace and the table type; the dataset schema is
            ' also added to xs unless an identical copy is already there.
            Dim type As Global.System.Xml.Schema.XmlSchemaComplexType = New Global.System.Xml.Schema.XmlSchemaComplexType()
            Dim sequence As Global.System.Xml.Schema.XmlSchemaSequence = New Global.System.Xml.Schema.XmlSchemaSequence()
            Dim ds As PELTALINDataSet = New PELTALINDataSet()
            Dim any1 As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny()
            ' The first wildcard accepts any number of elements from the XML Schema namespace,
            ' from zero up to Decimal.MaxValue, which stands for unbounded.
            any1.Namespace = "http://www.w3.org/2001/XMLSchema"
            any1.MinOccurs = New Decimal(0)
            any1.MaxOccurs = Decimal.MaxValue
            any1.ProcessContents = Global.System.Xml.Schema.XmlSchemaContentProcessing.Lax
            sequence.Items.Add(any1)
            Dim any2 As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny()
            ' The second wildcard requires at least one element from the diffgram namespace, in
            ' which DataSet change data is written.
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
            attribute2.FixedValue = "LU_LifeFormDataTable"
            type.Attributes.Add(attribute2)
            type.Particle = sequence
            Dim dsSchema As Global.System.Xml.Schema.XmlSchema = ds.GetSchemaSerializable
            ' Only schemas already registered under the dataset's target namespace are compared;
            ' if there are none, the dataset schema is added directly.
            If xs.Contains(dsSchema.TargetNamespace) Then
                Dim s1 As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream()
                Dim s2 As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream()
                Try 
                    Dim schema As Global.System.Xml.Schema.XmlSchema = Nothing
                    ' The dataset schema is serialized once into s1, and each candidate is written
                    ' to s2 so the two can be compared as bytes.
                    dsSchema.Write(s1)
                    Dim schemas As Global.System.Collections.IEnumerator = xs.Schemas(dsSchema.TargetNamespace).GetEnumerator
                    Do While schemas.MoveNext
                        schema = CType(schemas.Current,Global.System.Xml.Schema.XmlSchema)
                        ' s2 is reused for every candidate and truncated to empty before each
                        ' write.
                        s2.SetLength(0)
                        schema.Write(s2)
                        ' Schemas that serialize to different lengths are treated as different
                        ' without comparing their bytes.
                        If (s1.Length = s2.Length) Then
                            s1.Position = 0
                            s2.Position = 0

                            ' Reads both streams in step and stops at the end of s1 or at the
                            ' first pair of bytes that differ.
                            Do While ((s1.Position <> s1.Length)  _
                                        AndAlso (s1.ReadByte = s2.ReadByte))


                            Loop
                            ' Reaching the end of s1 is taken as a match, so the type is returned
                            ' without adding a duplicate schema to xs.
                            If (s1.Position = s1.Length) Then
                                Return type
                            End If
                        End If

                    Loop
                Finally
                    ' The Finally block closes both streams on every exit, including the early
                    ' Return.
                    If (Not (s1) Is Nothing) Then
                        s1.Close
                    End If
                    If (Not (s2) Is Nothing) Then
                        s2.Close
                    End If
                End Try
            End If
            ' No equal schema was found under the namespace, so the dataset schema is registered
            ' before the type is returned.
            xs.Add(dsSchema)
            Return type
        End Function
    End Class

    '''<summary>
    '''Represents the strongly named DataTable class.
    '''</summary>
    <Global.System.Serializable(),  _
     Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedTableSchema")>  _
    Partial Public Class LU_MacroPlot_TypeDataTable
        Inherits Global.System.Data.TypedTableBase(Of LU_MacroPlot_TypeRow)

        ''' <summary>
        ''' Sends each column change to the validation routine for that column, chosen by comparing
        ''' column names; a column with no matching name is left unchecked, and exceptions are
        ''' logged rather than rethrown.
        ''' </summary>
        Private Sub LU_MacroPlot_TypeDataTable_ColumnChanging(sender As Object, e As System.Data.DataColumnChangeEventArgs) Handles Me.ColumnChanging
            Try
                Dim colName As String = e.Column.ColumnName
                If (colName = Me.LU_MacroPlotType_GUIDColumn.ColumnName) Then
                    Me.LU_MacroPlotType_GUIDValidation(sender, e)
                ElseIf (colName = Me.LU_MacroPlotType_NameColumn.ColumnName) Then
                    Me.LU_MacroPlotType_NameValidation(sender, e)
                ElseIf (colName = Me.LU_MacroPlotType_DescriptionColumn.ColumnName) Then
                    Me.LU_MacroPlotType_DescriptionValidation(sender, e)
                End If

            Catch ex As Exception
                ' Trap any and all exceptions on a column change and log the problem
                ExceptionHandling.LogExceptionInHandler(ex, False)
            End Try
        End Sub

        ''' <summary>
        ''' Mirrors the life-form handler: once initialization is complete, and after any change
        ''' that is not a rollback to a row that is neither deleted nor detached, every column is
        ''' passed through the column-changing dispatcher.
        ''' </summary>
        Private Sub LU_MacroPlot_TypeDataTable_LU_MacroPlot_TypeRowChanged(sender As Object, e As PELTALINDataSet.LU_MacroPlot_TypeRowChangeEvent) Handles Me.LU_MacroPlot_TypeRowChanged
            Try
                If (Not Me.IsInitialized) Then
                    Exit Sub
                End If

                ' The same exclusions apply: Rollback actions, and rows that are Deleted or
                ' Detached.
                If (Not (e.Action() = System.Data.DataRowAction.Rollback)) And
                   (Not (e.Row.RowState = System.Data.DataRowState.Deleted)) And
                   (Not (e.Row.RowState = System.Data.DataRowState.Detached)) Then

                    Dim theColumn As System.Data.DataColumn
                    For Each theColumn In e.Row.Table.Columns
                        ' Each column's stored value is passed as the proposed value, so the
                        ' dispatcher runs the matching validation routine against the row as it
                        ' stands.
                        Me.LU_MacroPlot_TypeDataTable_ColumnChanging(sender, New System.Data.DataColumnChangeEventArgs(e.Row, theColumn, e.Row(theColumn)))
                    Next
                End If

            Catch ex As Exception
                ' Trap any and all exceptions on a column change and log the problem
                ExceptionHandling.LogExceptionInHandler(ex, False)
            End Try
        End Sub

    End Class

End Class
End Namespace
