' Extends two typed DataSet tables. ProjectUnitDataTable supplies the XML schema provider routine
' that publishes its table type. RegistrationUnitDataTable holds registration units keyed by a
' Guid and checks their column values. Each column change goes through one dispatcher to a
' per-column validator. When the RegistrationUnitRowChanged event fires, the dispatcher runs again
' for every column, so each error is recomputed against the stored values. Problems are recorded
' as row column errors rather than thrown, and any exception inside validation is logged and
' swallowed, so an edit is never blocked by this code.
Option Strict Off
Option Explicit On

Imports PELTALIN.ErrorModule.ExceptionHandling
Namespace PELTALINDataAccess
Partial Public Class PELTALINDataSet
    Inherits Global.System.Data.DataSet
    
    Partial Public Class ProjectUnitDataTable
        Inherits Global.System.Data.TypedTableBase(Of ProjectUnitRow)
        
        ''' <summary>
        ''' Builds the XML complex type for this table and makes sure the DataSet schema is in xs.
        ''' The type allows lax wildcards from the XML Schema namespace (zero or more) and from the
        ''' diffgram namespace (at least one). It also carries fixed attributes naming the DataSet
        ''' namespace and the table type. The DataSet schema is added to xs only when xs does not
        ''' already hold a byte-identical schema for the same target namespace.
        ''' </summary>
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
            ' A throwaway DataSet instance supplies the namespace and the serializable schema; it
            ' is not kept after the call returns.
            attribute1.FixedValue = ds.Namespace
            type.Attributes.Add(attribute1)
            Dim attribute2 As Global.System.Xml.Schema.XmlSchemaAttribute = New Global.System.Xml.Schema.XmlSchemaAttribute()
            attribute2.Name = "tableTypeName"
            attribute2.FixedValue = "ProjectUnitDataTable"
            type.Attributes.Add(attribute2)
            type.Particle = sequence
            Dim dsSchema As Global.System.Xml.Schema.XmlSchema = ds.GetSchemaSerializable
            ' Comparison is only needed when the namespace is already registered; otherwise the
            ' schema is added directly below.
            If xs.Contains(dsSchema.TargetNamespace) Then
                Dim s1 As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream()
                Dim s2 As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream()
                Try 
                    Dim schema As Global.System.Xml.Schema.XmlSchema = Nothing
                    ' The DataSet schema is serialized once, and each candidate schema is compared
                    ' with these bytes.
                    dsSchema.Write(s1)
                    Dim schemas As Global.System.Collections.IEnumerator = xs.Schemas(dsSchema.TargetNamespace).GetEnumerator
                    Do While schemas.MoveNext
                        schema = CType(schemas.Current,Global.System.Xml.Schema.XmlSchema)
                        ' Truncating s2 before each candidate stops the bytes of a previous,
                        ' longer schema from leaking into the next comparison.
                        s2.SetLength(0)
                        schema.Write(s2)
                        ' Different lengths cannot be identical, so the byte-by-byte scan is
                        ' skipped for them.
                        If (s1.Length = s2.Length) Then
                            s1.Position = 0
                            s2.Position = 0
                            
                            ' Each ReadByte advances both streams in step. The loop ends either at
                            ' the end of s1 or just after the first differing byte. For example,
                            ' with two 10-byte streams that differ at the fourth byte, s1.Position
                            ' stops at 4, not 10, so that candidate is rejected.
                            Do While ((s1.Position <> s1.Length)  _
                                        AndAlso (s1.ReadByte = s2.ReadByte))
                                
                                
                            Loop
                            If (s1.Position = s1.Length) Then
                                ' An identical schema is already present, so returning here avoids
                                ' adding a duplicate to xs.
                                Return type
                            End If
                        End If
                        
                    Loop
                Finally
                    ' The Finally block also runs on the early Return above, so both streams are
                    ' closed on every path.
                    If (Not (s1) Is Nothing) Then
                        s1.Close
                    End If
                    If (Not (s2) Is Nothing) Then
                        s2.Close
                    End If
                End Try
            End If
            ' Reached when the namespace is absent or no registered schema matched byte for byte.
            xs.Add(dsSchema)
            Return type
        End Function
        
        ''' <summary>
        ''' Declared WithEvents, so any handler for the adapter's events can bind through a Handles
        ''' clause.
        ''' </summary>
        Private WithEvents _adapter As Global.System.Data.SqlClient.SqlDataAdapter
        
    End Class
    
    '''<summary>
    '''Represents the strongly named DataTable class.
    '''</summary>
    <Global.System.Serializable(),  _
     Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedTableSchema")>  _
    Partial Public Class RegistrationUnitDataTable
        Inherits Global.System.Data.TypedTableBase(Of RegistrationUnitRow)
        
        ''' <summary>
        ''' Column setup runs between BeginInit and EndInit. IsInitialized stays False until
        ''' EndInit, and the RowChanged handler below relies on that to ignore events raised during
        ''' setup.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub New()
            MyBase.New
            Me.TableName = "RegistrationUnit"
            Me.BeginInit
            Me.InitClass
            Me.EndInit
        End Sub
        
        ''' <summary>
        ''' Copies settings from an existing table. CaseSensitive, Locale and Namespace are copied
        ''' only when they differ from the parent DataSet, so matching values keep following the
        ''' DataSet. The source table must belong to a DataSet, because table.DataSet is
        ''' dereferenced without a check.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Friend Sub New(ByVal table As Global.System.Data.DataTable)
            MyBase.New
            Me.TableName = table.TableName
            If (table.CaseSensitive <> table.DataSet.CaseSensitive) Then
                Me.CaseSensitive = table.CaseSensitive
            End If
            ' Locales are compared by their names, so two distinct CultureInfo objects for the
            ' same culture count as equal.
            If (table.Locale.ToString <> table.DataSet.Locale.ToString) Then
                Me.Locale = table.Locale
            End If
            If (table.Namespace <> table.DataSet.Namespace) Then
                Me.Namespace = table.Namespace
            End If
            Me.Prefix = table.Prefix
            Me.MinimumCapacity = table.MinimumCapacity
        End Sub
        
        ''' <summary>
        ''' Deserialization restores the columns through the base constructor. InitVars then rebinds
        ''' the typed column fields to those restored columns.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Sub New(ByVal info As Global.System.Runtime.Serialization.SerializationInfo, ByVal context As Global.System.Runtime.Serialization.StreamingContext)
            MyBase.New(info, context)
            Me.InitVars
        End Sub
        
        ''' <summary>
        ''' This accessor and the other column accessors return fields cached by InitVars, so they
        ''' are Nothing until InitVars has run.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property RegistrationUnit_GUIDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnRegistrationUnit_GUID
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property RegistrationUnit_NameColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnRegistrationUnit_Name
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property RegistrationUnit_CommentColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnRegistrationUnit_Comment
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property RegistrationUnit_UV1Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnRegistrationUnit_UV1
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property RegistrationUnit_UV2Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnRegistrationUnit_UV2
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property RegistrationUnit_UV3Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnRegistrationUnit_UV3
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
         Global.System.ComponentModel.Browsable(false)>  _
        Public ReadOnly Property Count() As Integer
            Get
                ' Gives the same number as Rows.Count, exposed for typed callers and hidden from
                ' designers.
                Return Me.Rows.Count
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Default ReadOnly Property Item(ByVal index As Integer) As RegistrationUnitRow
            Get
                ' The index goes straight to Rows, so an out-of-range index throws there; the cast
                ' assumes every row is a RegistrationUnitRow.
                Return CType(Me.Rows(index),RegistrationUnitRow)
            End Get
        End Property
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event RegistrationUnitRowChanging As RegistrationUnitRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event RegistrationUnitRowChanged As RegistrationUnitRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event RegistrationUnitRowDeleting As RegistrationUnitRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event RegistrationUnitRowDeleted As RegistrationUnitRowChangeEventHandler
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Overloads Sub AddRegistrationUnitRow(ByVal row As RegistrationUnitRow)
            ' Adds a row the caller built, for example from NewRow; a row already in a table
            ' cannot be added again.
            Me.Rows.Add(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Overloads Function AddRegistrationUnitRow( _
                    ByVal RegistrationUnit_GUID As System.Guid,  _
                    ByVal RegistrationUnit_Name As String,  _
                    ByVal RegistrationUnit_Comment As String,  _
                    ByVal RegistrationUnit_UV1 As String,  _
                    ByVal RegistrationUnit_UV2 As String,  _
                    ByVal RegistrationUnit_UV3 As String) As RegistrationUnitRow
            ' ItemArray assigns values by column position. The array order must therefore match
            ' the table's column order: GUID, Name, Comment, UV1, UV2, UV3.
            Dim rowRegistrationUnitRow As RegistrationUnitRow = CType(Me.NewRow,RegistrationUnitRow)
            Dim columnValuesArray() As Object = New Object() {RegistrationUnit_GUID, RegistrationUnit_Name, RegistrationUnit_Comment, RegistrationUnit_UV1, RegistrationUnit_UV2, RegistrationUnit_UV3}
            rowRegistrationUnitRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowRegistrationUnitRow)
            Return rowRegistrationUnitRow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function FindByRegistrationUnit_GUID(ByVal RegistrationUnit_GUID As System.Guid) As RegistrationUnitRow
            ' Looks the row up through the table's primary key and returns Nothing when no row has
            ' that Guid. Find throws when the table has no primary key.
            Return CType(Me.Rows.Find(New Object() {RegistrationUnit_GUID}),RegistrationUnitRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            ' The base Clone copies the column schema but not the typed field references, so
            ' InitVars binds them to the clone's own columns.
            Dim cln As RegistrationUnitDataTable = CType(MyBase.Clone,RegistrationUnitDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            ' The base Clone uses this to create an instance of the typed table rather than a
            ' plain DataTable.
            Return New RegistrationUnitDataTable()
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Friend Sub InitVars()
            ' Columns are matched by name; a name that is not present leaves its field Nothing,
            ' and the matching accessor and validator then fail.
            Me.columnRegistrationUnit_GUID = MyBase.Columns("RegistrationUnit_GUID")
            Me.columnRegistrationUnit_Name = MyBase.Columns("RegistrationUnit_Name")
            Me.columnRegistrationUnit_Comment = MyBase.Columns("RegistrationUnit_Comment")
            Me.columnRegistrationUnit_UV1 = MyBase.Columns("RegistrationUnit_UV1")
            Me.columnRegistrationUnit_UV2 = MyBase.Columns("RegistrationUnit_UV2")
            Me.columnRegistrationUnit_UV3 = MyBase.Columns("RegistrationUnit_UV3")
        End Sub

        ''' <summary>
        ''' Routes each proposed column value to its validator by comparing column names. Select
        ''' Case True takes the first matching branch, and a column not listed gets no validation.
        ''' Exceptions are logged and not rethrown, so the edit itself still goes ahead.
        ''' </summary>
        Private Sub RegistrationUnitDataTable_ColumnChanging(ByVal sender As Object, ByVal e As System.Data.DataColumnChangeEventArgs) Handles Me.ColumnChanging
            Try
                Select Case True
                    Case e.Column.ColumnName = RegistrationUnit_GUIDColumn.ColumnName
                        RegistrationUnit_GUIDValidation(sender, e)
                    Case e.Column.ColumnName = RegistrationUnit_NameColumn.ColumnName
                        RegistrationUnit_NameValidation(sender, e)
                    Case e.Column.ColumnName = RegistrationUnit_CommentColumn.ColumnName
                        RegistrationUnit_CommentValidation(sender, e)
                    Case e.Column.ColumnName = RegistrationUnit_UV1Column.ColumnName
                        RegistrationUnit_UV1Validation(sender, e)
                    Case e.Column.ColumnName = RegistrationUnit_UV2Column.ColumnName
                        RegistrationUnit_UV2Validation(sender, e)
                    Case e.Column.ColumnName = RegistrationUnit_UV3Column.ColumnName
                        RegistrationUnit_UV3Validation(sender, e)
                End Select
            Catch ex As Exception
                ' Logged and swallowed, so a failing validator never stops the column change.
                LogExceptionInHandler(ex, False)
            End Try
        End Sub


        Private Sub RegistrationUnitDataTable_RegistrationUnitRowChanged(sender As Object, e As RegistrationUnitRowChangeEvent) Handles Me.RegistrationUnitRowChanged
            Try
                ' Skips events raised while the table is still initializing, when the column
                ' fields may not yet be bound.
                If Not Me.IsInitialized Then Exit Sub 'This be the Fail-Safe.

                ' Rollbacks, and deleted or detached rows, are skipped because the values of a
                ' deleted row cannot be read as current values. The conditions use And, so all
                ' three are evaluated.
                If Not e.Action = DataRowAction.Rollback And Not e.Row.RowState = DataRowState.Deleted And Not e.Row.RowState = DataRowState.Detached Then
                    For Each col As DataColumn In e.Row.Table.Columns
                        ' Builds change arguments whose proposed value is the value already
                        ' stored. Every column is then checked again against committed data. For
                        ' example, a row added through ItemArray gets its Name checked once it is
                        ' in the table, where uniqueness can be judged.
                        RegistrationUnitDataTable_ColumnChanging(sender, New System.Data.DataColumnChangeEventArgs(e.Row, col, e.Row.Item(col)))
                    Next
                End If
            Catch ex As Exception
                LogExceptionInHandler(ex, False)
            End Try
        End Sub

