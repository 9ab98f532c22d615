Option Strict Off
Option Explicit On

Namespace ProtocolManagerDataAccess
Partial Public Class PMDataSet
    Inherits Global.System.Data.DataSet
    
    Partial Public Class LU_ContactRow
        
        ''' <summary>
        ''' Writes Convert.DBNull, which is the same object as DBNull.Value, into the phone column.
        ''' IsNull then reports True for it. The write goes through the row indexer, so the
        ''' DataTable's usual column-change handling and constraint checks run just as for any other
        ''' assignment.
        ''' </summary>
        Public Sub SetLU_Contact_PhoneNull()
            Me(Me.tableLU_Contact.LU_Contact_PhoneColumn) = Global.System.Convert.DBNull
        End Sub
        
        ''' <summary>
        ''' Call this before reading the address through a typed accessor. It asks the row itself
        ''' whether the current value is DBNull, so no cast is tried and nothing is thrown.
        ''' </summary>
        Public Function IsLU_Contact_AddressNull() As Boolean
            Return Me.IsNull(Me.tableLU_Contact.LU_Contact_AddressColumn)
        End Function
        
        ''' <summary>
        ''' Clears the address by storing DBNull rather than an empty string.
        ''' IsLU_Contact_AddressNull reports True only after this, not after an empty string is
        ''' assigned.
        ''' </summary>
        Public Sub SetLU_Contact_AddressNull()
            Me(Me.tableLU_Contact.LU_Contact_AddressColumn) = Global.System.Convert.DBNull
        End Sub
        
        ''' <summary>
        ''' Works like the address check, but for the URL column. It returns True only while the
        ''' stored value is DBNull.
        ''' </summary>
        Public Function IsLU_Contact_URLNull() As Boolean
            Return Me.IsNull(Me.tableLU_Contact.LU_Contact_URLColumn)
        End Function
        
        ''' <summary>
        ''' Resets the URL column to DBNull through the indexer. A later IsLU_Contact_URLNull call
        ''' then returns True until a new value is assigned.
        ''' </summary>
        Public Sub SetLU_Contact_URLNull()
            Me(Me.tableLU_Contact.LU_Contact_URLColumn) = Global.System.Convert.DBNull
        End Sub
        
        ''' <summary>
        ''' Looks up the contact-to-program relation by name on every call. If the table has no
        ''' relation of that name, ChildRelations returns Nothing, and the method returns a
        ''' zero-length array (New ProgramRow(-1) {}) instead of Nothing, so callers can loop
        ''' without a null check. A contact with the relation present but no programs also gives an
        ''' empty array, because GetChildRows finds no matching children.
        ''' </summary>
        Public Function GetProgramRows() As ProgramRow()
            If (Me.Table.ChildRelations("LU_Contact_Program_FK1") Is Nothing) Then
                Return New ProgramRow(-1) {}
            Else
                Return CType(MyBase.GetChildRows(Me.Table.ChildRelations("LU_Contact_Program_FK1")),ProgramRow())
            End If
        End Function
        
        ''' <summary>
        ''' Uses the same name lookup and empty-array fallback as GetProgramRows. The cast to
        ''' ProjectRow() holds only if the child table of that relation produces ProjectRow objects.
        ''' </summary>
        Public Function GetProjectRows() As ProjectRow()
            If (Me.Table.ChildRelations("LU_Contact_Project_FK1") Is Nothing) Then
                Return New ProjectRow(-1) {}
            Else
                Return CType(MyBase.GetChildRows(Me.Table.ChildRelations("LU_Contact_Project_FK1")),ProjectRow())
            End If
        End Function
        
        ''' <summary>
        ''' Returns the protocols tied to this contact through the named relation. It returns an
        ''' empty array when the relation is absent or no protocol row matches this contact's key.
        ''' </summary>
        Public Function GetProtocolRows() As ProtocolRow()
            If (Me.Table.ChildRelations("LU_Contact_Protocol_FK1") Is Nothing) Then
                Return New ProtocolRow(-1) {}
            Else
                Return CType(MyBase.GetChildRows(Me.Table.ChildRelations("LU_Contact_Protocol_FK1")),ProtocolRow())
            End If
        End Function
    End Class
    
    '''<summary>
    '''Row event argument class
    '''</summary>
    Public Class LU_ContactRowChangeEvent
        Inherits Global.System.EventArgs
        
        ''' <summary>
        ''' Holds a reference to the row, not a copy. A handler that reads it later sees any edits
        ''' made to the row since the event was raised.
        ''' </summary>
        Private eventRow As LU_ContactRow
        
        ''' <summary>
        ''' Records which DataRowAction applied to the row, for example Add, Change, Delete, Commit
        ''' or Rollback. Handlers branch on this value.
        ''' </summary>
        Private eventAction As Global.System.Data.DataRowAction
        
        ''' <summary>
        ''' Both values are fixed here and neither property has a setter. A handler therefore cannot
        ''' change which row or action the event describes for the handlers that run after it.
        ''' </summary>
        Public Sub New(ByVal row As LU_ContactRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        ''' <summary>
        ''' Returns the exact row instance passed to the constructor. It is not looked up again, so
        ''' it can be a row whose state has since changed, including a deleted one.
        ''' </summary>
        Public ReadOnly Property Row() As LU_ContactRow
            Get
                Return Me.eventRow
            End Get
        End Property
        
        ''' <summary>
        ''' Returns the action captured at construction. Reading it does not consult the row's
        ''' current RowState.
        ''' </summary>
        Public ReadOnly Property Action() As Global.System.Data.DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    Partial Public Class Schema_VersionRow
        Inherits Global.System.Data.DataRow
        
        ''' <summary>
        ''' Caches the strongly typed table so each accessor can reach its column objects directly,
        ''' without casting Me.Table on every read or write.
        ''' </summary>
        Private tableSchema_Version As Schema_VersionDataTable
        
        ''' <summary>
        ''' Friend, so outside code cannot construct the row directly; rows come from the table
        ''' through a DataRowBuilder. The CType runs once, here. If the row belonged to a table of
        ''' another type, it would fail at construction rather than at the first property access.
        ''' </summary>
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableSchema_Version = CType(Me.Table,Schema_VersionDataTable)
        End Sub
        
        ''' <summary>
        ''' This getter has no Try block. A DBNull in the column reaches CType to Guid and surfaces
        ''' as a plain InvalidCastException, not the StrongTypingException the string properties
        ''' raise.
        ''' </summary>
        Public Property Schema_GUID() As System.Guid
            Get
                Return CType(Me(Me.tableSchema_Version.Schema_GUIDColumn),System.Guid)
            End Get
            Set
                Me(Me.tableSchema_Version.Schema_GUIDColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' Reading a DBNull name makes CType to String throw InvalidCastException. The Catch
        ''' rewraps it as StrongTypingException, with the column and table in the message and the
        ''' original exception kept as the inner one.
        ''' </summary>
        Public Property Schema_Name() As String
            Get
                Try 
                    Return CType(Me(Me.tableSchema_Version.Schema_NameColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Schema_Name' in table 'Schema_Version' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSchema_Version.Schema_NameColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' Has the same DBNull-to-StrongTypingException wrapping as Schema_Name. The setter accepts
        ''' Nothing, which Option Strict Off allows, and the row stores whatever the indexer makes
        ''' of it.
        ''' </summary>
        Public Property Schema_Version() As String
            Get
                Try 
                    Return CType(Me(Me.tableSchema_Version.Schema_VersionColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Schema_Version' in table 'Schema_Version' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSchema_Version.Schema_VersionColumn) = value
            End Set
        End Property
    End Class
    
    '''<summary>
    '''Row event argument class
    '''</summary>
    Public Class Schema_VersionRowChangeEvent
        Inherits Global.System.EventArgs
        
        ''' <summary>
        ''' Keeps the schema-version row that was raised with the event, so handlers can read its
        ''' GUID, name and version values directly.
        ''' </summary>
        Private eventRow As Schema_VersionRow
        
        ''' <summary>
        ''' Pairs the row with the kind of change, so one handler can tell an inserted
        ''' schema-version row from a changed or deleted one.
        ''' </summary>
        Private eventAction As Global.System.Data.DataRowAction
        
        ''' <summary>
        ''' Only assigns the two fields. EventArgs' constructor, called first, holds no state of its
        ''' own.
        ''' </summary>
        Public Sub New(ByVal row As Schema_VersionRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        ''' <summary>
        ''' Gives the typed row, so handlers need no cast from a general DataRow to reach the
        ''' Schema_Version accessors.
        ''' </summary>
        Public ReadOnly Property Row() As Schema_VersionRow
            Get
                Return Me.eventRow
            End Get
        End Property
        
        ''' <summary>
        ''' Read-only. The action is decided by whoever raises the event and cannot be altered
        ''' afterwards.
        ''' </summary>
        Public ReadOnly Property Action() As Global.System.Data.DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    Partial Public Class LU_DataLevelRow
        Inherits Global.System.Data.DataRow
        
        ''' <summary>
        ''' Typed table reference used by every LU_DataLevel accessor. It is set once in the
        ''' constructor and never reassigned in this class.
        ''' </summary>
        Private tableLU_DataLevel As LU_DataLevelDataTable
        
        ''' <summary>
        ''' Casts the owning table to LU_DataLevelDataTable during construction. Rows are built only
        ''' through DataRowBuilder, which keeps them bound to that table type.
        ''' </summary>
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableLU_DataLevel = CType(Me.Table,LU_DataLevelDataTable)
        End Sub
        
        ''' <summary>
        ''' Guid key with no DBNull guard. Reading an unset key throws InvalidCastException straight
        ''' from CType.
        ''' </summary>
        Public Property LU_DataLevel_GUID() As System.Guid
            Get
                Return CType(Me(Me.tableLU_DataLevel.LU_DataLevel_GUIDColumn),System.Guid)
            End Get
            Set
                Me(Me.tableLU_DataLevel.LU_DataLevel_GUIDColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' A DBNull name is reported as StrongTypingException, so callers catch that type rather
        ''' than InvalidCastException.
        ''' </summary>
        Public Property LU_DataLevel_Name() As String
            Get
                Try 
                    Return CType(Me(Me.tableLU_DataLevel.LU_DataLevel_NameColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'LU_DataLevel_Name' in table 'LU_DataLevel' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableLU_DataLevel.LU_DataLevel_NameColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' Has the same DBNull wrapping as the name. The message names the column
        ''' 'LU_DataLevel_Description', which helps when several string columns sit in one
        ''' expression.
        ''' </summary>
        Public Property LU_DataLevel_Description() As String
            Get
                Try 
                    Return CType(Me(Me.tableLU_DataLevel.LU_DataLevel_DescriptionColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'LU_DataLevel_Description' in table 'LU_DataLevel' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableLU_DataLevel.LU_DataLevel_DescriptionColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' Sample attributes that point at this data level through the named relation. It returns
        ''' an empty array when the relation does not exist in the table's ChildRelations.
        ''' </summary>
        Public Function GetSampleAttributeRows() As SampleAttributeRow()
            If (Me.Table.ChildRelations("LU_DataLevel_SampleAttribute_FK1") Is Nothing) Then
                Return New SampleAttributeRow(-1) {}
            Else
                Return CType(MyBase.GetChildRows(Me.Table.ChildRelations("LU_DataLevel_SampleAttribute_FK1")),SampleAttributeRow())
            End If
        End Function
        
        ''' <summary>
        ''' Parent side of the relation that MethodAttributeRow.LU_DataLevelRow reads from the child
        ''' side. Both use the name "LU_DataLevel_MethodAttribute_FK1", so renaming it in one place
        ''' breaks the link from both ends.
        ''' </summary>
        Public Function GetMethodAttributeRows() As MethodAttributeRow()
            If (Me.Table.ChildRelations("LU_DataLevel_MethodAttribute_FK1") Is Nothing) Then
                Return New MethodAttributeRow(-1) {}
            Else
                Return CType(MyBase.GetChildRows(Me.Table.ChildRelations("LU_DataLevel_MethodAttribute_FK1")),MethodAttributeRow())
            End If
        End Function
    End Class
    
    '''<summary>
    '''Row event argument class
    '''</summary>
    Public Class LU_DataLevelRowChangeEvent
        Inherits Global.System.EventArgs
        
        ''' <summary>
        ''' Reference to the data-level row the event concerns. It is the live row, not a snapshot.
        ''' </summary>
        Private eventRow As LU_DataLevelRow
        
        ''' <summary>
        ''' The DataRowAction for this data-level change, kept together with the row.
        ''' </summary>
        Private eventAction As Global.System.Data.DataRowAction
        
        ''' <summary>
        ''' Stores row and action without validating either. A Nothing row is kept as Nothing and
        ''' returned as such by Row.
        ''' </summary>
        Public Sub New(ByVal row As LU_DataLevelRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        ''' <summary>
        ''' Returns the LU_DataLevelRow given to the constructor.
        ''' </summary>
        Public ReadOnly Property Row() As LU_DataLevelRow
            Get
                Return Me.eventRow
            End Get
        End Property
        
        ''' <summary>
        ''' Returns the recorded action. Nothing here compares it with the row's current state.
        ''' </summary>
        Public ReadOnly Property Action() As Global.System.Data.DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    Partial Public Class LU_DataTypeRow
        Inherits Global.System.Data.DataRow
        
        ''' <summary>
        ''' Cached LU_DataTypeDataTable, set once by the constructor. Every accessor below reads its
        ''' column objects from it.
        ''' </summary>
        Private tableLU_DataType As LU_DataTypeDataTable
        
        ''' <summary>
        ''' Builds the row through DataRowBuilder and resolves the typed table once. A mismatched
        ''' table type fails here with InvalidCastException.
        ''' </summary>
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableLU_DataType = CType(Me.Table,LU_DataTypeDataTable)
        End Sub
        
        ''' <summary>
        ''' Data-type key. Both PMDataInstance definition methods pass a GUID of this kind
        ''' (MethodAtt_DataType_GUID or SampleAtt_DataType_GUID) to
        ''' PMMTDataInstance.GetDatabaseFieldDefinition.
        ''' </summary>
        Public Property LU_DataType_GUID() As System.Guid
            Get
                Return CType(Me(Me.tableLU_DataType.LU_DataType_GUIDColumn),System.Guid)
            End Get
            Set
                Me(Me.tableLU_DataType.LU_DataType_GUIDColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' Name of the data type. A DBNull value is turned into StrongTypingException instead of
        ''' returning Nothing.
        ''' </summary>
        Public Property LU_DataType_Name() As String
            Get
                Try 
                    Return CType(Me(Me.tableLU_DataType.LU_DataType_NameColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'LU_DataType_Name' in table 'LU_DataType' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableLU_DataType.LU_DataType_NameColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' Description text, wrapped the same way as the name when the column holds DBNull.
        ''' </summary>
        Public Property LU_DataType_Description() As String
            Get
                Try 
                    Return CType(Me(Me.tableLU_DataType.LU_DataType_DescriptionColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'LU_DataType_Description' in table 'LU_DataType' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableLU_DataType.LU_DataType_DescriptionColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' Boolean flag with no Try block. A DBNull in this column throws InvalidCastException from
        ''' CType rather than reading as False.
        ''' </summary>
        Public Property LU_DataType_Precision() As Boolean
            Get
                Return CType(Me(Me.tableLU_DataType.LU_DataType_PrecisionColumn),Boolean)
            End Get
            Set
                Me(Me.tableLU_DataType.LU_DataType_PrecisionColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' The flag is stored per data-type row, alongside the minimum, maximum and value-length
        ''' flags, and read the same way. DBNull is not turned into False here.
        ''' </summary>
        Public Property LU_DataType_DefaultValue() As Boolean
            Get
                Return CType(Me(Me.tableLU_DataType.LU_DataType_DefaultValueColumn),Boolean)
            End Get
            Set
                Me(Me.tableLU_DataType.LU_DataType_DefaultValueColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' Another Boolean flag read by CType. Under Option Strict Off, assigning a value that
        ''' converts to Boolean works, and the stored object is what the column accepts.
        ''' </summary>
        Public Property LU_DataType_MinimumValue() As Boolean
            Get
                Return CType(Me(Me.tableLU_DataType.LU_DataType_MinimumValueColumn),Boolean)
            End Get
            Set
                Me(Me.tableLU_DataType.LU_DataType_MinimumValueColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' Same unguarded Boolean pattern as the minimum flag. Callers must make sure the column
        ''' was filled before reading it.
        ''' </summary>
        Public Property LU_DataType_MaximumValue() As Boolean
            Get
                Return CType(Me(Me.tableLU_DataType.LU_DataType_MaximumValueColumn),Boolean)
            End Get
            Set
                Me(Me.tableLU_DataType.LU_DataType_MaximumValueColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' Boolean flag tied by name to value length. The separate per-attribute length that
        ''' reaches the column definition comes from MethodAtt_Value_Length or
        ''' SampleAtt_Value_Length, not from this flag.
        ''' </summary>
        Public Property LU_DataType_ValueLength() As Boolean
            Get
                Return CType(Me(Me.tableLU_DataType.LU_DataType_ValueLengthColumn),Boolean)
            End Get
            Set
                Me(Me.tableLU_DataType.LU_DataType_ValueLengthColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' Sample attributes whose data type is this row, found through
        ''' "LU_DataType_SampleAttribute_FK1". It returns an empty array when that relation is not
        ''' registered.
        ''' </summary>
        Public Function GetSampleAttributeRows() As SampleAttributeRow()
            If (Me.Table.ChildRelations("LU_DataType_SampleAttribute_FK1") Is Nothing) Then
                Return New SampleAttributeRow(-1) {}
            Else
                Return CType(MyBase.GetChildRows(Me.Table.ChildRelations("LU_DataType_SampleAttribute_FK1")),SampleAttributeRow())
            End If
        End Function
        
        ''' <summary>
        ''' Children on the method-attribute side. MethodAttributeRow.LU_DataTypeRow walks the same
        ''' named relation in the other direction.
        ''' </summary>
        Public Function GetMethodAttributeRows() As MethodAttributeRow()
            If (Me.Table.ChildRelations("LU_DataType_MethodAttribute_FK1") Is Nothing) Then
                Return New MethodAttributeRow(-1) {}
            Else
                Return CType(MyBase.GetChildRows(Me.Table.ChildRelations("LU_DataType_MethodAttribute_FK1")),MethodAttributeRow())
            End If
        End Function
    End Class
    
    '''<summary>
    '''Row event argument class
    '''</summary>
    Public Class LU_DataTypeRowChangeEvent
        Inherits Global.System.EventArgs
        
        ''' <summary>
        ''' Row carried by a data-type change notification.
        ''' </summary>
        Private eventRow As LU_DataTypeRow
        
        ''' <summary>
        ''' Change kind for the data-type row.
        ''' </summary>
        Private eventAction As Global.System.Data.DataRowAction
        
        ''' <summary>
        ''' Captures both values once. The class has no other way to set them.
        ''' </summary>
        Public Sub New(ByVal row As LU_DataTypeRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        ''' <summary>
        ''' Hands back the typed LU_DataTypeRow, so its Boolean flags can be read without a cast.
        ''' </summary>
        Public ReadOnly Property Row() As LU_DataTypeRow
            Get
                Return Me.eventRow
            End Get
        End Property
        
        ''' <summary>
        ''' Returns the DataRowAction given at construction.
        ''' </summary>
        Public ReadOnly Property Action() As Global.System.Data.DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    Partial Public Class LU_ShapeRow
        Inherits Global.System.Data.DataRow
        
        ''' <summary>
        ''' Shape table reference used by all shape accessors and null helpers.
        ''' </summary>
        Private tableLU_Shape As LU_ShapeDataTable
        
        ''' <summary>
        ''' Resolves the typed shape table once, when the builder creates the row.
        ''' </summary>
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableLU_Shape = CType(Me.Table,LU_ShapeDataTable)
        End Sub
        
        ''' <summary>
        ''' Shape key. It has no DBNull guard, like the other GUID keys in this file.
        ''' </summary>
        Public Property LU_Shape_GUID() As System.Guid
            Get
                Return CType(Me(Me.tableLU_Shape.LU_Shape_GUIDColumn),System.Guid)
            End Get
            Set
                Me(Me.tableLU_Shape.LU_Shape_GUIDColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' Unlike most string properties here, this name getter has no Try block. A DBNull name
        ''' therefore throws a bare InvalidCastException, and no IsLU_Shape_NameNull helper is
        ''' declared for checking it first.
        ''' </summary>
        Public Property LU_Shape_Name() As String
            Get
                Return CType(Me(Me.tableLU_Shape.LU_Shape_NameColumn),String)
            End Get
            Set
                Me(Me.tableLU_Shape.LU_Shape_NameColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' This column has a matching IsLU_Shape_ShapeNull and SetLU_Shape_ShapeNull pair. Callers
        ''' can test for DBNull before reading and avoid the StrongTypingException.
        ''' </summary>
        Public Property LU_Shape_Shape() As String
            Get
                Try 
                    Return CType(Me(Me.tableLU_Shape.LU_Shape_ShapeColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'LU_Shape_Shape' in table 'LU_Shape' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableLU_Shape.LU_Shape_ShapeColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' Boolean flag read by a direct CType. It throws on DBNull rather than defaulting to
        ''' False.
        ''' </summary>
        Public Property LU_Shape_bLength() As Boolean
            Get
                Return CType(Me(Me.tableLU_Shape.LU_Shape_bLengthColumn),Boolean)
            End Get
            Set
                Me(Me.tableLU_Shape.LU_Shape_bLengthColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' Second dimension flag. It is read and written exactly like LU_Shape_bLength.
        ''' </summary>
        Public Property LU_Shape_bWidth() As Boolean
            Get
                Return CType(Me(Me.tableLU_Shape.LU_Shape_bWidthColumn),Boolean)
            End Get
            Set
                Me(Me.tableLU_Shape.LU_Shape_bWidthColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' Radius flag. It follows the same unguarded Boolean pattern, so the column must be filled
        ''' before it is read.
        ''' </summary>
        Public Property LU_Shape_bRadius() As Boolean
            Get
                Return CType(Me(Me.tableLU_Shape.LU_Shape_bRadiusColumn),Boolean)
            End Get
            Set
                Me(Me.tableLU_Shape.LU_Shape_bRadiusColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' Height flag, the fourth of the Boolean dimension columns on a shape row.
        ''' </summary>
        Public Property LU_Shape_bHeight() As Boolean
            Get
                Return CType(Me(Me.tableLU_Shape.LU_Shape_bHeightColumn),Boolean)
            End Get
            Set
                Me(Me.tableLU_Shape.LU_Shape_bHeightColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' Description text. It is nullable through the helper pair below, and a direct read of
        ''' DBNull raises StrongTypingException.
        ''' </summary>
        Public Property LU_Shape_Description() As String
            Get
                Try 
                    Return CType(Me(Me.tableLU_Shape.LU_Shape_DescriptionColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'LU_Shape_Description' in table 'LU_Shape' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableLU_Shape.LU_Shape_DescriptionColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' True when the shape column currently holds DBNull. Check this before reading
        ''' LU_Shape_Shape.
        ''' </summary>
        Public Function IsLU_Shape_ShapeNull() As Boolean
            Return Me.IsNull(Me.tableLU_Shape.LU_Shape_ShapeColumn)
        End Function
        
        ''' <summary>
        ''' Stores DBNull in the shape column. After this, LU_Shape_Shape throws until a string is
        ''' assigned again.
        ''' </summary>
        Public Sub SetLU_Shape_ShapeNull()
            Me(Me.tableLU_Shape.LU_Shape_ShapeColumn) = Global.System.Convert.DBNull
        End Sub
        
        ''' <summary>
        ''' Null test for the description. It avoids the exception the LU_Shape_Description getter
        ''' would raise.
        ''' </summary>
        Public Function IsLU_Shape_DescriptionNull() As Boolean
            Return Me.IsNull(Me.tableLU_Shape.LU_Shape_DescriptionColumn)
        End Function
        
        ''' <summary>
        ''' Clears the description to DBNull, the state that IsLU_Shape_DescriptionNull reports as
        ''' True.
        ''' </summary>
        Public Sub SetLU_Shape_DescriptionNull()
            Me(Me.tableLU_Shape.LU_Shape_DescriptionColumn) = Global.System.Convert.DBNull
        End Sub
        
        ''' <summary>
        ''' Methods linked to this shape through "LU_Shape_Method_FK1". It returns an empty
        ''' MethodRow array when the relation is missing from the table.
        ''' </summary>
        Public Function GetMethodRows() As MethodRow()
            If (Me.Table.ChildRelations("LU_Shape_Method_FK1") Is Nothing) Then
                Return New MethodRow(-1) {}
            Else
                Return CType(MyBase.GetChildRows(Me.Table.ChildRelations("LU_Shape_Method_FK1")),MethodRow())
            End If
        End Function
    End Class
    
    '''<summary>
    '''Row event argument class
    '''</summary>
    Public Class LU_ShapeRowChangeEvent
        Inherits Global.System.EventArgs
        
        ''' <summary>
        ''' Shape row the event refers to.
        ''' </summary>
        Private eventRow As LU_ShapeRow
        
        ''' <summary>
        ''' Action performed on that shape row.
        ''' </summary>
        Private eventAction As Global.System.Data.DataRowAction
        
        ''' <summary>
        ''' Sets the two read-only values. EventArgs adds no state of its own.
        ''' </summary>
        Public Sub New(ByVal row As LU_ShapeRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        ''' <summary>
        ''' Returns the typed LU_ShapeRow.
        ''' </summary>
        Public ReadOnly Property Row() As LU_ShapeRow
            Get
                Return Me.eventRow
            End Get
        End Property
        
        ''' <summary>
        ''' Returns the stored DataRowAction.
        ''' </summary>
        Public ReadOnly Property Action() As Global.System.Data.DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class
    
    Partial Public Class LU_UnitRow
        
        ''' <summary>
        ''' Unit rows are built by the table's DataRowBuilder. The constructor resolves the typed
        ''' LU_UnitDataTable that the accessors below rely on.
        ''' </summary>
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableLU_Unit = CType(Me.Table,LU_UnitDataTable)
        End Sub
        
        ''' <summary>
        ''' Unit key. It is the parent key for the relation that MethodAttributeRow.LU_UnitRow
        ''' follows.
        ''' </summary>
        Public Property LU_Unit_GUID() As System.Guid
            Get
                Return CType(Me(Me.tableLU_Unit.LU_Unit_GUIDColumn),System.Guid)
            End Get
            Set
                Me(Me.tableLU_Unit.LU_Unit_GUIDColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' Unit name. DBNull is turned into StrongTypingException naming 'LU_Unit_Name'.
        ''' </summary>
        Public Property LU_Unit_Name() As String
            Get
                Try 
                    Return CType(Me(Me.tableLU_Unit.LU_Unit_NameColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'LU_Unit_Name' in table 'LU_Unit' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableLU_Unit.LU_Unit_NameColumn) = value
            End Set
        End Property
    End Class
    
    '''<summary>
    '''Row event argument class
    '''</summary>
    Public Class LU_UnitRowChangeEvent
        Inherits Global.System.EventArgs
        
        ''' <summary>
        ''' Unit row attached to the event.
        ''' </summary>
        Private eventRow As LU_UnitRow
        
        ''' <summary>
        ''' Action for the unit row.
        ''' </summary>
        Private eventAction As Global.System.Data.DataRowAction
        
        ''' <summary>
        ''' Fills both fields. There is no other way to set them afterwards.
        ''' </summary>
        Public Sub New(ByVal row As LU_UnitRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        ''' <summary>
        ''' Returns the LU_UnitRow passed in.
        ''' </summary>
        Public ReadOnly Property Row() As LU_UnitRow
            Get
                Return Me.eventRow
            End Get
        End Property
        
        ''' <summary>
        ''' Returns the DataRowAction passed in.
        ''' </summary>
        Public ReadOnly Property Action() As Global.System.Data.DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class
    
    '''<summary>
    '''Row event argument class
    '''</summary>
    Public Class MethodRowChangeEvent
        Inherits Global.System.EventArgs
        
        ''' <summary>
        ''' Method row carried by the event. It is the same type that MethodAttributeRow.MethodRow
        ''' returns as a parent.
        ''' </summary>
        Private eventRow As MethodRow
        
        ''' <summary>
        ''' Kind of change applied to the method row.
        ''' </summary>
        Private eventAction As Global.System.Data.DataRowAction
        
        ''' <summary>
        ''' Keeps the references as given. A Nothing row is stored and later returned unchanged.
        ''' </summary>
        Public Sub New(ByVal row As MethodRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        ''' <summary>
        ''' Typed access to the method row, without a cast from DataRow.
        ''' </summary>
        Public ReadOnly Property Row() As MethodRow
            Get
                Return Me.eventRow
            End Get
        End Property
        
        ''' <summary>
        ''' Returns the captured action.
        ''' </summary>
        Public ReadOnly Property Action() As Global.System.Data.DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class
    
    Partial Public Class MethodAttributeRow
        
        ''' <summary>
        ''' Boolean flag with no DBNull guard. A null in the column surfaces as
        ''' InvalidCastException.
        ''' </summary>
        Public Property MethodAtt_Rolldown() As Boolean
            Get
                Return CType(Me(Me.tableMethodAttribute.MethodAtt_RolldownColumn),Boolean)
            End Get
            Set
                Me(Me.tableMethodAttribute.MethodAtt_RolldownColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' Default value held as a string whatever the attribute's data type. Use
        ''' IsMethodAtt_Value_DefaultNull before reading, because DBNull here raises
        ''' StrongTypingException.
        ''' </summary>
        Public Property MethodAtt_Value_Default() As String
            Get
                Try 
                    Return CType(Me(Me.tableMethodAttribute.MethodAtt_Value_DefaultColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'MethodAtt_Value_Default' in table 'MethodAttribute' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableMethodAttribute.MethodAtt_Value_DefaultColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' Minimum kept as text. This property does no numeric comparison, so "10" and "9" are not
        ''' ordered numerically here.
        ''' </summary>
        Public Property MethodAtt_Value_Minimum() As String
            Get
                Try 
                    Return CType(Me(Me.tableMethodAttribute.MethodAtt_Value_MinimumColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'MethodAtt_Value_Minimum' in table 'MethodAttribute' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableMethodAttribute.MethodAtt_Value_MinimumColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' Maximum, stored and guarded the same way as the minimum. Nothing in this row checks that
        ''' it is at least the minimum.
        ''' </summary>
        Public Property MethodAtt_Value_Maximum() As String
            Get
                Try 
                    Return CType(Me(Me.tableMethodAttribute.MethodAtt_Value_MaximumColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'MethodAtt_Value_Maximum' in table 'MethodAttribute' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableMethodAttribute.MethodAtt_Value_MaximumColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' Integer length that PMDataInstance.GetDatabaseMethodAttributeDefinition passes on. It
        ''' calls IsMethodAtt_Value_LengthNull first because this getter throws on DBNull. With
        ''' DBNull the definition is asked for length 0; with 50 stored, 50 is passed.
        ''' </summary>
        Public Property MethodAtt_Value_Length() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableMethodAttribute.MethodAtt_Value_LengthColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'MethodAtt_Value_Length' in table 'MethodAttribute' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableMethodAttribute.MethodAtt_Value_LengthColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' Boolean flag read without a null guard. The column must hold True or False before it is
        ''' read.
        ''' </summary>
        Public Property MethodAtt_AllowNull() As Boolean
            Get
                Return CType(Me(Me.tableMethodAttribute.MethodAtt_AllowNullColumn),Boolean)
            End Get
            Set
                Me(Me.tableMethodAttribute.MethodAtt_AllowNullColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' Visibility flag, with the same unguarded Boolean read as MethodAtt_AllowNull.
        ''' </summary>
        Public Property MethodAtt_Visible() As Boolean
            Get
                Return CType(Me(Me.tableMethodAttribute.MethodAtt_VisibleColumn),Boolean)
            End Get
            Set
                Me(Me.tableMethodAttribute.MethodAtt_VisibleColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' Description text. Check with IsMethodAtt_DescriptionNull, since a direct read of DBNull
        ''' raises StrongTypingException.
        ''' </summary>
        Public Property MethodAtt_Description() As String
            Get
                Try 
                    Return CType(Me(Me.tableMethodAttribute.MethodAtt_DescriptionColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'MethodAtt_Description' in table 'MethodAttribute' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableMethodAttribute.MethodAtt_DescriptionColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' Foreign key value for the data level. It is stored as a plain Guid here; the linked
        ''' LU_DataLevelRow comes from the LU_DataLevelRow property below through the named
        ''' relation.
        ''' </summary>
        Public Property MethodAtt_DataLevel_GUID() As System.Guid
            Get
                Return CType(Me(Me.tableMethodAttribute.MethodAtt_DataLevel_GUIDColumn),System.Guid)
            End Get
            Set
                Me(Me.tableMethodAttribute.MethodAtt_DataLevel_GUIDColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' Integer display length. It is separate from MethodAtt_Value_Length, which is the value
        ''' that reaches the database column definition.
        ''' </summary>
        Public Property MethodAtt_DisplayLength() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableMethodAttribute.MethodAtt_DisplayLengthColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'MethodAtt_DisplayLength' in table 'MethodAttribute' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableMethodAttribute.MethodAtt_DisplayLengthColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' Boolean flag with no DBNull guard, read by a direct CType.
        ''' </summary>
        Public Property MethodAtt_LimitToList() As Boolean
            Get
                Return CType(Me(Me.tableMethodAttribute.MethodAtt_LimitToListColumn),Boolean)
            End Get
            Set
                Me(Me.tableMethodAttribute.MethodAtt_LimitToListColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' Field name text. DBNull raises StrongTypingException, and this class declares no Is…Null
        ''' helper for it.
        ''' </summary>
        Public Property MethodAtt_FieldName() As String
            Get
                Try 
                    Return CType(Me(Me.tableMethodAttribute.MethodAtt_FieldNameColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'MethodAtt_FieldName' in table 'MethodAttribute' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableMethodAttribute.MethodAtt_FieldNameColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' Integer ID. It can be cleared with SetMethodAtt_IDNull below, after which reading it
        ''' throws StrongTypingException.
        ''' </summary>
        Public Property MethodAtt_ID() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableMethodAttribute.MethodAtt_IDColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'MethodAtt_ID' in table 'MethodAttribute' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableMethodAttribute.MethodAtt_IDColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' Integer reference to the owning method. It is wrapped for DBNull like the other integer
        ''' columns.
        ''' </summary>
        Public Property MethodAtt_Method_ID() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableMethodAttribute.MethodAtt_Method_IDColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'MethodAtt_Method_ID' in table 'MethodAttribute' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableMethodAttribute.MethodAtt_Method_IDColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' Parent method through "Method_Method_Attribute_FK1". GetParentRow returns Nothing when
        ''' no method row matches this row's key. The setter copies the parent's key values into
        ''' this row's foreign-key columns.
        ''' </summary>
        Public Property MethodRow() As MethodRow
            Get
                Return CType(Me.GetParentRow(Me.Table.ParentRelations("Method_Method_Attribute_FK1")),MethodRow)
            End Get
            Set
                Me.SetParentRow(value, Me.Table.ParentRelations("Method_Method_Attribute_FK1"))
            End Set
        End Property
        
        ''' <summary>
        ''' Parent unit through "LU_Unit_MethodAttribute_FK1". Assigning a different LU_UnitRow
        ''' rewrites the foreign-key column values from that unit's key.
        ''' </summary>
        Public Property LU_UnitRow() As LU_UnitRow
            Get
                Return CType(Me.GetParentRow(Me.Table.ParentRelations("LU_Unit_MethodAttribute_FK1")),LU_UnitRow)
            End Get
            Set
                Me.SetParentRow(value, Me.Table.ParentRelations("LU_Unit_MethodAttribute_FK1"))
            End Set
        End Property
        
        ''' <summary>
        ''' Parent data type. It shares the relation name with
        ''' LU_DataTypeRow.GetMethodAttributeRows, so the two navigate opposite ends of one
        ''' relation.
        ''' </summary>
        Public Property LU_DataTypeRow() As LU_DataTypeRow
            Get
                Return CType(Me.GetParentRow(Me.Table.ParentRelations("LU_DataType_MethodAttribute_FK1")),LU_DataTypeRow)
            End Get
            Set
                Me.SetParentRow(value, Me.Table.ParentRelations("LU_DataType_MethodAttribute_FK1"))
            End Set
        End Property
        
        ''' <summary>
        ''' Parent data level through the same relation LU_DataLevelRow.GetMethodAttributeRows uses
        ''' from the parent side.
        ''' </summary>
        Public Property LU_DataLevelRow() As LU_DataLevelRow
            Get
                Return CType(Me.GetParentRow(Me.Table.ParentRelations("LU_DataLevel_MethodAttribute_FK1")),LU_DataLevelRow)
            End Get
            Set
                Me.SetParentRow(value, Me.Table.ParentRelations("LU_DataLevel_MethodAttribute_FK1"))
            End Set
        End Property
        
        ''' <summary>
        ''' True while the caption column is DBNull.
        ''' </summary>
        Public Function IsMethodAtt_CaptionNull() As Boolean
            Return Me.IsNull(Me.tableMethodAttribute.MethodAtt_CaptionColumn)
        End Function
        
        ''' <summary>
        ''' True while the calculation column is DBNull.
        ''' </summary>
        Public Function IsMethodAtt_CalculationNull() As Boolean
            Return Me.IsNull(Me.tableMethodAttribute.MethodAtt_CalculationColumn)
        End Function
        
        ''' <summary>
        ''' Guard for MethodAtt_Value_Default. A True result means reading that property would raise
        ''' StrongTypingException.
        ''' </summary>
        Public Function IsMethodAtt_Value_DefaultNull() As Boolean
            Return Me.IsNull(Me.tableMethodAttribute.MethodAtt_Value_DefaultColumn)
        End Function
        
        ''' <summary>
        ''' Guard for the minimum text before reading MethodAtt_Value_Minimum.
        ''' </summary>
        Public Function IsMethodAtt_Value_MinimumNull() As Boolean
            Return Me.IsNull(Me.tableMethodAttribute.MethodAtt_Value_MinimumColumn)
        End Function
        
        ''' <summary>
        ''' Guard for the maximum text before reading MethodAtt_Value_Maximum.
        ''' </summary>
        Public Function IsMethodAtt_Value_MaximumNull() As Boolean
            Return Me.IsNull(Me.tableMethodAttribute.MethodAtt_Value_MaximumColumn)
        End Function
        
        ''' <summary>
        ''' Used by GetDatabaseMethodAttributeDefinition to choose between the stored length and 0.
        ''' It must be checked first, because the length getter throws on DBNull.
        ''' </summary>
        Public Function IsMethodAtt_Value_LengthNull() As Boolean
            Return Me.IsNull(Me.tableMethodAttribute.MethodAtt_Value_LengthColumn)
        End Function
        
        ''' <summary>
        ''' Guard for the description before reading MethodAtt_Description.
        ''' </summary>
        Public Function IsMethodAtt_DescriptionNull() As Boolean
            Return Me.IsNull(Me.tableMethodAttribute.MethodAtt_DescriptionColumn)
        End Function
        
        ''' <summary>
        ''' Clears the integer ID to DBNull. MethodAtt_ID then throws StrongTypingException until a
        ''' value is set.
        ''' </summary>
        Public Sub SetMethodAtt_IDNull()
            Me(Me.tableMethodAttribute.MethodAtt_IDColumn) = Global.System.Convert.DBNull
        End Sub
        
        ''' <summary>
        ''' Code rows under this attribute through "MethodAttribute_MethodAttributeCode_FK1".
        ''' MethodAttributeCodeRow.MethodAttributeRow follows the same relation back. It returns an
        ''' empty array when the relation is absent.
        ''' </summary>
        Public Function GetMethodAttributeCodeRows() As MethodAttributeCodeRow()
            If (Me.Table.ChildRelations("MethodAttribute_MethodAttributeCode_FK1") Is Nothing) Then
                Return New MethodAttributeCodeRow(-1) {}
            Else
                Return CType(MyBase.GetChildRows(Me.Table.ChildRelations("MethodAttribute_MethodAttributeCode_FK1")),MethodAttributeCodeRow())
            End If
        End Function
    End Class
    
    '''<summary>
    '''Row event argument class
    '''</summary>
    Public Class MethodAttributeRowChangeEvent
        Inherits Global.System.EventArgs
        
        ''' <summary>
        ''' Method-attribute row that raised the event.
        ''' </summary>
        Private eventRow As MethodAttributeRow
        
        ''' <summary>
        ''' Action applied to that method-attribute row.
        ''' </summary>
        Private eventAction As Global.System.Data.DataRowAction
        
        ''' <summary>
        ''' Assigns row and action once. The properties expose them read-only.
        ''' </summary>
        Public Sub New(ByVal row As MethodAttributeRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        ''' <summary>
        ''' Returns the typed MethodAttributeRow, so its parent relations and Is…Null helpers are
        ''' reachable without a cast.
        ''' </summary>
        Public ReadOnly Property Row() As MethodAttributeRow
            Get
                Return Me.eventRow
            End Get
        End Property
        
        ''' <summary>
        ''' Returns the action captured at construction.
        ''' </summary>
        Public ReadOnly Property Action() As Global.System.Data.DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class
    
    Partial Public Class MethodAttributeCodeRow
        
        ''' <summary>
        ''' Resolves the typed MethodAttributeCodeDataTable once, when the builder creates the row.
        ''' </summary>
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableMethodAttributeCode = CType(Me.Table,MethodAttributeCodeDataTable)
        End Sub
        
        ''' <summary>
        ''' Key of the code row. It has no DBNull guard, so an unset value throws
        ''' InvalidCastException.
        ''' </summary>
        Public Property MethodAttributeCode_GUID() As System.Guid
            Get
                Return CType(Me(Me.tableMethodAttributeCode.MethodAttributeCode_GUIDColumn),System.Guid)
            End Get
            Set
                Me(Me.tableMethodAttributeCode.MethodAttributeCode_GUIDColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' Guid of the owning attribute, stored as a plain value. Navigation to the parent goes
        ''' through MethodAttributeRow below, by relation name.
        ''' </summary>
        Public Property MethodAttributeCode_MethodAttribute_GUID() As System.Guid
            Get
                Return CType(Me(Me.tableMethodAttributeCode.MethodAttributeCode_MethodAttribute_GUIDColumn),System.Guid)
            End Get
            Set
                Me(Me.tableMethodAttributeCode.MethodAttributeCode_MethodAttribute_GUIDColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' Code text. DBNull raises StrongTypingException naming 'MethodAttributeCode_Code'.
        ''' </summary>
        Public Property MethodAttributeCode_Code() As String
            Get
                Try 
                    Return CType(Me(Me.tableMethodAttributeCode.MethodAttributeCode_CodeColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'MethodAttributeCode_Code' in table 'MethodAttributeCode' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableMethodAttributeCode.MethodAttributeCode_CodeColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' Display text for the code, wrapped the same way.
        ''' </summary>
        Public Property MethodAttributeCode_Text() As String
            Get
                Try 
                    Return CType(Me(Me.tableMethodAttributeCode.MethodAttributeCode_TextColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'MethodAttributeCode_Text' in table 'MethodAttributeCode' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableMethodAttributeCode.MethodAttributeCode_TextColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' Boolean flag read without a guard. It throws InvalidCastException if the column is
        ''' DBNull.
        ''' </summary>
        Public Property MethodAttributeCode_Active() As Boolean
            Get
                Return CType(Me(Me.tableMethodAttributeCode.MethodAttributeCode_ActiveColumn),Boolean)
            End Get
            Set
                Me(Me.tableMethodAttributeCode.MethodAttributeCode_ActiveColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' Stored as Double, so fractional values such as 1.5 are kept. DBNull raises
        ''' StrongTypingException.
        ''' </summary>
        Public Property MethodAttributeCode_Order() As Double
            Get
                Try 
                    Return CType(Me(Me.tableMethodAttributeCode.MethodAttributeCode_OrderColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'MethodAttributeCode_Order' in table 'MethodAttributeCode' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableMethodAttributeCode.MethodAttributeCode_OrderColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' Description for the code, with the same DBNull wrapping as the other strings.
        ''' </summary>
        Public Property MethodAttributeCode_Description() As String
            Get
                Try 
                    Return CType(Me(Me.tableMethodAttributeCode.MethodAttributeCode_DescriptionColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'MethodAttributeCode_Description' in table 'MethodAttributeCode' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableMethodAttributeCode.MethodAttributeCode_DescriptionColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' Integer reference to the owning attribute's ID. It is distinct from the Guid reference
        ''' above and is wrapped for DBNull.
        ''' </summary>
        Public Property MethodAttributeCode_MethodAttribute_ID() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableMethodAttributeCode.MethodAttributeCode_MethodAttribute_IDColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'MethodAttributeCode_MethodAttribute_ID' in table 'MethodAttributeCode' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableMethodAttributeCode.MethodAttributeCode_MethodAttribute_IDColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' Parent attribute through "MethodAttribute_MethodAttributeCode_FK1". The setter copies
        ''' the parent's key into this row's foreign-key columns.
        ''' </summary>
        Public Property MethodAttributeRow() As MethodAttributeRow
            Get
                Return CType(Me.GetParentRow(Me.Table.ParentRelations("MethodAttribute_MethodAttributeCode_FK1")),MethodAttributeRow)
            End Get
            Set
                Me.SetParentRow(value, Me.Table.ParentRelations("MethodAttribute_MethodAttributeCode_FK1"))
            End Set
        End Property
    End Class
    
    '''<summary>
    '''Row event argument class
    '''</summary>
    Public Class MethodAttributeCodeRowChangeEvent
        Inherits Global.System.EventArgs
        
        ''' <summary>
        ''' Code row carried by the event.
        ''' </summary>
        Private eventRow As MethodAttributeCodeRow
        
        ''' <summary>
        ''' Kind of change applied to the code row.
        ''' </summary>
        Private eventAction As Global.System.Data.DataRowAction
        
        ''' <summary>
        ''' Stores both values. Neither can be replaced later.
        ''' </summary>
        Public Sub New(ByVal row As MethodAttributeCodeRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        ''' <summary>
        ''' Returns the MethodAttributeCodeRow given at construction.
        ''' </summary>
        Public ReadOnly Property Row() As MethodAttributeCodeRow
            Get
                Return Me.eventRow
            End Get
        End Property
        
        ''' <summary>
        ''' Returns the DataRowAction given at construction.
        ''' </summary>
        Public ReadOnly Property Action() As Global.System.Data.DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class
    
    '''<summary>
    '''Row event argument class
    '''</summary>
    Public Class MethodVersionRowChangeEvent
        Inherits Global.System.EventArgs
        
        ''' <summary>
        ''' Method-version row for this notification.
        ''' </summary>
        Private eventRow As MethodVersionRow
        
        ''' <summary>
        ''' Action for the method-version row.
        ''' </summary>
        Private eventAction As Global.System.Data.DataRowAction
        
        ''' <summary>
        ''' Only assigns the pair. EventArgs keeps no data of its own.
        ''' </summary>
        Public Sub New(ByVal row As MethodVersionRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        ''' <summary>
        ''' Typed MethodVersionRow, returned as stored.
        ''' </summary>
        Public ReadOnly Property Row() As MethodVersionRow
            Get
                Return Me.eventRow
            End Get
        End Property
        
        ''' <summary>
        ''' Stored DataRowAction.
        ''' </summary>
        Public ReadOnly Property Action() As Global.System.Data.DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class
    
    '''<summary>
    '''Row event argument class
    '''</summary>
    Public Class MM_Method_ReferenceRowChangeEvent
        Inherits Global.System.EventArgs
        
        ''' <summary>
        ''' Row linking a method to a reference.
        ''' </summary>
        Private eventRow As MM_Method_ReferenceRow
        
        ''' <summary>
        ''' Action on that link row.
        ''' </summary>
        Private eventAction As Global.System.Data.DataRowAction
        
        ''' <summary>
        ''' Captures the link row and its action once.
        ''' </summary>
        Public Sub New(ByVal row As MM_Method_ReferenceRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        ''' <summary>
        ''' Returns the MM_Method_ReferenceRow passed in.
        ''' </summary>
        Public ReadOnly Property Row() As MM_Method_ReferenceRow
            Get
                Return Me.eventRow
            End Get
        End Property
        
        ''' <summary>
        ''' Returns the recorded action.
        ''' </summary>
        Public ReadOnly Property Action() As Global.System.Data.DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class
    
    '''<summary>
    '''Row event argument class
    '''</summary>
    Public Class MM_Organization_MethodRowChangeEvent
        Inherits Global.System.EventArgs
        
        ''' <summary>
        ''' Row linking an organization to a method.
        ''' </summary>
        Private eventRow As MM_Organization_MethodRow
        
        ''' <summary>
        ''' Action on the organization-method link row.
        ''' </summary>
        Private eventAction As Global.System.Data.DataRowAction
        
        ''' <summary>
        ''' Fixes the row and action for the lifetime of this object.
        ''' </summary>
        Public Sub New(ByVal row As MM_Organization_MethodRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        ''' <summary>
        ''' Returns the MM_Organization_MethodRow passed in.
        ''' </summary>
        Public ReadOnly Property Row() As MM_Organization_MethodRow
            Get
                Return Me.eventRow
            End Get
        End Property
        
        ''' <summary>
        ''' Returns the recorded action.
        ''' </summary>
        Public ReadOnly Property Action() As Global.System.Data.DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class
    
    '''<summary>
    '''Row event argument class
    '''</summary>
    Public Class MM_Project_ProtocolRowChangeEvent
        Inherits Global.System.EventArgs
        
        ''' <summary>
        ''' Row linking a project to a protocol.
        ''' </summary>
        Private eventRow As MM_Project_ProtocolRow
        
        ''' <summary>
        ''' Action on the project-protocol link row.
        ''' </summary>
        Private eventAction As Global.System.Data.DataRowAction
        
        ''' <summary>
        ''' Stores the pair exactly as given, including Nothing.
        ''' </summary>
        Public Sub New(ByVal row As MM_Project_ProtocolRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        ''' <summary>
        ''' Returns the MM_Project_ProtocolRow.
        ''' </summary>
        Public ReadOnly Property Row() As MM_Project_ProtocolRow
            Get
                Return Me.eventRow
            End Get
        End Property
        
        ''' <summary>
        ''' Returns the stored action.
        ''' </summary>
        Public ReadOnly Property Action() As Global.System.Data.DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class
    
    '''<summary>
    '''Row event argument class
    '''</summary>
    Public Class MM_Protocol_MethodRowChangeEvent
        Inherits Global.System.EventArgs
        
        ''' <summary>
        ''' Row linking a protocol to a method.
        ''' </summary>
        Private eventRow As MM_Protocol_MethodRow
        
        ''' <summary>
        ''' Action on the protocol-method link row.
        ''' </summary>
        Private eventAction As Global.System.Data.DataRowAction
        
        ''' <summary>
        ''' Assigns both fields once.
        ''' </summary>
        Public Sub New(ByVal row As MM_Protocol_MethodRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        ''' <summary>
        ''' Returns the MM_Protocol_MethodRow.
        ''' </summary>
        Public ReadOnly Property Row() As MM_Protocol_MethodRow
            Get
                Return Me.eventRow
            End Get
        End Property
        
        ''' <summary>
        ''' Returns the stored action.
        ''' </summary>
        Public ReadOnly Property Action() As Global.System.Data.DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class
    
    '''<summary>
    '''Row event argument class
    '''</summary>
    Public Class OrganizationRowChangeEvent
        Inherits Global.System.EventArgs
        
        ''' <summary>
        ''' Organization row for this event.
        ''' </summary>
        Private eventRow As OrganizationRow
        
        ''' <summary>
        ''' Change kind for the organization row.
        ''' </summary>
        Private eventAction As Global.System.Data.DataRowAction
        
        ''' <summary>
        ''' Sets the read-only pair.
        ''' </summary>
        Public Sub New(ByVal row As OrganizationRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        ''' <summary>
        ''' Returns the OrganizationRow passed in.
        ''' </summary>
        Public ReadOnly Property Row() As OrganizationRow
            Get
                Return Me.eventRow
            End Get
        End Property
        
        ''' <summary>
        ''' Returns the DataRowAction passed in.
        ''' </summary>
        Public ReadOnly Property Action() As Global.System.Data.DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class
    
    '''<summary>
    '''Row event argument class
    '''</summary>
    Public Class OrganizationGroupRowChangeEvent
        Inherits Global.System.EventArgs
        
        ''' <summary>
        ''' Organization-group row carried by the event.
        ''' </summary>
        Private eventRow As OrganizationGroupRow
        
        ''' <summary>
        ''' Action for that group row.
        ''' </summary>
        Private eventAction As Global.System.Data.DataRowAction
        
        ''' <summary>
        ''' Fills both fields with no checks.
        ''' </summary>
        Public Sub New(ByVal row As OrganizationGroupRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        ''' <summary>
        ''' Returns the OrganizationGroupRow.
        ''' </summary>
        Public ReadOnly Property Row() As OrganizationGroupRow
            Get
                Return Me.eventRow
            End Get
        End Property
        
        ''' <summary>
        ''' Returns the stored action.
        ''' </summary>
        Public ReadOnly Property Action() As Global.System.Data.DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class
    
    '''<summary>
    '''Row event argument class
    '''</summary>
    Public Class ProgramRowChangeEvent
        Inherits Global.System.EventArgs
        
        ''' <summary>
        ''' Program row. It is the same type LU_ContactRow.GetProgramRows returns.
        ''' </summary>
        Private eventRow As ProgramRow
        
        ''' <summary>
        ''' Action on the program row.
        ''' </summary>
        Private eventAction As Global.System.Data.DataRowAction
        
        ''' <summary>
        ''' Stores row and action once.
        ''' </summary>
        Public Sub New(ByVal row As ProgramRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        ''' <summary>
        ''' Returns the ProgramRow passed in.
        ''' </summary>
        Public ReadOnly Property Row() As ProgramRow
            Get
                Return Me.eventRow
            End Get
        End Property
        
        ''' <summary>
        ''' Returns the recorded action.
        ''' </summary>
        Public ReadOnly Property Action() As Global.System.Data.DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class
    
    '''<summary>
    '''Row event argument class
    '''</summary>
    Public Class ProjectRowChangeEvent
        Inherits Global.System.EventArgs
        
        ''' <summary>
        ''' Project row. It is the type LU_ContactRow.GetProjectRows returns.
        ''' </summary>
        Private eventRow As ProjectRow
        
        ''' <summary>
        ''' Action on the project row.
        ''' </summary>
        Private eventAction As Global.System.Data.DataRowAction
        
        ''' <summary>
        ''' Captures the pair without validation.
        ''' </summary>
        Public Sub New(ByVal row As ProjectRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        ''' <summary>
        ''' Returns the ProjectRow passed in.
        ''' </summary>
        Public ReadOnly Property Row() As ProjectRow
            Get
                Return Me.eventRow
            End Get
        End Property
        
        ''' <summary>
        ''' Returns the recorded action.
        ''' </summary>
        Public ReadOnly Property Action() As Global.System.Data.DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class
    
    '''<summary>
    '''Row event argument class
    '''</summary>
    Public Class ProtocolRowChangeEvent
        Inherits Global.System.EventArgs
        
        ''' <summary>
        ''' Protocol row. It is the type LU_ContactRow.GetProtocolRows returns.
        ''' </summary>
        Private eventRow As ProtocolRow
        
        ''' <summary>
        ''' Action on the protocol row.
        ''' </summary>
        Private eventAction As Global.System.Data.DataRowAction
        
        ''' <summary>
        ''' Assigns both values once.
        ''' </summary>
        Public Sub New(ByVal row As ProtocolRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        ''' <summary>
        ''' Returns the ProtocolRow passed in.
        ''' </summary>
        Public ReadOnly Property Row() As ProtocolRow
            Get
                Return Me.eventRow
            End Get
        End Property
        
        ''' <summary>
        ''' Returns the stored action.
        ''' </summary>
        Public ReadOnly Property Action() As Global.System.Data.DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class
    
    '''<summary>
    '''Row event argument class
    '''</summary>
    Public Class ProtocolVersionRowChangeEvent
        Inherits Global.System.EventArgs
        
        ''' <summary>
        ''' Protocol-version row for this event.
        ''' </summary>
        Private eventRow As ProtocolVersionRow
        
        ''' <summary>
        ''' Action on the protocol-version row.
        ''' </summary>
        Private eventAction As Global.System.Data.DataRowAction
        
        ''' <summary>
        ''' Stores the pair exactly as given.
        ''' </summary>
        Public Sub New(ByVal row As ProtocolVersionRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        ''' <summary>
        ''' Returns the ProtocolVersionRow.
        ''' </summary>
        Public ReadOnly Property Row() As ProtocolVersionRow
            Get
                Return Me.eventRow
            End Get
        End Property
        
        ''' <summary>
        ''' Returns the recorded action.
        ''' </summary>
        Public ReadOnly Property Action() As Global.System.Data.DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class
    
    '''<summary>
    '''Row event argument class
    '''</summary>
    Public Class Reference_BookRowChangeEvent
        Inherits Global.System.EventArgs
        
        ''' <summary>
        ''' Book reference row.
        ''' </summary>
        Private eventRow As Reference_BookRow
        
        ''' <summary>
        ''' Action on the book reference row.
        ''' </summary>
        Private eventAction As Global.System.Data.DataRowAction
        
        ''' <summary>
        ''' Fixes row and action at construction.
        ''' </summary>
        Public Sub New(ByVal row As Reference_BookRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        ''' <summary>
        ''' Returns the Reference_BookRow passed in.
        ''' </summary>
        Public ReadOnly Property Row() As Reference_BookRow
            Get
                Return Me.eventRow
            End Get
        End Property
        
        ''' <summary>
        ''' Returns the stored action.
        ''' </summary>
        Public ReadOnly Property Action() As Global.System.Data.DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class
    
    '''<summary>
    '''Row event argument class
    '''</summary>
    Public Class Reference_JournalRowChangeEvent
        Inherits Global.System.EventArgs
        
        ''' <summary>
        ''' Journal reference row.
        ''' </summary>
        Private eventRow As Reference_JournalRow
        
        ''' <summary>
        ''' Action on the journal reference row.
        ''' </summary>
        Private eventAction As Global.System.Data.DataRowAction
        
        ''' <summary>
        ''' Assigns the read-only pair.
        ''' </summary>
        Public Sub New(ByVal row As Reference_JournalRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        ''' <summary>
        ''' Returns the Reference_JournalRow passed in.
        ''' </summary>
        Public ReadOnly Property Row() As Reference_JournalRow
            Get
                Return Me.eventRow
            End Get
        End Property
        
        ''' <summary>
        ''' Returns the stored action.
        ''' </summary>
        Public ReadOnly Property Action() As Global.System.Data.DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class
    
    '''<summary>
    '''Row event argument class
    '''</summary>
    Public Class Reference_WebSiteRowChangeEvent
        Inherits Global.System.EventArgs
        
        ''' <summary>
        ''' Web-site reference row.
        ''' </summary>
        Private eventRow As Reference_WebSiteRow
        
        ''' <summary>
        ''' Action on the web-site reference row.
        ''' </summary>
        Private eventAction As Global.System.Data.DataRowAction
        
        ''' <summary>
        ''' Captures both values once.
        ''' </summary>
        Public Sub New(ByVal row As Reference_WebSiteRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        ''' <summary>
        ''' Returns the Reference_WebSiteRow passed in.
        ''' </summary>
        Public ReadOnly Property Row() As Reference_WebSiteRow
            Get
                Return Me.eventRow
            End Get
        End Property
        
        ''' <summary>
        ''' Returns the stored action.
        ''' </summary>
        Public ReadOnly Property Action() As Global.System.Data.DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class
    
    '''<summary>
    '''Row event argument class
    '''</summary>
    Public Class SampleAttributeRowChangeEvent
        Inherits Global.System.EventArgs
        
        ''' <summary>
        ''' Sample-attribute row. Its length feeds GetDatabaseSampleAttributeDefinition after the
        ''' SampleAtt_Value_Length null check.
        ''' </summary>
        Private eventRow As SampleAttributeRow
        
        ''' <summary>
        ''' Action on the sample-attribute row.
        ''' </summary>
        Private eventAction As Global.System.Data.DataRowAction
        
        ''' <summary>
        ''' Stores row and action without validating either.
        ''' </summary>
        Public Sub New(ByVal row As SampleAttributeRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        ''' <summary>
        ''' Returns the SampleAttributeRow passed in.
        ''' </summary>
        Public ReadOnly Property Row() As SampleAttributeRow
            Get
                Return Me.eventRow
            End Get
        End Property
        
        ''' <summary>
        ''' Returns the recorded action.
        ''' </summary>
        Public ReadOnly Property Action() As Global.System.Data.DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class
    
    Partial Public Class SampleAttributeCodeRow
    End Class
    
    '''<summary>
    '''Row event argument class
    '''</summary>
    Public Class SampleAttributeCodeRowChangeEvent
        Inherits Global.System.EventArgs
        
        ''' <summary>
        ''' Sample-attribute code row carried by the event.
        ''' </summary>
        Private eventRow As SampleAttributeCodeRow
        
        ''' <summary>
        ''' Action on the sample-attribute code row.
        ''' </summary>
        Private eventAction As Global.System.Data.DataRowAction
        
        ''' <summary>
        ''' Assigns both fields once. Handlers cannot replace them.
        ''' </summary>
        Public Sub New(ByVal row As SampleAttributeCodeRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        ''' <summary>
        ''' Returns the SampleAttributeCodeRow passed in.
        ''' </summary>
        Public ReadOnly Property Row() As SampleAttributeCodeRow
            Get
                Return Me.eventRow
            End Get
        End Property
        
        ''' <summary>
        ''' Returns the DataRowAction captured at construction.
        ''' </summary>
        Public ReadOnly Property Action() As Global.System.Data.DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class
End Class
End Namespace