#Region "Column Changing Event Sub"

        ''' <summary>
        ''' Clears any earlier error first, then flags a null key, so an error disappears as soon as
        ''' a valid value arrives.
        ''' </summary>
        Private Sub RegistrationUnit_GUIDValidation(ByVal sender As Object, ByVal e As DataColumnChangeEventArgs)
            Try
                ' In Visual Basic, a string compared with Nothing treats Nothing as an empty
                ' string, so this only clears an error that is actually set.
                If e.Row.GetColumnError(e.Column) <> Nothing Then
                    e.Row.SetColumnError(e.Column, Nothing)
                End If

                If ValidationClasses.GenericValidation.isNullOrNothing(e) Then
                    e.Row.SetColumnError(e.Column, "The Primary Key cannot be null.")
                    Exit Sub
                End If
            Catch ex As Exception
                ' Logged and swallowed; the row keeps whatever error state was set before the
                ' failure.
                LogExceptionInFunction(ex, False)
            End Try
        End Sub

        ''' <summary>
        ''' Applies three checks in order: null, empty, then unique. The first failure sets the only
        ''' error and exits. For example, an empty string that passes the null check gets the
        ''' empty-string error, and uniqueness is never tested.
        ''' </summary>
        Private Sub RegistrationUnit_NameValidation(ByVal sender As Object, ByVal e As DataColumnChangeEventArgs)
            Try
                'Reset error
                If e.Row.GetColumnError(e.Column) <> Nothing Then
                    e.Row.SetColumnError(e.Column, Nothing)
                End If


                If ValidationClasses.GenericValidation.isNullOrNothing(e) Then
                    e.Row.SetColumnError(e.Column, "Administrative Unit name cannot be null.")
                    Exit Sub
                ElseIf e.ProposedValue.ToString.Length < 1 Then
                    e.Row.SetColumnError(e.Column, "Administrative Unit cannot be an empty string.")
                    Exit Sub
                ElseIf Not ValidationClasses.GenericValidation.isUnique(e) Then
                    e.Row.SetColumnError(e.Column, "Administrative Unit must be unique.")
                    Exit Sub
                End If
            Catch ex As Exception
                LogExceptionInFunction(ex, False)
            End Try
        End Sub

        ''' <summary>
        ''' Comments accept any value; this only clears an error left from an earlier change.
        ''' </summary>
        Private Sub RegistrationUnit_CommentValidation(ByVal sender As Object, ByVal e As DataColumnChangeEventArgs)
            Try
                'Reset error
                If e.Row.GetColumnError(e.Column) <> Nothing Then
                    e.Row.SetColumnError(e.Column, Nothing)
                End If
            Catch ex As Exception
                LogExceptionInFunction(ex, False)
            End Try
        End Sub

        ''' <summary>
        ''' UV1 has no rule of its own; clearing the old error keeps a stale message from outliving
        ''' a new value.
        ''' </summary>
        Private Sub RegistrationUnit_UV1Validation(ByVal sender As Object, ByVal e As DataColumnChangeEventArgs)
            Try
                'Reset error
                If e.Row.GetColumnError(e.Column) <> Nothing Then
                    e.Row.SetColumnError(e.Column, Nothing)
                End If
            Catch ex As Exception
                LogExceptionInFunction(ex, False)
            End Try
        End Sub

        ''' <summary>
        ''' Behaves the same way as UV1: the previous error is cleared and every value is accepted.
        ''' </summary>
        Private Sub RegistrationUnit_UV2Validation(ByVal sender As Object, ByVal e As DataColumnChangeEventArgs)
            Try
                'Reset error
                If e.Row.GetColumnError(e.Column) <> Nothing Then
                    e.Row.SetColumnError(e.Column, Nothing)
                End If
            Catch ex As Exception
                LogExceptionInFunction(ex, False)
            End Try
        End Sub

        ''' <summary>
        ''' Behaves the same way as UV1 and UV2, so adding a real rule here means adding checks
        ''' after the reset.
        ''' </summary>
        Private Sub RegistrationUnit_UV3Validation(ByVal sender As Object, ByVal e As DataColumnChangeEventArgs)
            Try
                'Reset error
                If e.Row.GetColumnError(e.Column) <> Nothing Then
                    e.Row.SetColumnError(e.Column, Nothing)
                End If
            Catch ex As Exception
                LogExceptionInFunction(ex, False)
            End Try
        End Sub

#End Region
        
    End Class
    
End Class
End Namespace
