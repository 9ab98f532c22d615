Option Strict Off
Option Explicit On

Namespace PELTALINDataAccess
Partial Public Class PELTALINDataSet
    Inherits Global.System.Data.DataSet
    
    '''<summary>
    '''Row event argument class
    '''</summary>
    Public Class AuxSpeciesRowChangeEvent
        Inherits Global.System.EventArgs
        
        ''' <summary>
        ''' Pairs an AuxSpeciesRow with the DataRowAction applied to it, so a handler gets the row
        ''' already in its typed form and does not have to cast a plain DataRow. Both fields are set
        ''' once in the constructor and are exposed only through read-only properties, so the pair
        ''' cannot change after it is built.
        ''' </summary>
        Private eventRow As AuxSpeciesRow
        
        Private eventAction As Global.System.Data.DataRowAction
        
        ''' <summary>
        ''' Stores both arguments as given, with no check; a Nothing row is kept as Nothing and only
        ''' shows up when a handler reads Row and then uses the result.
        ''' </summary>
        Public Sub New(ByVal row As AuxSpeciesRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        ''' <summary>
        ''' Returns the same row reference that was passed to the constructor, so a handler that
        ''' writes through it changes the live row in its table, not a copy.
        ''' </summary>
        Public ReadOnly Property Row() As AuxSpeciesRow
            Get
                Return Me.eventRow
            End Get
        End Property
        
        ''' <summary>
        ''' The action tells a handler what kind of change it is seeing, for example Add, Change or
        ''' Delete from the DataRowAction enumeration; once a Delete has taken effect, reading
        ''' columns through the row's typed properties can throw DeletedRowInaccessibleException
        ''' because the current version is gone.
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
    Public Class SpeciesPickListRowChangeEvent
        Inherits Global.System.EventArgs
        
        ''' <summary>
        ''' Event argument for SpeciesPickListRow changes, built the same way as the other row event
        ''' classes: a typed row reference plus a DataRowAction, both fixed at construction and
        ''' readable only.
        ''' </summary>
        Private eventRow As SpeciesPickListRow
        
        Private eventAction As Global.System.Data.DataRowAction
        
        ''' <summary>
        ''' No validation happens here; whatever row and action the caller supplies are exactly what
        ''' handlers later read back.
        ''' </summary>
        Public Sub New(ByVal row As SpeciesPickListRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        ''' <summary>
        ''' Exposes the stored row reference unchanged; edits made through it by a handler act on
        ''' the row inside the DataSet.
        ''' </summary>
        Public ReadOnly Property Row() As SpeciesPickListRow
            Get
                Return Me.eventRow
            End Get
        End Property
        
        ''' <summary>
        ''' Handlers typically branch on this value, since the same argument type is used whether
        ''' the row was added, changed, deleted or otherwise acted on.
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
    Public Class CandidatePlotRowChangeEvent
        Inherits Global.System.EventArgs
        
        ''' <summary>
        ''' Carries a CandidatePlotRow and the DataRowAction that describes the change, giving
        ''' handlers typed access to the candidate plot columns without a cast of their own.
        ''' </summary>
        Private eventRow As CandidatePlotRow
        
        Private eventAction As Global.System.Data.DataRowAction
        
        ''' <summary>
        ''' Both values are copied into private fields and never reassigned, so reading Row and
        ''' Action twice from one event argument always returns the same pair.
        ''' </summary>
        Public Sub New(ByVal row As CandidatePlotRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        ''' <summary>
        ''' The typed row reference given to the constructor; it is Nothing only if Nothing was
        ''' passed in.
        ''' </summary>
        Public ReadOnly Property Row() As CandidatePlotRow
            Get
                Return Me.eventRow
            End Get
        End Property
        
        ''' <summary>
        ''' Returns the DataRowAction captured at construction; it does not re-read the row's
        ''' current RowState, so it describes the change being reported even if the row changes
        ''' again later.
        ''' </summary>
        Public ReadOnly Property Action() As Global.System.Data.DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class
    
    Partial Public Class LocalSpeciesRow
        
        ''' <summary>
        ''' Strongly typed accessors for the LocalSpecies columns; each property goes through a
        ''' DataColumn object held on tableLocalSpecies, so a cell is addressed by column reference
        ''' rather than by name or ordinal. Nullable text and Guid columns wrap the read in Try so
        ''' that an empty cell is reported as StrongTypingException naming the column; callers
        ''' should test the matching Is...Null function first.
        ''' </summary>
        Public Property LocalSpecies_Description() As String
            Get
                Try 
                    ' The DataRow indexer returns Object; CType converts it to String, and a
                    ' DBNull cell cannot be converted, which is what sends control to the Catch
                    ' below.
                    Return CType(Me(Me.tableLocalSpecies.LocalSpecies_DescriptionColumn),String)
                Catch e As Global.System.InvalidCastException
                    ' Rethrows as StrongTypingException carrying a column-specific message, and
                    ' passes the original InvalidCastException as the inner exception so its
                    ' details are not lost.
                    Throw New Global.System.Data.StrongTypingException("The value for column 'LocalSpecies_Description' in table 'LocalSpecies' is DBNull.", e)
                End Try
            End Get
            Set
                ' Writing through the indexer sends the value through the DataColumn's type
                ' conversion and constraint checks and raises the table's column-changing events;
                ' inside BeginEdit the value is held as the proposed version until EndEdit.
                Me(Me.tableLocalSpecies.LocalSpecies_DescriptionColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' Same read pattern as LocalSpecies_Description: a stored string is returned as is, while
        ''' a DBNull cell turns into StrongTypingException; IsLocalSpecies_CommonNameNull lets a
        ''' caller avoid the exception.
        ''' </summary>
        Public Property LocalSpecies_CommonName() As String
            Get
                Try 
                    ' Any InvalidCastException from this conversion is translated by the Catch
                    ' below, so callers only see the typed exception for this column.
                    Return CType(Me(Me.tableLocalSpecies.LocalSpecies_CommonNameColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'LocalSpecies_CommonName' in table 'LocalSpecies' is DBNull.", e)
                End Try
            End Get
            Set
                ' Assigns through the row indexer, so the value must be storable in the column's
                ' data type or the indexer throws ArgumentException before the cell changes.
                Me(Me.tableLocalSpecies.LocalSpecies_CommonNameColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' Text property for the life cycle cell of a local species; an empty cell is guarded by
        ''' IsLocalSpecies_LifeCycleNull, and reading without that check throws
        ''' StrongTypingException.
        ''' </summary>
        Public Property LocalSpecies_LifeCycle() As String
            Get
                Try 
                    ' The cell itself holds text; the LU_LifeCycleRow lookup table is not reached
                    ' from here, so this property returns whatever text is stored, not a lookup
                    ' row.
                    Return CType(Me(Me.tableLocalSpecies.LocalSpecies_LifeCycleColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'LocalSpecies_LifeCycle' in table 'LocalSpecies' is DBNull.", e)
                End Try
            End Get
            Set
                ' Takes effect immediately on the row's current or proposed version, depending on
                ' whether an edit is open.
                Me(Me.tableLocalSpecies.LocalSpecies_LifeCycleColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' Boolean flag read with no Try wrapper, so a DBNull cell propagates as the bare
        ''' InvalidCastException from CType rather than as StrongTypingException; callers that catch
        ''' only the typed exception will not catch this one.
        ''' </summary>
        Public Property LocalSpecies_UserAdded() As Boolean
            Get
                Return CType(Me(Me.tableLocalSpecies.LocalSpecies_UserAddedColumn),Boolean)
            End Get
            Set
                ' Boolean is a value type, so this setter can store only True or False; it cannot
                ' put DBNull back into the cell.
                Me(Me.tableLocalSpecies.LocalSpecies_UserAddedColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' Another unwrapped Boolean flag: the getter relies on the cell holding a real Boolean and
        ''' fails with InvalidCastException otherwise.
        ''' </summary>
        Public Property LocalSpecies_Nativity() As Boolean
            Get
                Return CType(Me(Me.tableLocalSpecies.LocalSpecies_NativityColumn),Boolean)
            End Get
            Set
                ' Writes through the indexer, so column-change events fire even when the new flag
                ' equals the old one.
                Me(Me.tableLocalSpecies.LocalSpecies_NativityColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' Reads the invasive flag directly; as with the other flags here, DBNull is not translated
        ''' into StrongTypingException.
        ''' </summary>
        Public Property LocalSpecies_Invasive() As Boolean
            Get
                Return CType(Me(Me.tableLocalSpecies.LocalSpecies_InvasiveColumn),Boolean)
            End Get
            Set
                ' Stores True or False through the DataRow indexer, subject to the column's
                ' constraint checks.
                Me(Me.tableLocalSpecies.LocalSpecies_InvasiveColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' Same Boolean pattern as the other LocalSpecies flags; a caller that may meet an empty
        ''' cell must check IsNull on the column itself before reading.
        ''' </summary>
        Public Property LocalSpecies_Cultural() As Boolean
            Get
                Return CType(Me(Me.tableLocalSpecies.LocalSpecies_CulturalColumn),Boolean)
            End Get
            Set
                ' Setting the flag marks the row as modified if it was unchanged, which is what a
                ' later adapter update uses to pick changed rows.
                Me(Me.tableLocalSpecies.LocalSpecies_CulturalColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' Boolean flag read without Try; the result is whatever the cell holds once converted, and
        ''' any failure is the raw InvalidCastException.
        ''' </summary>
        Public Property LocalSpecies_Concern() As Boolean
            Get
                Return CType(Me(Me.tableLocalSpecies.LocalSpecies_ConcernColumn),Boolean)
            End Get
            Set
                ' Plain indexer write of a Boolean; no other column is touched by this setter.
                Me(Me.tableLocalSpecies.LocalSpecies_ConcernColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' The retired flag uses the same unwrapped conversion; a row is treated as retired only if
        ''' the stored value converts to True.
        ''' </summary>
        Public Property LocalSpecies_Retired() As Boolean
            Get
                Return CType(Me(Me.tableLocalSpecies.LocalSpecies_RetiredColumn),Boolean)
            End Get
            Set
                ' Changing this flag does not remove the row or its links; it only changes the one
                ' cell.
                Me(Me.tableLocalSpecies.LocalSpecies_RetiredColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' Free-text comment; an empty cell is reported by IsLocalSpecies_CommentNull, and reading
        ''' it anyway throws StrongTypingException naming LocalSpecies_Comment.
        ''' </summary>
        Public Property LocalSpecies_Comment() As String
            Get
                Try 
                    ' CType on a String cell returns the stored text unchanged; only a DBNull cell
                    ' fails here.
                    Return CType(Me(Me.tableLocalSpecies.LocalSpecies_CommentColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'LocalSpecies_Comment' in table 'LocalSpecies' is DBNull.", e)
                End Try
            End Get
            Set
                ' Text written here replaces the whole comment; there is no appending.
                Me(Me.tableLocalSpecies.LocalSpecies_CommentColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' First of three parallel text columns UV1 to UV3, each with its own Is...Null and
        ''' Set...Null pair further down, and each read with the same StrongTypingException
        ''' translation.
        ''' </summary>
        Public Property LocalSpecies_UV1() As String
            Get
                Try 
                    ' Conversion of the UV1 cell; a DBNull value is redirected by the Catch into
                    ' the column-specific exception.
                    Return CType(Me(Me.tableLocalSpecies.LocalSpecies_UV1Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'LocalSpecies_UV1' in table 'LocalSpecies' is DBNull.", e)
                End Try
            End Get
            Set
                ' Writing a string sets the cell; to empty it again, call SetLocalSpecies_UV1Null,
                ' which writes DBNull through the same indexer.
                Me(Me.tableLocalSpecies.LocalSpecies_UV1Column) = value
            End Set
        End Property
        
        ''' <summary>
        ''' Behaves like LocalSpecies_UV1 but against the UV2 column object.
        ''' </summary>
        Public Property LocalSpecies_UV2() As String
            Get
                Try 
                    ' Fails only for a DBNull cell; stored text, including text of length zero, is
                    ' returned as is.
                    Return CType(Me(Me.tableLocalSpecies.LocalSpecies_UV2Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'LocalSpecies_UV2' in table 'LocalSpecies' is DBNull.", e)
                End Try
            End Get
            Set
                ' Assigns through the indexer; SetLocalSpecies_UV2Null is the way back to an empty
                ' cell.
                Me(Me.tableLocalSpecies.LocalSpecies_UV2Column) = value
            End Set
        End Property
        
        ''' <summary>
        ''' Same pattern as UV1 and UV2 for the third text column.
        ''' </summary>
        Public Property LocalSpecies_UV3() As String
            Get
                Try 
                    ' Conversion to String of the UV3 cell, wrapped for DBNull as in the other
                    ' text getters.
                    Return CType(Me(Me.tableLocalSpecies.LocalSpecies_UV3Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'LocalSpecies_UV3' in table 'LocalSpecies' is DBNull.", e)
                End Try
            End Get
            Set
                ' A call to SetLocalSpecies_UV3Null afterwards would undo this write by storing
                ' DBNull.
                Me(Me.tableLocalSpecies.LocalSpecies_UV3Column) = value
            End Set
        End Property
        
        ''' <summary>
        ''' Guid is a structure, so the getter can never return Nothing; an empty cell can only show
        ''' up as the exception, which is why IsLocalSpecies_PreferedLifeForm_GUIDNull exists and
        ''' should be checked first.
        ''' </summary>
        Public Property LocalSpecies_PreferedLifeForm_GUID() As System.Guid
            Get
                Try 
                    ' Unboxes the stored Guid; a DBNull cell cannot be unboxed to Guid and lands
                    ' in the Catch.
                    Return CType(Me(Me.tableLocalSpecies.LocalSpecies_PreferedLifeForm_GUIDColumn),System.Guid)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'LocalSpecies_PreferedLifeForm_GUID' in table 'LocalSpecies' is DBNull.", e)
                End Try
            End Get
            Set
                ' Because the property type is Guid, this setter always stores a real Guid value;
                ' emptying the cell needs DBNull written through the row indexer instead.
                Me(Me.tableLocalSpecies.LocalSpecies_PreferedLifeForm_GUIDColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' Guid of the master species this local species refers to; check
        ''' IsLocalSpecies_MasterSpeciesGUIDNull before reading, since an empty cell throws
        ''' StrongTypingException.
        ''' </summary>
        Public Property LocalSpecies_MasterSpeciesGUID() As System.Guid
            Get
                Try 
                    ' Conversion of the stored Guid; DBNull is the case the Catch below exists
                    ' for.
                    Return CType(Me(Me.tableLocalSpecies.LocalSpecies_MasterSpeciesGUIDColumn),System.Guid)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'LocalSpecies_MasterSpeciesGUID' in table 'LocalSpecies' is DBNull.", e)
                End Try
            End Get
            Set
                ' Stores a Guid value; to clear the link use
                ' SetLocalSpecies_MasterSpeciesGUIDNull, which writes DBNull through the same
                ' indexer.
                Me(Me.tableLocalSpecies.LocalSpecies_MasterSpeciesGUIDColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' Finds the relation by name on every access and asks DataRow.GetParentRow for the
        ''' RegistrationUnit row whose key matches this row's foreign key values; the result is
        ''' Nothing when no matching parent is in the DataSet.
        ''' </summary>
        Public Property RegistrationUnitRow() As RegistrationUnitRow
            Get
                ' The relation name must match the one defined on the table; the cast to
                ' RegistrationUnitRow holds only because the relation's parent table produces
                ' RegistrationUnitRow instances.
                Return CType(Me.GetParentRow(Me.Table.ParentRelations("RegistrationUnit_LocalSpecies_FK")),RegistrationUnitRow)
            End Get
            Set
                ' SetParentRow copies the parent's key values into this row's foreign key columns,
                ' so assigning a parent changes cells of this row, and the parent must belong to
                ' the relation's parent table.
                Me.SetParentRow(value, Me.Table.ParentRelations("RegistrationUnit_LocalSpecies_FK"))
            End Set
        End Property
        
        ''' <summary>
        ''' Looks up the AuxSpecies parent through the named relation; a row with no matching
        ''' AuxSpecies row gets Nothing rather than an exception, so test the result before use.
        ''' </summary>
        Public Property AuxSpeciesRow() As AuxSpeciesRow
            Get
                ' The cast to AuxSpeciesRow relies on the relation's parent table being the typed
                ' AuxSpecies table.
                Return CType(Me.GetParentRow(Me.Table.ParentRelations("AuxSpecies_LocalSpecies_FK")),AuxSpeciesRow)
            End Get
            Set
                ' Assigning a parent writes that parent's key into this row's relating columns
                ' through SetParentRow.
                Me.SetParentRow(value, Me.Table.ParentRelations("AuxSpecies_LocalSpecies_FK"))
            End Set
        End Property
        
        ''' <summary>
        ''' Returns the LU_LifeForm row linked through LU_LifeForm_LocalSpecies_FK, or Nothing when
        ''' this row's key values match no lookup row.
        ''' </summary>
        Public Property LU_LifeFormRow() As LU_LifeFormRow
            Get
                ' The relation is fetched from Table.ParentRelations by name each time, so
                ' renaming the relation on the table would break this lookup.
                Return CType(Me.GetParentRow(Me.Table.ParentRelations("LU_LifeForm_LocalSpecies_FK")),LU_LifeFormRow)
            End Get
            Set
                ' Setting this property changes the foreign key cells of this LocalSpecies row to
                ' match the chosen LU_LifeForm row.
                Me.SetParentRow(value, Me.Table.ParentRelations("LU_LifeForm_LocalSpecies_FK"))
            End Set
        End Property
        
        ''' <summary>
        ''' Parent lookup through MasterSpecies_LocalSpecies_FK; combined with
        ''' LocalSpecies_MasterSpeciesGUID, this lets a caller move from the stored key to the full
        ''' MasterSpeciesRow when the master rows are loaded in the same DataSet.
        ''' </summary>
        Public Property MasterSpeciesRow() As MasterSpeciesRow
            Get
                ' Nothing is returned when no matching MasterSpecies row exists in the DataSet,
                ' for example when the master table was not filled.
                Return CType(Me.GetParentRow(Me.Table.ParentRelations("MasterSpecies_LocalSpecies_FK")),MasterSpeciesRow)
            End Get
            Set
                ' SetParentRow writes the parent's key into this row's relating columns; the
                ' parent must come from the relation's parent table.
                Me.SetParentRow(value, Me.Table.ParentRelations("MasterSpecies_LocalSpecies_FK"))
            End Set
        End Property
        
        ''' <summary>
        ''' True when the AuxSpecies GUID cell holds DBNull; DataRow.IsNull reads the current
        ''' version of the cell and does not convert it, so it never throws for an empty cell.
        ''' </summary>
        Public Function IsLocalSpecies_AuxSpeciesGUIDNull() As Boolean
            Return Me.IsNull(Me.tableLocalSpecies.LocalSpecies_AuxSpeciesGUIDColumn)
        End Function
        
        ''' <summary>
        ''' Convert.DBNull is DBNull.Value; writing it goes through the indexer, so a column that
        ''' does not allow DBNull throws NoNullAllowedException instead of clearing.
        ''' </summary>
        Public Sub SetLocalSpecies_AuxSpeciesGUIDNull()
            Me(Me.tableLocalSpecies.LocalSpecies_AuxSpeciesGUIDColumn) = Global.System.Convert.DBNull
        End Sub
        
        ''' <summary>
        ''' Lets a caller check the symbol cell for DBNull before reading or displaying it.
        ''' </summary>
        Public Function IsLocalSpecies_SymbolNull() As Boolean
            Return Me.IsNull(Me.tableLocalSpecies.LocalSpecies_SymbolColumn)
        End Function
        
        ''' <summary>
        ''' Guard for LocalSpecies_Description: when this returns True, the Description getter would
        ''' throw StrongTypingException.
        ''' </summary>
        Public Function IsLocalSpecies_DescriptionNull() As Boolean
            Return Me.IsNull(Me.tableLocalSpecies.LocalSpecies_DescriptionColumn)
        End Function
        
        ''' <summary>
        ''' Guard for LocalSpecies_CommonName; for example, a row whose common name was never set
        ''' returns True here and should be shown without a name rather than read.
        ''' </summary>
        Public Function IsLocalSpecies_CommonNameNull() As Boolean
            Return Me.IsNull(Me.tableLocalSpecies.LocalSpecies_CommonNameColumn)
        End Function
        
        ''' <summary>
        ''' True when the life cycle text is DBNull; check before reading LocalSpecies_LifeCycle.
        ''' </summary>
        Public Function IsLocalSpecies_LifeCycleNull() As Boolean
            Return Me.IsNull(Me.tableLocalSpecies.LocalSpecies_LifeCycleColumn)
        End Function
        
        ''' <summary>
        ''' Guard for the comment getter, which throws on DBNull.
        ''' </summary>
        Public Function IsLocalSpecies_CommentNull() As Boolean
            Return Me.IsNull(Me.tableLocalSpecies.LocalSpecies_CommentColumn)
        End Function
        
        ''' <summary>
        ''' True when UV1 is DBNull, for example right after SetLocalSpecies_UV1Null.
        ''' </summary>
        Public Function IsLocalSpecies_UV1Null() As Boolean
            Return Me.IsNull(Me.tableLocalSpecies.LocalSpecies_UV1Column)
        End Function
        
        ''' <summary>
        ''' Clears UV1 by storing DBNull; afterwards IsLocalSpecies_UV1Null returns True and
        ''' LocalSpecies_UV1 throws StrongTypingException until a string is written again.
        ''' </summary>
        Public Sub SetLocalSpecies_UV1Null()
            Me(Me.tableLocalSpecies.LocalSpecies_UV1Column) = Global.System.Convert.DBNull
        End Sub
        
        ''' <summary>
        ''' Guard for LocalSpecies_UV2.
        ''' </summary>
        Public Function IsLocalSpecies_UV2Null() As Boolean
            Return Me.IsNull(Me.tableLocalSpecies.LocalSpecies_UV2Column)
        End Function
        
        ''' <summary>
        ''' Stores DBNull in UV2, subject to the column allowing it.
        ''' </summary>
        Public Sub SetLocalSpecies_UV2Null()
            Me(Me.tableLocalSpecies.LocalSpecies_UV2Column) = Global.System.Convert.DBNull
        End Sub
        
        ''' <summary>
        ''' Guard for LocalSpecies_UV3.
        ''' </summary>
        Public Function IsLocalSpecies_UV3Null() As Boolean
            Return Me.IsNull(Me.tableLocalSpecies.LocalSpecies_UV3Column)
        End Function
        
        ''' <summary>
        ''' Empties UV3 the same way as the UV1 and UV2 clear methods.
        ''' </summary>
        Public Sub SetLocalSpecies_UV3Null()
            Me(Me.tableLocalSpecies.LocalSpecies_UV3Column) = Global.System.Convert.DBNull
        End Sub
        
        ''' <summary>
        ''' Since the Guid getter cannot return Nothing, this check is the only way to learn that no
        ''' preferred life form is stored without catching an exception.
        ''' </summary>
        Public Function IsLocalSpecies_PreferedLifeForm_GUIDNull() As Boolean
            Return Me.IsNull(Me.tableLocalSpecies.LocalSpecies_PreferedLifeForm_GUIDColumn)
        End Function
        
        ''' <summary>
        ''' True when no master species Guid is stored; in that case the Guid getter throws
        ''' StrongTypingException.
        ''' </summary>
        Public Function IsLocalSpecies_MasterSpeciesGUIDNull() As Boolean
            Return Me.IsNull(Me.tableLocalSpecies.LocalSpecies_MasterSpeciesGUIDColumn)
        End Function
        
        ''' <summary>
        ''' Clears the master species key by writing DBNull through the indexer.
        ''' </summary>
        Public Sub SetLocalSpecies_MasterSpeciesGUIDNull()
            Me(Me.tableLocalSpecies.LocalSpecies_MasterSpeciesGUIDColumn) = Global.System.Convert.DBNull
        End Sub
        
        ''' <summary>
        ''' Returns the link rows that point at this local species through
        ''' LocalSpecies_MM_LocalSpecies_SpeciesPickList_FK, as a typed array.
        ''' </summary>
        Public Function GetMM_LocalSpecies_SpeciesPickListRows() As MM_LocalSpecies_SpeciesPickListRow()
            ' When the table has no relation of this name, ChildRelations returns Nothing, and the
            ' empty array below keeps callers from having to check for Nothing.
            If (Me.Table.ChildRelations("LocalSpecies_MM_LocalSpecies_SpeciesPickList_FK") Is Nothing) Then
                ' An upper bound of -1 gives an array of Length 0, so a For Each over the result
                ' simply does nothing.
                Return New MM_LocalSpecies_SpeciesPickListRow(-1) {}
            Else
                ' GetChildRows returns a DataRow array; the CType holds only if that array's
                ' runtime element type is MM_LocalSpecies_SpeciesPickListRow, otherwise it throws
                ' InvalidCastException.
                Return CType(MyBase.GetChildRows(Me.Table.ChildRelations("LocalSpecies_MM_LocalSpecies_SpeciesPickList_FK")),MM_LocalSpecies_SpeciesPickListRow())
            End If
        End Function
    End Class
    
    '''<summary>
    '''Row event argument class
    '''</summary>
    Public Class LocalSpeciesRowChangeEvent
        Inherits Global.System.EventArgs
        
        ''' <summary>
        ''' Event argument for LocalSpeciesRow changes: the typed row and the DataRowAction, fixed
        ''' at construction and exposed read-only.
        ''' </summary>
        Private eventRow As LocalSpeciesRow
        
        Private eventAction As Global.System.Data.DataRowAction
        
        ''' <summary>
        ''' Keeps the row reference and action exactly as passed; there is no copying of column
        ''' values, so handlers see the row's state at the time they read it.
        ''' </summary>
        Public Sub New(ByVal row As LocalSpeciesRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        ''' <summary>
        ''' Typed access to the affected LocalSpecies row; since it is the live row, its values may
        ''' already differ from the moment the action happened.
        ''' </summary>
        Public ReadOnly Property Row() As LocalSpeciesRow
            Get
                Return Me.eventRow
            End Get
        End Property
        
        ''' <summary>
        ''' Lets a handler tell, for example, an Add from a Change for the same row type.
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
    Partial Public Class LU_LifeCycleRow
        Inherits Global.System.Data.DataRow
        
        ''' <summary>
        ''' Cached typed table, set once in the constructor so every property can reach the typed
        ''' column objects without casting Me.Table again.
        ''' </summary>
        Private tableLU_LifeCycle As LU_LifeCycleDataTable
        
        ''' <summary>
        ''' Friend keeps code outside this assembly from building rows directly; rows come from the
        ''' table, which supplies the DataRowBuilder.
        ''' </summary>
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            ' Must run first: the base constructor attaches the row to its table, and only after
            ' that does Me.Table return the table cast on the next line.
            MyBase.New(rb)
            ' The cast succeeds only when the row belongs to an LU_LifeCycleDataTable; any other
            ' table type would throw InvalidCastException here.
            Me.tableLU_LifeCycle = CType(Me.Table,LU_LifeCycleDataTable)
        End Sub
        
        ''' <summary>
        ''' Read with no Try wrapper, so a DBNull cell would fail as a bare InvalidCastException
        ''' rather than StrongTypingException.
        ''' </summary>
        Public Property LU_LifeCycle_GUID() As System.Guid
            Get
                Return CType(Me(Me.tableLU_LifeCycle.LU_LifeCycle_GUIDColumn),System.Guid)
            End Get
            Set
                ' Writing the key through the indexer is subject to any unique or primary key
                ' constraint on the column, which throws if another row already holds the value.
                Me(Me.tableLU_LifeCycle.LU_LifeCycle_GUIDColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' Plain CType without Try; the lookup name is read as stored.
        ''' </summary>
        Public Property LU_LifeCycle_Name() As String
            Get
                Return CType(Me(Me.tableLU_LifeCycle.LU_LifeCycle_NameColumn),String)
            End Get
            Set
                ' Stores the name through the indexer with the column's normal checks.
                Me(Me.tableLU_LifeCycle.LU_LifeCycle_NameColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' Unwrapped read of the description text; the property and column names are used exactly
        ''' as declared on the table.
        ''' </summary>
        Public Property LU_LifeCycle_Descritpion() As String
            Get
                Return CType(Me(Me.tableLU_LifeCycle.LU_LifeCycle_DescritpionColumn),String)
            End Get
            Set
                ' Assigns the description cell through the typed column object.
                Me(Me.tableLU_LifeCycle.LU_LifeCycle_DescritpionColumn) = value
            End Set
        End Property
    End Class
    
    '''<summary>
    '''Row event argument class
    '''</summary>
    Public Class LU_LifeCycleRowChangeEvent
        Inherits Global.System.EventArgs
        
        Private eventRow As LU_LifeCycleRow
        
        Private eventAction As Global.System.Data.DataRowAction
        
        Public Sub New(ByVal row As LU_LifeCycleRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        Public ReadOnly Property Row() As LU_LifeCycleRow
            Get
                Return Me.eventRow
            End Get
        End Property
        
        Public ReadOnly Property Action() As Global.System.Data.DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    Partial Public Class LU_LifeFormRow
        Inherits Global.System.Data.DataRow
        
        ''' <summary>
        ''' Typed table reference captured at construction and used by every accessor and child
        ''' lookup below.
        ''' </summary>
        Private tableLU_LifeForm As LU_LifeFormDataTable
        
        ''' <summary>
        ''' Rows are created by the table, which passes the DataRowBuilder; direct construction from
        ''' outside the assembly is blocked by Friend.
        ''' </summary>
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            ' Base construction attaches the row to its table, making Me.Table valid for the cast
            ' that follows.
            MyBase.New(rb)
            ' Throws InvalidCastException if the owning table is not an LU_LifeFormDataTable.
            Me.tableLU_LifeForm = CType(Me.Table,LU_LifeFormDataTable)
        End Sub
        
        ''' <summary>
        ''' The key of the lookup row; no Try here, so an empty cell fails with
        ''' InvalidCastException.
        ''' </summary>
        Public Property LU_LifeForm_GUID() As System.Guid
            Get
                Return CType(Me(Me.tableLU_LifeForm.LU_LifeForm_GUIDColumn),System.Guid)
            End Get
            Set
                ' Changing a key that child rows refer to may cascade or be rejected, depending on
                ' the foreign key constraint rules on the relations.
                Me(Me.tableLU_LifeForm.LU_LifeForm_GUIDColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' Lookup name read without DBNull translation.
        ''' </summary>
        Public Property LU_LifeForm_Name() As String
            Get
                Return CType(Me(Me.tableLU_LifeForm.LU_LifeForm_NameColumn),String)
            End Get
            Set
                ' Plain indexer write.
                Me(Me.tableLU_LifeForm.LU_LifeForm_NameColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' Description text, read directly; a DBNull cell raises InvalidCastException.
        ''' </summary>
        Public Property LU_LifeForm_Description() As String
            Get
                Return CType(Me(Me.tableLU_LifeForm.LU_LifeForm_DescriptionColumn),String)
            End Get
            Set
                ' Writes the description through the indexer.
                Me(Me.tableLU_LifeForm.LU_LifeForm_DescriptionColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' LocalSpecies rows whose foreign key points at this life form; together with
        ''' LocalSpeciesRow.LU_LifeFormRow this lets code move both ways along
        ''' LU_LifeForm_LocalSpecies_FK.
        ''' </summary>
        Public Function GetLocalSpeciesRows() As LocalSpeciesRow()
            ' A missing relation name yields Nothing from ChildRelations, handled by returning an
            ' empty array instead of passing Nothing on.
            If (Me.Table.ChildRelations("LU_LifeForm_LocalSpecies_FK") Is Nothing) Then
                ' Length 0, because the upper bound is -1.
                Return New LocalSpeciesRow(-1) {}
            Else
                ' The cast requires the returned array to be typed as LocalSpeciesRow at runtime.
                Return CType(MyBase.GetChildRows(Me.Table.ChildRelations("LU_LifeForm_LocalSpecies_FK")),LocalSpeciesRow())
            End If
        End Function
        
        ''' <summary>
        ''' Same lookup for AuxSpecies rows through LU_LifeForm_AuxSpecies_FK; returns an empty
        ''' array if the relation is absent and a zero-length array when no child matches.
        ''' </summary>
        Public Function GetAuxSpeciesRows() As AuxSpeciesRow()
            If (Me.Table.ChildRelations("LU_LifeForm_AuxSpecies_FK") Is Nothing) Then
                Return New AuxSpeciesRow(-1) {}
            Else
                ' Child rows are matched on the relation's key columns against this row's current
                ' values.
                Return CType(MyBase.GetChildRows(Me.Table.ChildRelations("LU_LifeForm_AuxSpecies_FK")),AuxSpeciesRow())
            End If
        End Function
        
        ''' <summary>
        ''' MasterSpecies rows that refer to this life form through LU_LifeForm_MasterSpecies_FK.
        ''' </summary>
        Public Function GetMasterSpeciesRows() As MasterSpeciesRow()
            If (Me.Table.ChildRelations("LU_LifeForm_MasterSpecies_FK") Is Nothing) Then
                Return New MasterSpeciesRow(-1) {}
            Else
                ' Typed cast of the child array, which fails unless the runtime element type is
                ' MasterSpeciesRow.
                Return CType(MyBase.GetChildRows(Me.Table.ChildRelations("LU_LifeForm_MasterSpecies_FK")),MasterSpeciesRow())
            End If
        End Function
    End Class
    
    '''<summary>
    '''Row event argument class
    '''</summary>
    Public Class LU_LifeFormRowChangeEvent
        Inherits Global.System.EventArgs
        
        ''' <summary>
        ''' Event argument for LU_LifeFormRow changes, holding the typed row and its DataRowAction.
        ''' </summary>
        Private eventRow As LU_LifeFormRow
        
        Private eventAction As Global.System.Data.DataRowAction
        
        ''' <summary>
        ''' Stores both arguments unchecked; they cannot be replaced afterwards because the fields
        ''' have no setter.
        ''' </summary>
        Public Sub New(ByVal row As LU_LifeFormRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        ''' <summary>
        ''' The live LU_LifeFormRow that the action applies to.
        ''' </summary>
        Public ReadOnly Property Row() As LU_LifeFormRow
            Get
                Return Me.eventRow
            End Get
        End Property
        
        ''' <summary>
        ''' The DataRowAction passed in at construction.
        ''' </summary>
        Public ReadOnly Property Action() As Global.System.Data.DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class
    
    Partial Public Class LU_MacroPlot_TypeRow
        
        ''' <summary>
        ''' Friend constructor; the table supplies the DataRowBuilder when it creates rows, and the
        ''' base call must come before Me.Table is read.
        ''' </summary>
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            ' Caches the owning table as LU_MacroPlot_TypeDataTable; a row owned by another table
            ' type would throw InvalidCastException here.
            Me.tableLU_MacroPlot_Type = CType(Me.Table,LU_MacroPlot_TypeDataTable)
        End Sub
        
        ''' <summary>
        ''' Lookup key read without Try, so a DBNull cell gives a bare InvalidCastException.
        ''' </summary>
        Public Property LU_MacroPlotType_GUID() As System.Guid
            Get
                Return CType(Me(Me.tableLU_MacroPlot_Type.LU_MacroPlotType_GUIDColumn),System.Guid)
            End Get
            Set
                ' Writing the key is checked against any key constraint on the column.
                Me(Me.tableLU_MacroPlot_Type.LU_MacroPlotType_GUIDColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' Type name read directly as String.
        ''' </summary>
        Public Property LU_MacroPlotType_Name() As String
            Get
                Return CType(Me(Me.tableLU_MacroPlot_Type.LU_MacroPlotType_NameColumn),String)
            End Get
            Set
                ' Indexer write with the column's usual checks.
                Me(Me.tableLU_MacroPlot_Type.LU_MacroPlotType_NameColumn) = value
            End Set
        End Property
    End Class
    
    '''<summary>
    '''Row event argument class
    '''</summary>
    Public Class LU_MacroPlot_TypeRowChangeEvent
        Inherits Global.System.EventArgs
        
        ''' <summary>
        ''' Event argument for LU_MacroPlot_TypeRow changes, a read-only pair of typed row and
        ''' DataRowAction.
        ''' </summary>
        Private eventRow As LU_MacroPlot_TypeRow
        
        Private eventAction As Global.System.Data.DataRowAction
        
        ''' <summary>
        ''' Captures the row and action for handlers; nothing else is computed.
        ''' </summary>
        Public Sub New(ByVal row As LU_MacroPlot_TypeRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        ''' <summary>
        ''' The stored typed row reference.
        ''' </summary>
        Public ReadOnly Property Row() As LU_MacroPlot_TypeRow
            Get
                Return Me.eventRow
            End Get
        End Property
        
        ''' <summary>
        ''' The stored DataRowAction.
        ''' </summary>
        Public ReadOnly Property Action() As Global.System.Data.DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class
    
    Partial Public Class MacroPlotRow
        
        ''' <summary>
        ''' Typed accessors for the MacroPlot table; the registration unit Guid is read without Try,
        ''' so an empty cell fails as InvalidCastException, while the audit and original-Guid
        ''' columns below wrap the read and report StrongTypingException.
        ''' </summary>
        Public Property MacroPlot_RegistrationUnit_GUID() As System.Guid
            Get
                Return CType(Me(Me.tableMacroPlot.MacroPlot_RegistrationUnit_GUIDColumn),System.Guid)
            End Get
            Set
                ' Stores the registration unit key for this plot; being a Guid property, it cannot
                ' store DBNull.
                Me(Me.tableMacroPlot.MacroPlot_RegistrationUnit_GUIDColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' Guid of the plot this one was derived from; no Is...Null check for this column appears
        ''' here, so a caller who may meet an empty cell should be ready for StrongTypingException.
        ''' </summary>
        Public Property MacroPlot_Original_GUID() As System.Guid
            Get
                Try 
                    ' Unboxes the stored Guid; DBNull goes to the Catch.
                    Return CType(Me(Me.tableMacroPlot.MacroPlot_Original_GUIDColumn),System.Guid)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'MacroPlot_Original_GUID' in table 'MacroPlot' is DBNull.", e)
                End Try
            End Get
            Set
                ' Always stores a real Guid.
                Me(Me.tableMacroPlot.MacroPlot_Original_GUIDColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' Name of the creator; a DBNull cell reports StrongTypingException rather than returning
        ''' Nothing.
        ''' </summary>
        Public Property MacroPlot_CreatedBy() As String
            Get
                Try 
                    ' Conversion to String; only DBNull fails here.
                    Return CType(Me(Me.tableMacroPlot.MacroPlot_CreatedByColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'MacroPlot_CreatedBy' in table 'MacroPlot' is DBNull.", e)
                End Try
            End Get
            Set
                ' Sets the creator text through the indexer; this setter does not touch
                ' MacroPlot_CreatedDate.
                Me(Me.tableMacroPlot.MacroPlot_CreatedByColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' Date is a structure, so an empty creation date can only be signalled by the exception
        ''' from this getter.
        ''' </summary>
        Public Property MacroPlot_CreatedDate() As Date
            Get
                Try 
                    ' Unboxes the stored Date; a DBNull cell is sent to the Catch.
                    Return CType(Me(Me.tableMacroPlot.MacroPlot_CreatedDateColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'MacroPlot_CreatedDate' in table 'MacroPlot' is DBNull.", e)
                End Try
            End Get
            Set
                ' Stores the Date as given; the date and the creator are written separately, so
                ' setting one leaves the other as it was.
                Me(Me.tableMacroPlot.MacroPlot_CreatedDateColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' Name of the last editor; same DBNull handling as MacroPlot_CreatedBy.
        ''' </summary>
        Public Property MacroPlot_ModifiedBy() As String
            Get
                Try 
                    ' String conversion of the ModifiedBy cell.
                    Return CType(Me(Me.tableMacroPlot.MacroPlot_ModifiedByColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'MacroPlot_ModifiedBy' in table 'MacroPlot' is DBNull.", e)
                End Try
            End Get
            Set
                ' Writing this does not update MacroPlot_ModifiedDate; a caller that tracks edits
                ' must set both.
                Me(Me.tableMacroPlot.MacroPlot_ModifiedByColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' Last modification date; a DBNull cell throws StrongTypingException.
        ''' </summary>
        Public Property MacroPlot_ModifiedDate() As Date
            Get
                Try 
                    ' Unboxes the modification date.
                    Return CType(Me(Me.tableMacroPlot.MacroPlot_ModifiedDateColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'MacroPlot_ModifiedDate' in table 'MacroPlot' is DBNull.", e)
                End Try
            End Get
            Set
                ' Stores the modification date through the indexer.
                Me(Me.tableMacroPlot.MacroPlot_ModifiedDateColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' True when the purpose cell holds DBNull; DataRow.IsNull does not convert the value, so
        ''' it works for any column type.
        ''' </summary>
        Public Function IsMacroPlot_PurposeNull() As Boolean
            Return Me.IsNull(Me.tableMacroPlot.MacroPlot_PurposeColumn)
        End Function
        
        ''' <summary>
        ''' Clears the purpose cell by writing DBNull; the column must allow DBNull or
        ''' NoNullAllowedException is thrown.
        ''' </summary>
        Public Sub SetMacroPlot_PurposeNull()
            Me(Me.tableMacroPlot.MacroPlot_PurposeColumn) = Global.System.Convert.DBNull
        End Sub
        
        ''' <summary>
        ''' DBNull check for the located-by cell.
        ''' </summary>
        Public Function IsMacroPlot_LocatedByNull() As Boolean
            Return Me.IsNull(Me.tableMacroPlot.MacroPlot_LocatedByColumn)
        End Function
        
        ''' <summary>
        ''' DBNull check for the plot type cell.
        ''' </summary>
        Public Function IsMacroPlot_TypeNull() As Boolean
            Return Me.IsNull(Me.tableMacroPlot.MacroPlot_TypeColumn)
        End Function
        
        ''' <summary>
        ''' Latitude and longitude are tested by separate functions, so one being present says
        ''' nothing about the other; check both before using a coordinate pair.
        ''' </summary>
        Public Function IsMacroPlot_DD_LatNull() As Boolean
            Return Me.IsNull(Me.tableMacroPlot.MacroPlot_DD_LatColumn)
        End Function
        
        ''' <summary>
        ''' DBNull check for the longitude cell.
        ''' </summary>
        Public Function IsMacroPlot_DD_LongNull() As Boolean
            Return Me.IsNull(Me.tableMacroPlot.MacroPlot_DD_LongColumn)
        End Function
        
        ''' <summary>
        ''' UTM easting and northing are tested separately in the same way, and neither check tells
        ''' anything about the UTM zone, which has its own function.
        ''' </summary>
        Public Function IsMacroPlot_UTM_XNull() As Boolean
            Return Me.IsNull(Me.tableMacroPlot.MacroPlot_UTM_XColumn)
        End Function
        
        ''' <summary>
        ''' DBNull check for the UTM Y cell.
        ''' </summary>
        Public Function IsMacroPlot_UTM_YNull() As Boolean
            Return Me.IsNull(Me.tableMacroPlot.MacroPlot_UTM_YColumn)
        End Function
        
        ''' <summary>
        ''' DBNull check for the UTM zone cell.
        ''' </summary>
        Public Function IsMacroPlot_UTMzoneNull() As Boolean
            Return Me.IsNull(Me.tableMacroPlot.MacroPlot_UTMzoneColumn)
        End Function
        
        ''' <summary>
        ''' DBNull check for the PDOP cell.
        ''' </summary>
        Public Function IsMacroPlot_PDOPNull() As Boolean
            Return Me.IsNull(Me.tableMacroPlot.MacroPlot_PDOPColumn)
        End Function
        
        ''' <summary>
        ''' DBNull check for the precision cell.
        ''' </summary>
        Public Function IsMacroPlot_PrecisionNull() As Boolean
            Return Me.IsNull(Me.tableMacroPlot.MacroPlot_PrecisionColumn)
        End Function
        
        ''' <summary>
        ''' DBNull check for the date-in cell.
        ''' </summary>
        Public Function IsMacroPlot_DateInNull() As Boolean
            Return Me.IsNull(Me.tableMacroPlot.MacroPlot_DateInColumn)
        End Function
        
        ''' <summary>
        ''' DBNull check for the date-out cell; it is independent of the date-in check.
        ''' </summary>
        Public Function IsMacroPlot_DateOutNull() As Boolean
            Return Me.IsNull(Me.tableMacroPlot.MacroPlot_DateOutColumn)
        End Function
        
        ''' <summary>
        ''' DBNull check for the future visit cell.
        ''' </summary>
        Public Function IsMacroPlot_FutureVisitNull() As Boolean
            Return Me.IsNull(Me.tableMacroPlot.MacroPlot_FutureVisitColumn)
        End Function
        
        ''' <summary>
        ''' DBNull check for the elevation cell; the units have their own check below, so an
        ''' elevation can be present while its units cell is empty.
        ''' </summary>
        Public Function IsMacroPlot_ElevationNull() As Boolean
            Return Me.IsNull(Me.tableMacroPlot.MacroPlot_ElevationColumn)
        End Function
        
        ''' <summary>
        ''' DBNull check for the elevation units cell.
        ''' </summary>
        Public Function IsMacroPlot_ElevationUnitsNull() As Boolean
            Return Me.IsNull(Me.tableMacroPlot.MacroPlot_ElevationUnitsColumn)
        End Function
        
        ''' <summary>
        ''' DBNull check for the azimuth cell.
        ''' </summary>
        Public Function IsMacroPlot_AzimuthNull() As Boolean
            Return Me.IsNull(Me.tableMacroPlot.MacroPlot_AzimuthColumn)
        End Function
        
        ''' <summary>
        ''' DBNull check for the aspect cell.
        ''' </summary>
        Public Function IsMacroPlot_AspectNull() As Boolean
            Return Me.IsNull(Me.tableMacroPlot.MacroPlot_AspectColumn)
        End Function
        
        ''' <summary>
        ''' DBNull check for the hill slope cell.
        ''' </summary>
        Public Function IsMacroPlot_SlopeHillNull() As Boolean
            Return Me.IsNull(Me.tableMacroPlot.MacroPlot_SlopeHillColumn)
        End Function
        
        ''' <summary>
        ''' DBNull check for the transect slope cell, separate from the hill slope check.
        ''' </summary>
        Public Function IsMacroPlot_SlopeTransectNull() As Boolean
            Return Me.IsNull(Me.tableMacroPlot.MacroPlot_SlopeTransectColumn)
        End Function
        
        ''' <summary>
        ''' DBNull check for the start point cell.
        ''' </summary>
        Public Function IsMacroPlot_StartPointNull() As Boolean
            Return Me.IsNull(Me.tableMacroPlot.MacroPlot_StartPointColumn)
        End Function
        
        ''' <summary>
        ''' DBNull check for the datum cell.
        ''' </summary>
        Public Function IsMacroPlot_DatumNull() As Boolean
            Return Me.IsNull(Me.tableMacroPlot.MacroPlot_DatumColumn)
        End Function
        
        ''' <summary>
        ''' DBNull check for the metadata cell.
        ''' </summary>
        Public Function IsMacroPlot_MetadataNull() As Boolean
            Return Me.IsNull(Me.tableMacroPlot.MacroPlot_MetadataColumn)
        End Function
        
        ''' <summary>
        ''' DBNull check for the directions cell.
        ''' </summary>
        Public Function IsMacroPlot_DirectionsNull() As Boolean
            Return Me.IsNull(Me.tableMacroPlot.MacroPlot_DirectionsColumn)
        End Function
        
        ''' <summary>
        ''' DBNull check for the comment cell.
        ''' </summary>
        Public Function IsMacroPlot_CommentNull() As Boolean
            Return Me.IsNull(Me.tableMacroPlot.MacroPlot_CommentColumn)
        End Function
        
        ''' <summary>
        ''' First of eight UV checks, UV1 to UV8; each tests one cell for DBNull and none of them
        ''' looks at the others.
        ''' </summary>
        Public Function IsMacroPlot_UV1Null() As Boolean
            Return Me.IsNull(Me.tableMacroPlot.MacroPlot_UV1Column)
        End Function
        
        ''' <summary>
        ''' DBNull check for UV2.
        ''' </summary>
        Public Function IsMacroPlot_UV2Null() As Boolean
            Return Me.IsNull(Me.tableMacroPlot.MacroPlot_UV2Column)
        End Function
        
        ''' <summary>
        ''' DBNull check for UV3.
        ''' </summary>
        Public Function IsMacroPlot_UV3Null() As Boolean
            Return Me.IsNull(Me.tableMacroPlot.MacroPlot_UV3Column)
        End Function
        
        ''' <summary>
        ''' DBNull check for UV4.
        ''' </summary>
        Public Function IsMacroPlot_UV4Null() As Boolean
            Return Me.IsNull(Me.tableMacroPlot.MacroPlot_UV4Column)
        End Function
        
        ''' <summary>
        ''' DBNull check for UV5.
        ''' </summary>
        Public Function IsMacroPlot_UV5Null() As Boolean
            Return Me.IsNull(Me.tableMacroPlot.MacroPlot_UV5Column)
        End Function
        
        ''' <summary>
        ''' DBNull check for UV6.
        ''' </summary>
        Public Function IsMacroPlot_UV6Null() As Boolean
            Return Me.IsNull(Me.tableMacroPlot.MacroPlot_UV6Column)
        End Function
        
        ''' <summary>
        ''' DBNull check for UV7.
        ''' </summary>
        Public Function IsMacroPlot_UV7Null() As Boolean
            Return Me.IsNull(Me.tableMacroPlot.MacroPlot_UV7Column)
        End Function
        
        ''' <summary>
        ''' DBNull check for UV8, the last of the UV columns tested in this class.
        ''' </summary>
        Public Function IsMacroPlot_UV8Null() As Boolean
            Return Me.IsNull(Me.tableMacroPlot.MacroPlot_UV8Column)
        End Function
    End Class
    
    '''<summary>
    '''Row event argument class
    '''</summary>
    Public Class MacroPlotRowChangeEvent
        Inherits Global.System.EventArgs
        
        ''' <summary>
        ''' Event argument for MacroPlotRow changes: typed row plus DataRowAction, both fixed once
        ''' the object exists.
        ''' </summary>
        Private eventRow As MacroPlotRow
        
        Private eventAction As Global.System.Data.DataRowAction
        
        ''' <summary>
        ''' Records the row and action; handlers get them through the read-only properties below.
        ''' </summary>
        Public Sub New(ByVal row As MacroPlotRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        ''' <summary>
        ''' The live MacroPlotRow reference given at construction.
        ''' </summary>
        Public ReadOnly Property Row() As MacroPlotRow
            Get
                Return Me.eventRow
            End Get
        End Property
        
        ''' <summary>
        ''' The DataRowAction given at construction.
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
    Public Class MasterSpeciesRowChangeEvent
        Inherits Global.System.EventArgs
        
        ''' <summary>
        ''' Event argument for MasterSpeciesRow changes, holding the typed row and the action
        ''' applied to it.
        ''' </summary>
        Private eventRow As MasterSpeciesRow
        
        Private eventAction As Global.System.Data.DataRowAction
        
        ''' <summary>
        ''' Stores the pair without validation.
        ''' </summary>
        Public Sub New(ByVal row As MasterSpeciesRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        ''' <summary>
        ''' Returns the stored MasterSpeciesRow.
        ''' </summary>
        Public ReadOnly Property Row() As MasterSpeciesRow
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
    Public Class MetaDataRowChangeEvent
        Inherits Global.System.EventArgs
        
        ''' <summary>
        ''' Event argument for MetaDataRow changes, built like the other row event classes.
        ''' </summary>
        Private eventRow As MetaDataRow
        
        Private eventAction As Global.System.Data.DataRowAction
        
        ''' <summary>
        ''' Copies the two references into private fields; nothing is read from the row here.
        ''' </summary>
        Public Sub New(ByVal row As MetaDataRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        ''' <summary>
        ''' Returns the stored MetaDataRow.
        ''' </summary>
        Public ReadOnly Property Row() As MetaDataRow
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
    Public Class MM_LocalSpecies_SpeciesPickListRowChangeEvent
        Inherits Global.System.EventArgs
        
        ''' <summary>
        ''' Event argument for MM_LocalSpecies_SpeciesPickListRow changes, the link rows reached
        ''' from LocalSpeciesRow.GetMM_LocalSpecies_SpeciesPickListRows.
        ''' </summary>
        Private eventRow As MM_LocalSpecies_SpeciesPickListRow
        
        Private eventAction As Global.System.Data.DataRowAction
        
        ''' <summary>
        ''' Stores row and action unchanged.
        ''' </summary>
        Public Sub New(ByVal row As MM_LocalSpecies_SpeciesPickListRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        ''' <summary>
        ''' Typed link row reference.
        ''' </summary>
        Public ReadOnly Property Row() As MM_LocalSpecies_SpeciesPickListRow
            Get
                Return Me.eventRow
            End Get
        End Property
        
        ''' <summary>
        ''' DataRowAction of the reported change.
        ''' </summary>
        Public ReadOnly Property Action() As Global.System.Data.DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class
    
    Partial Public Class MM_MonitoringStatus_SampleEventRow
        
        ''' <summary>
        ''' Typed accessors for the MM_MonitoringStatus_SampleEvent table; this key column is typed
        ''' String, so comparing it with Guid-typed columns such as MacroPlot keys needs an explicit
        ''' conversion on one side.
        ''' </summary>
        Public Property MM_Macroplot_GUID() As String
            Get
                Try 
                    ' String conversion; a DBNull cell ends in the Catch.
                    Return CType(Me(Me.tableMM_MonitoringStatus_SampleEvent.MM_Macroplot_GUIDColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'MM_Macroplot_GUID' in table 'MM_MonitoringStatus_SampleEvent' is DBNull.", e)
                End Try
            End Get
            Set
                ' Stores the text through the indexer.
                Me(Me.tableMM_MonitoringStatus_SampleEvent.MM_Macroplot_GUIDColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' Parent MonitoringStatus row reached through
        ''' MonitoringStatus_MM_MonitoringStatus_SampleEvent_FK; returns Nothing when no parent
        ''' matches this row's key values.
        ''' </summary>
        Public Property MonitoringStatusRow() As MonitoringStatusRow
            Get
                ' The relation is found by name on each access;
                ' MonitoringStatusRow.GetMM_MonitoringStatus_SampleEventRows walks the same
                ' relation in the other direction.
                Return CType(Me.GetParentRow(Me.Table.ParentRelations("MonitoringStatus_MM_MonitoringStatus_SampleEvent_FK")),MonitoringStatusRow)
            End Get
            Set
                ' SetParentRow writes the chosen parent's key into this row's relating columns.
                Me.SetParentRow(value, Me.Table.ParentRelations("MonitoringStatus_MM_MonitoringStatus_SampleEvent_FK"))
            End Set
        End Property
        
        ''' <summary>
        ''' Parent SampleEvent row through SampleEvent_MM_MonitoringStatus_SampleEvent_FK; this row
        ''' links one monitoring status to one sample event, so each link row has these two parents.
        ''' </summary>
        Public Property SampleEventRow() As SampleEventRow
            Get
                ' Nothing is returned when the matching sample event is not loaded in the DataSet.
                Return CType(Me.GetParentRow(Me.Table.ParentRelations("SampleEvent_MM_MonitoringStatus_SampleEvent_FK")),SampleEventRow)
            End Get
            Set
                ' Assigning a sample event rewrites this row's key columns for that relation only;
                ' the monitoring status link is left as it was.
                Me.SetParentRow(value, Me.Table.ParentRelations("SampleEvent_MM_MonitoringStatus_SampleEvent_FK"))
            End Set
        End Property
    End Class
    
    '''<summary>
    '''Row event argument class
    '''</summary>
    Public Class MM_MonitoringStatus_SampleEventRowChangeEvent
        Inherits Global.System.EventArgs
        
        ''' <summary>
        ''' Event argument for MM_MonitoringStatus_SampleEventRow changes, holding the typed link
        ''' row and its DataRowAction.
        ''' </summary>
        Private eventRow As MM_MonitoringStatus_SampleEventRow
        
        Private eventAction As Global.System.Data.DataRowAction
        
        ''' <summary>
        ''' Stores row and action without checking them.
        ''' </summary>
        Public Sub New(ByVal row As MM_MonitoringStatus_SampleEventRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        ''' <summary>
        ''' The stored link row reference.
        ''' </summary>
        Public ReadOnly Property Row() As MM_MonitoringStatus_SampleEventRow
            Get
                Return Me.eventRow
            End Get
        End Property
        
        ''' <summary>
        ''' The stored action.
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
    Partial Public Class MM_ProjectUnit_MacroPlotRow
        Inherits Global.System.Data.DataRow
        
        ''' <summary>
        ''' Typed table reference for this link table, set once by the constructor.
        ''' </summary>
        Private tableMM_ProjectUnit_MacroPlot As MM_ProjectUnit_MacroPlotDataTable
        
        ''' <summary>
        ''' Rows are created by the table through a DataRowBuilder; Friend blocks construction from
        ''' outside the assembly.
        ''' </summary>
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            ' Attaches the row to its table before the table is read on the next line.
            MyBase.New(rb)
            ' Throws InvalidCastException unless the owning table is an
            ' MM_ProjectUnit_MacroPlotDataTable.
            Me.tableMM_ProjectUnit_MacroPlot = CType(Me.Table,MM_ProjectUnit_MacroPlotDataTable)
        End Sub
        
        ''' <summary>
        ''' Project unit half of the link key; read without Try, so DBNull gives a bare
        ''' InvalidCastException.
        ''' </summary>
        Public Property MM_ProjectUnit_GUID() As System.Guid
            Get
                Return CType(Me(Me.tableMM_ProjectUnit_MacroPlot.MM_ProjectUnit_GUIDColumn),System.Guid)
            End Get
            Set
                ' Storing a Guid here changes which project unit the link points at;
                ' ProjectUnitRow below then resolves against the new value.
                Me(Me.tableMM_ProjectUnit_MacroPlot.MM_ProjectUnit_GUIDColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' Macro plot half of the link key, read the same way.
        ''' </summary>
        Public Property MM_MacroPlot_GUID() As System.Guid
            Get
                Return CType(Me(Me.tableMM_ProjectUnit_MacroPlot.MM_MacroPlot_GUIDColumn),System.Guid)
            End Get
            Set
                ' Changing this value re-points the link at a different macro plot.
                Me(Me.tableMM_ProjectUnit_MacroPlot.MM_MacroPlot_GUIDColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' Parent MacroPlot row through MacroPlot_MM_ProjectUnit_MacroPlot_FK, or Nothing when no
        ''' MacroPlot row with the matching key is loaded.
        ''' </summary>
        Public Property MacroPlotRow() As MacroPlotRow
            Get
                ' The cast to MacroPlotRow depends on the relation's parent table being the typed
                ' MacroPlot table.
                Return CType(Me.GetParentRow(Me.Table.ParentRelations("MacroPlot_MM_ProjectUnit_MacroPlot_FK")),MacroPlotRow)
            End Get
            Set
                ' Writes the plot's key into this link row's relating columns.
                Me.SetParentRow(value, Me.Table.ParentRelations("MacroPlot_MM_ProjectUnit_MacroPlot_FK"))
            End Set
        End Property
        
        ''' <summary>
        ''' Parent ProjectUnit row through ProjectUnit_MM_ProjectUnit_MacroPlot_FK; with
        ''' MacroPlotRow above, one link row connects one project unit to one macro plot.
        ''' </summary>
        Public Property ProjectUnitRow() As ProjectUnitRow
            Get
                ' Nothing when the matching project unit is not in the DataSet.
                Return CType(Me.GetParentRow(Me.Table.ParentRelations("ProjectUnit_MM_ProjectUnit_MacroPlot_FK")),ProjectUnitRow)
            End Get
            Set
                ' Writes the project unit's key into this link row's relating columns.
                Me.SetParentRow(value, Me.Table.ParentRelations("ProjectUnit_MM_ProjectUnit_MacroPlot_FK"))
            End Set
        End Property
    End Class
    
    '''<summary>
    '''Row event argument class
    '''</summary>
    Public Class MM_ProjectUnit_MacroPlotRowChangeEvent
        Inherits Global.System.EventArgs
        
        ''' <summary>
        ''' Event argument for MM_ProjectUnit_MacroPlotRow changes.
        ''' </summary>
        Private eventRow As MM_ProjectUnit_MacroPlotRow
        
        Private eventAction As Global.System.Data.DataRowAction
        
        ''' <summary>
        ''' Stores the link row and action.
        ''' </summary>
        Public Sub New(ByVal row As MM_ProjectUnit_MacroPlotRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        ''' <summary>
        ''' The stored link row.
        ''' </summary>
        Public ReadOnly Property Row() As MM_ProjectUnit_MacroPlotRow
            Get
                Return Me.eventRow
            End Get
        End Property
        
        ''' <summary>
        ''' The stored action.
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
    Partial Public Class MonitoringStatusRow
        Inherits Global.System.Data.DataRow
        
        ''' <summary>
        ''' Cached MonitoringStatusDataTable, giving the properties direct access to the typed
        ''' column objects.
        ''' </summary>
        Private tableMonitoringStatus As MonitoringStatusDataTable
        
        ''' <summary>
        ''' Table-driven construction through DataRowBuilder, restricted to the assembly by Friend.
        ''' </summary>
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            ' Base construction first, so Me.Table is available below.
            MyBase.New(rb)
            ' Fails with InvalidCastException if the row's table is not a
            ' MonitoringStatusDataTable.
            Me.tableMonitoringStatus = CType(Me.Table,MonitoringStatusDataTable)
        End Sub
        
        ''' <summary>
        ''' Key of the monitoring status row, read without DBNull translation.
        ''' </summary>
        Public Property MonitoringStatus_GUID() As System.Guid
            Get
                Return CType(Me(Me.tableMonitoringStatus.MonitoringStatus_GUIDColumn),System.Guid)
            End Get
            Set
                ' Key write, checked against any unique or primary key constraint on the column.
                Me(Me.tableMonitoringStatus.MonitoringStatus_GUIDColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' Project unit Guid stored on the status row, read without Try; ProjectUnitRow further
        ''' down resolves the parent row through a named relation instead of this value.
        ''' </summary>
        Public Property MonitoringStatus_ProjectUnit_GUID() As System.Guid
            Get
                Return CType(Me(Me.tableMonitoringStatus.MonitoringStatus_ProjectUnit_GUIDColumn),System.Guid)
            End Get
            Set
                ' Writes the project unit Guid; since Guid is a value type it cannot clear the
                ' cell.
                Me(Me.tableMonitoringStatus.MonitoringStatus_ProjectUnit_GUIDColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' Prefix text; empty cells throw StrongTypingException, so check
        ''' IsMonitoringStatus_PrefixNull first.
        ''' </summary>
        Public Property MonitoringStatus_Prefix() As String
            Get
                Try 
                    ' String conversion of the prefix cell.
                    Return CType(Me(Me.tableMonitoringStatus.MonitoringStatus_PrefixColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'MonitoringStatus_Prefix' in table 'MonitoringStatus' is DBNull.", e)
                End Try
            End Get
            Set
                ' Stores the prefix text.
                Me(Me.tableMonitoringStatus.MonitoringStatus_PrefixColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' Base text of the status; guarded by IsMonitoringStatus_BaseNull.
        ''' </summary>
        Public Property MonitoringStatus_Base() As String
            Get
                Try 
                    ' String conversion of the base cell.
                    Return CType(Me(Me.tableMonitoringStatus.MonitoringStatus_BaseColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'MonitoringStatus_Base' in table 'MonitoringStatus' is DBNull.", e)
                End Try
            End Get
            Set
                ' Stores the base text.
                Me(Me.tableMonitoringStatus.MonitoringStatus_BaseColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' Suffix text; guarded by IsMonitoringStatus_SuffixNull.
        ''' </summary>
        Public Property MonitoringStatus_Suffix() As String
            Get
                Try 
                    ' String conversion of the suffix cell.
                    Return CType(Me(Me.tableMonitoringStatus.MonitoringStatus_SuffixColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'MonitoringStatus_Suffix' in table 'MonitoringStatus' is DBNull.", e)
                End Try
            End Get
            Set
                ' Stores the suffix text; prefix, base and suffix are separate cells, and no
                ' property here combines them.
                Me(Me.tableMonitoringStatus.MonitoringStatus_SuffixColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' Integer order value; Integer cannot be Nothing, so an empty cell is reported only by
        ''' StrongTypingException, and IsMonitoringStatus_OrderNull is the way to test first.
        ''' </summary>
        Public Property MonitoringStatus_Order() As Integer
            Get
                Try 
                    ' Unboxes the stored Integer; DBNull goes to the Catch.
                    Return CType(Me(Me.tableMonitoringStatus.MonitoringStatus_OrderColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'MonitoringStatus_Order' in table 'MonitoringStatus' is DBNull.", e)
                End Try
            End Get
            Set
                ' Writing 3 here and reading it back returns 3; an Integer argument can never
                ' clear the cell.
                Me(Me.tableMonitoringStatus.MonitoringStatus_OrderColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' Comment text guarded by IsMonitoringStatus_CommentNull.
        ''' </summary>
        Public Property MonitoringStatus_Comment() As String
            Get
                Try 
                    ' String conversion of the comment cell.
                    Return CType(Me(Me.tableMonitoringStatus.MonitoringStatus_CommentColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'MonitoringStatus_Comment' in table 'MonitoringStatus' is DBNull.", e)
                End Try
            End Get
            Set
                ' Stores the comment.
                Me(Me.tableMonitoringStatus.MonitoringStatus_CommentColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' First of three UV text columns on this row, each read with StrongTypingException on
        ''' DBNull; no Is...Null check for them appears in this class.
        ''' </summary>
        Public Property MonitoringStatus_UV1() As String
            Get
                Try 
                    ' String conversion of UV1.
                    Return CType(Me(Me.tableMonitoringStatus.MonitoringStatus_UV1Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'MonitoringStatus_UV1' in table 'MonitoringStatus' is DBNull.", e)
                End Try
            End Get
            Set
                ' Stores UV1.
                Me(Me.tableMonitoringStatus.MonitoringStatus_UV1Column) = value
            End Set
        End Property
        
        ''' <summary>
        ''' Same pattern for UV2.
        ''' </summary>
        Public Property MonitoringStatus_UV2() As String
            Get
                Try 
                    ' String conversion of UV2.
                    Return CType(Me(Me.tableMonitoringStatus.MonitoringStatus_UV2Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'MonitoringStatus_UV2' in table 'MonitoringStatus' is DBNull.", e)
                End Try
            End Get
            Set
                ' Stores UV2.
                Me(Me.tableMonitoringStatus.MonitoringStatus_UV2Column) = value
            End Set
        End Property
        
        Public Property MonitoringStatus_UV3() As String
            Get
                ' String conversion of UV3, wrapped like the other two.
                Try 
                    Return CType(Me(Me.tableMonitoringStatus.MonitoringStatus_UV3Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'MonitoringStatus_UV3' in table 'MonitoringStatus' is DBNull.", e)
                End Try
            End Get
            Set
                ' Stores UV3.
                Me(Me.tableMonitoringStatus.MonitoringStatus_UV3Column) = value
            End Set
        End Property
        
        ''' <summary>
        ''' Name of the status; after SetMonitoringStatus_NameNull this getter throws
        ''' StrongTypingException until a string is written again.
        ''' </summary>
        Public Property MonitoringStatus_Name() As String
            Get
                Try 
                    ' String conversion of the name cell.
                    Return CType(Me(Me.tableMonitoringStatus.MonitoringStatus_NameColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'MonitoringStatus_Name' in table 'MonitoringStatus' is DBNull.", e)
                End Try
            End Get
            Set
                ' Writing any string, even one of length zero, makes IsMonitoringStatus_NameNull
                ' return False.
                Me(Me.tableMonitoringStatus.MonitoringStatus_NameColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' Guid of the status this one was derived from; an empty cell throws
        ''' StrongTypingException.
        ''' </summary>
        Public Property MonitoringStatus_Original_GUID() As System.Guid
            Get
                Try 
                    ' Unboxes the stored Guid.
                    Return CType(Me(Me.tableMonitoringStatus.MonitoringStatus_Original_GUIDColumn),System.Guid)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'MonitoringStatus_Original_GUID' in table 'MonitoringStatus' is DBNull.", e)
                End Try
            End Get
            Set
                ' Always stores a real Guid.
                Me(Me.tableMonitoringStatus.MonitoringStatus_Original_GUIDColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' Parent ProjectUnit row through ProjectUnit_MonitoringStatus_FK, or Nothing when no match
        ''' is loaded; ProjectUnitRow.GetMonitoringStatusRows walks the same relation from the
        ''' parent side.
        ''' </summary>
        Public Property ProjectUnitRow() As ProjectUnitRow
            Get
                ' Relation looked up by name on each access.
                Return CType(Me.GetParentRow(Me.Table.ParentRelations("ProjectUnit_MonitoringStatus_FK")),ProjectUnitRow)
            End Get
            Set
                ' Writes the parent's key into this row's relating columns through SetParentRow.
                Me.SetParentRow(value, Me.Table.ParentRelations("ProjectUnit_MonitoringStatus_FK"))
            End Set
        End Property
        
        ''' <summary>
        ''' True when the prefix cell is DBNull.
        ''' </summary>
        Public Function IsMonitoringStatus_PrefixNull() As Boolean
            Return Me.IsNull(Me.tableMonitoringStatus.MonitoringStatus_PrefixColumn)
        End Function
        
        ''' <summary>
        ''' True when the base cell is DBNull.
        ''' </summary>
        Public Function IsMonitoringStatus_BaseNull() As Boolean
            Return Me.IsNull(Me.tableMonitoringStatus.MonitoringStatus_BaseColumn)
        End Function
        
        ''' <summary>
        ''' True when the suffix cell is DBNull.
        ''' </summary>
        Public Function IsMonitoringStatus_SuffixNull() As Boolean
            Return Me.IsNull(Me.tableMonitoringStatus.MonitoringStatus_SuffixColumn)
        End Function
        
        ''' <summary>
        ''' True when the order cell is DBNull; in that case MonitoringStatus_Order throws rather
        ''' than returning 0.
        ''' </summary>
        Public Function IsMonitoringStatus_OrderNull() As Boolean
            Return Me.IsNull(Me.tableMonitoringStatus.MonitoringStatus_OrderColumn)
        End Function
        
        ''' <summary>
        ''' True when the comment cell is DBNull.
        ''' </summary>
        Public Function IsMonitoringStatus_CommentNull() As Boolean
            Return Me.IsNull(Me.tableMonitoringStatus.MonitoringStatus_CommentColumn)
        End Function
        
        ''' <summary>
        ''' True when the name cell is DBNull.
        ''' </summary>
        Public Function IsMonitoringStatus_NameNull() As Boolean
            Return Me.IsNull(Me.tableMonitoringStatus.MonitoringStatus_NameColumn)
        End Function
        
        ''' <summary>
        ''' Writes DBNull to the name cell; NoNullAllowedException is thrown if the column disallows
        ''' DBNull.
        ''' </summary>
        Public Sub SetMonitoringStatus_NameNull()
            Me(Me.tableMonitoringStatus.MonitoringStatus_NameColumn) = Global.System.Convert.DBNull
        End Sub
        
        ''' <summary>
        ''' Link rows joining this status to sample events, found through
        ''' MonitoringStatus_MM_MonitoringStatus_SampleEvent_FK.
        ''' </summary>
        Public Function GetMM_MonitoringStatus_SampleEventRows() As MM_MonitoringStatus_SampleEventRow()
            ' If the relation is absent, an empty array is returned so callers never receive
            ' Nothing.
            If (Me.Table.ChildRelations("MonitoringStatus_MM_MonitoringStatus_SampleEvent_FK") Is Nothing) Then
                ' Upper bound -1 gives Length 0.
                Return New MM_MonitoringStatus_SampleEventRow(-1) {}
            Else
                ' The cast needs the child array's runtime element type to be
                ' MM_MonitoringStatus_SampleEventRow.
                Return CType(MyBase.GetChildRows(Me.Table.ChildRelations("MonitoringStatus_MM_MonitoringStatus_SampleEvent_FK")),MM_MonitoringStatus_SampleEventRow())
            End If
        End Function
    End Class
    
    '''<summary>
    '''Row event argument class
    '''</summary>
    Public Class MonitoringStatusRowChangeEvent
        Inherits Global.System.EventArgs
        
        ''' <summary>
        ''' Event argument for MonitoringStatusRow changes.
        ''' </summary>
        Private eventRow As MonitoringStatusRow
        
        Private eventAction As Global.System.Data.DataRowAction
        
        ''' <summary>
        ''' Stores row and action unchanged.
        ''' </summary>
        Public Sub New(ByVal row As MonitoringStatusRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        ''' <summary>
        ''' The stored row reference.
        ''' </summary>
        Public ReadOnly Property Row() As MonitoringStatusRow
            Get
                Return Me.eventRow
            End Get
        End Property
        
        ''' <summary>
        ''' The stored action.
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
    Partial Public Class ProjectUnitRow
        Inherits Global.System.Data.DataRow
        
        ''' <summary>
        ''' Typed ProjectUnitDataTable cached by the constructor for all the accessors and child
        ''' lookups below.
        ''' </summary>
        Private tableProjectUnit As ProjectUnitDataTable
        
        ''' <summary>
        ''' Table-only construction through DataRowBuilder.
        ''' </summary>
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            ' Base construction attaches the row before its table is read.
            MyBase.New(rb)
            ' Throws InvalidCastException if the owning table is not a ProjectUnitDataTable.
            Me.tableProjectUnit = CType(Me.Table,ProjectUnitDataTable)
        End Sub
        
        ''' <summary>
        ''' Project unit key, read without Try.
        ''' </summary>
        Public Property ProjectUnit_GUID() As System.Guid
            Get
                Return CType(Me(Me.tableProjectUnit.ProjectUnit_GUIDColumn),System.Guid)
            End Get
            Set
                ' Key write subject to key constraints on the column.
                Me(Me.tableProjectUnit.ProjectUnit_GUIDColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' Registration unit Guid stored on this row, read without Try; the RegistrationUnitRow
        ''' property resolves the parent through a named relation.
        ''' </summary>
        Public Property ProjectUnit_RegistrationUnitGUID() As System.Guid
            Get
                Return CType(Me(Me.tableProjectUnit.ProjectUnit_RegistrationUnitGUIDColumn),System.Guid)
            End Get
            Set
                ' Stores the registration unit Guid; as a Guid it cannot clear the cell.
                Me(Me.tableProjectUnit.ProjectUnit_RegistrationUnitGUIDColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' Name read without Try, so a DBNull cell raises InvalidCastException directly.
        ''' </summary>
        Public Property ProjectUnit_Name() As String
            Get
                Return CType(Me(Me.tableProjectUnit.ProjectUnit_NameColumn),String)
            End Get
            Set
                ' Stores the name.
                Me(Me.tableProjectUnit.ProjectUnit_NameColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' Agency text; a DBNull cell gives StrongTypingException, and no Is...Null check for it
        ''' appears in this class.
        ''' </summary>
        Public Property ProjectUnit_Agency() As String
            Get
                Try 
                    ' String conversion of the agency cell.
                    Return CType(Me(Me.tableProjectUnit.ProjectUnit_AgencyColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ProjectUnit_Agency' in table 'ProjectUnit' is DBNull.", e)
                End Try
            End Get
            Set
                ' Stores the agency text.
                Me(Me.tableProjectUnit.ProjectUnit_AgencyColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' Start date; since Date cannot be Nothing, check IsProjectUnit_DateInNull before reading.
        ''' </summary>
        Public Property ProjectUnit_DateIn() As Date
            Get
                Try 
                    ' Unboxes the stored Date.
                    Return CType(Me(Me.tableProjectUnit.ProjectUnit_DateInColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ProjectUnit_DateIn' in table 'ProjectUnit' is DBNull.", e)
                End Try
            End Get
            Set
                ' Stores a Date; to empty the cell call SetProjectUnit_DateInNull.
                Me(Me.tableProjectUnit.ProjectUnit_DateInColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' End date, read with the same DBNull translation as DateIn.
        ''' </summary>
        Public Property ProjectUnit_DateOut() As Date
            Get
                Try 
                    ' Unboxes the stored Date.
                    Return CType(Me(Me.tableProjectUnit.ProjectUnit_DateOutColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ProjectUnit_DateOut' in table 'ProjectUnit' is DBNull.", e)
                End Try
            End Get
            Set
                ' Stores the end date; nothing here compares it with DateIn.
                Me(Me.tableProjectUnit.ProjectUnit_DateOutColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' Grid text, wrapped for DBNull.
        ''' </summary>
        Public Property ProjectUnit_Grid() As String
            Get
                Try 
                    ' String conversion of the grid cell.
                    Return CType(Me(Me.tableProjectUnit.ProjectUnit_GridColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ProjectUnit_Grid' in table 'ProjectUnit' is DBNull.", e)
                End Try
            End Get
            Set
                ' Stores the grid text.
                Me(Me.tableProjectUnit.ProjectUnit_GridColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' Description text guarded by IsProjectUnit_DescriptionNull.
        ''' </summary>
        Public Property ProjectUnit_Description() As String
            Get
                Try 
                    ' String conversion of the description cell.
                    Return CType(Me(Me.tableProjectUnit.ProjectUnit_DescriptionColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ProjectUnit_Description' in table 'ProjectUnit' is DBNull.", e)
                End Try
            End Get
            Set
                ' Stores the description.
                Me(Me.tableProjectUnit.ProjectUnit_DescriptionColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' Text guarded by IsProjectUnit_CreateCodeNull.
        ''' </summary>
        Public Property ProjectUnit_CreateCode() As String
            Get
                Try 
                    ' String conversion of the create-code cell.
                    Return CType(Me(Me.tableProjectUnit.ProjectUnit_CreateCodeColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ProjectUnit_CreateCode' in table 'ProjectUnit' is DBNull.", e)
                End Try
            End Get
            Set
                ' Stores the create-code text.
                Me(Me.tableProjectUnit.ProjectUnit_CreateCodeColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' Comment text guarded by IsProjectUnit_CommentNull.
        ''' </summary>
        Public Property ProjectUnit_Comment() As String
            Get
                Try 
                    ' String conversion of the comment cell.
                    Return CType(Me(Me.tableProjectUnit.ProjectUnit_CommentColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ProjectUnit_Comment' in table 'ProjectUnit' is DBNull.", e)
                End Try
            End Get
            Set
                ' Stores the comment.
                Me(Me.tableProjectUnit.ProjectUnit_CommentColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' First of three UV text columns on the project unit, each wrapped for DBNull.
        ''' </summary>
        Public Property ProjectUnit_UV1() As String
            Get
                Try 
                    ' String conversion of UV1.
                    Return CType(Me(Me.tableProjectUnit.ProjectUnit_UV1Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ProjectUnit_UV1' in table 'ProjectUnit' is DBNull.", e)
                End Try
            End Get
            Set
                ' Stores UV1.
                Me(Me.tableProjectUnit.ProjectUnit_UV1Column) = value
            End Set
        End Property
        
        ''' <summary>
        ''' Same pattern for UV2.
        ''' </summary>
        Public Property ProjectUnit_UV2() As String
            Get
                Try 
                    ' String conversion of UV2.
                    Return CType(Me(Me.tableProjectUnit.ProjectUnit_UV2Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ProjectUnit_UV2' in table 'ProjectUnit' is DBNull.", e)
                End Try
            End Get
            Set
                ' Stores UV2.
                Me(Me.tableProjectUnit.ProjectUnit_UV2Column) = value
            End Set
        End Property
        
        ''' <summary>
        ''' Same pattern for UV3.
        ''' </summary>
        Public Property ProjectUnit_UV3() As String
            Get
                Try 
                    ' String conversion of UV3.
                    Return CType(Me(Me.tableProjectUnit.ProjectUnit_UV3Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ProjectUnit_UV3' in table 'ProjectUnit' is DBNull.", e)
                End Try
            End Get
            Set
                ' Stores UV3.
                Me(Me.tableProjectUnit.ProjectUnit_UV3Column) = value
            End Set
        End Property
        
        Public Property ProjectUnit_Area() As Double
            Get
                Try 
                    ' Unboxes the area as Double; the number carries no unit of its own, the unit
                    ' text sits in ProjectUnit_AreaUnits.
                    Return CType(Me(Me.tableProjectUnit.ProjectUnit_AreaColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ProjectUnit_Area' in table 'ProjectUnit' is DBNull.", e)
                End Try
            End Get
            Set
                ' Stores the area; nothing here converts it when ProjectUnit_AreaUnits changes, so
                ' the two cells must be kept consistent by the caller.
                Me(Me.tableProjectUnit.ProjectUnit_AreaColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' Unit text for ProjectUnit_Area, wrapped for DBNull.
        ''' </summary>
        Public Property ProjectUnit_AreaUnits() As String
            Get
                Try 
                    ' String conversion of the units cell.
                    Return CType(Me(Me.tableProjectUnit.ProjectUnit_AreaUnitsColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ProjectUnit_AreaUnits' in table 'ProjectUnit' is DBNull.", e)
                End Try
            End Get
            Set
                ' Stores the unit text.
                Me(Me.tableProjectUnit.ProjectUnit_AreaUnitsColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' Objective text guarded by IsProjectUnit_ObjectiveNull.
        ''' </summary>
        Public Property ProjectUnit_Objective() As String
            Get
                Try 
                    ' String conversion of the objective cell.
                    Return CType(Me(Me.tableProjectUnit.ProjectUnit_ObjectiveColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ProjectUnit_Objective' in table 'ProjectUnit' is DBNull.", e)
                End Try
            End Get
            Set
                ' Stores the objective.
                Me(Me.tableProjectUnit.ProjectUnit_ObjectiveColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' Guid of the unit this one was derived from; empty cells throw StrongTypingException.
        ''' </summary>
        Public Property ProjectUnit_Original_GUID() As System.Guid
            Get
                Try 
                    ' Unboxes the stored Guid.
                    Return CType(Me(Me.tableProjectUnit.ProjectUnit_Original_GUIDColumn),System.Guid)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ProjectUnit_Original_GUID' in table 'ProjectUnit' is DBNull.", e)
                End Try
            End Get
            Set
                ' Always stores a real Guid.
                Me(Me.tableProjectUnit.ProjectUnit_Original_GUIDColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' Creator text, wrapped for DBNull.
        ''' </summary>
        Public Property ProjectUnit_CreatedBy() As String
            Get
                Try 
                    ' String conversion of the creator cell.
                    Return CType(Me(Me.tableProjectUnit.ProjectUnit_CreatedByColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ProjectUnit_CreatedBy' in table 'ProjectUnit' is DBNull.", e)
                End Try
            End Get
            Set
                ' Stores the creator text; the created date is a separate cell.
                Me(Me.tableProjectUnit.ProjectUnit_CreatedByColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' Creation date; Date cannot be Nothing, so an empty cell is reported by the exception.
        ''' </summary>
        Public Property ProjectUnit_CreatedDate() As Date
            Get
                Try 
                    ' Unboxes the stored Date.
                    Return CType(Me(Me.tableProjectUnit.ProjectUnit_CreatedDateColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ProjectUnit_CreatedDate' in table 'ProjectUnit' is DBNull.", e)
                End Try
            End Get
            Set
                ' Stores the creation date.
                Me(Me.tableProjectUnit.ProjectUnit_CreatedDateColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' Last editor text, wrapped for DBNull.
        ''' </summary>
        Public Property ProjectUnit_ModifiedBy() As String
            Get
                Try 
                    ' String conversion of the editor cell.
                    Return CType(Me(Me.tableProjectUnit.ProjectUnit_ModifiedByColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ProjectUnit_ModifiedBy' in table 'ProjectUnit' is DBNull.", e)
                End Try
            End Get
            Set
                ' Stores the editor text; ProjectUnit_ModifiedDate is not changed by this setter.
                Me(Me.tableProjectUnit.ProjectUnit_ModifiedByColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' Last modification date, wrapped for DBNull.
        ''' </summary>
        Public Property ProjectUnit_ModifiedDate() As Date
            Get
                Try 
                    ' Unboxes the stored Date.
                    Return CType(Me(Me.tableProjectUnit.ProjectUnit_ModifiedDateColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ProjectUnit_ModifiedDate' in table 'ProjectUnit' is DBNull.", e)
                End Try
            End Get
            Set
                ' Stores the modification date.
                Me(Me.tableProjectUnit.ProjectUnit_ModifiedDateColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' Parent RegistrationUnit row through RegistrationUnit_ProjectUnit_FK, or Nothing when no
        ''' matching row is loaded; RegistrationUnitRow.GetProjectUnitRows walks the same relation
        ''' the other way.
        ''' </summary>
        Public Property RegistrationUnitRow() As RegistrationUnitRow
            Get
                ' Relation found by name on each access.
                Return CType(Me.GetParentRow(Me.Table.ParentRelations("RegistrationUnit_ProjectUnit_FK")),RegistrationUnitRow)
            End Get
            Set
                ' SetParentRow writes the parent's key into this row's relating columns.
                Me.SetParentRow(value, Me.Table.ParentRelations("RegistrationUnit_ProjectUnit_FK"))
            End Set
        End Property
        
        ''' <summary>
        ''' True when the start date is DBNull; the ProjectUnit_DateIn getter would throw in that
        ''' case.
        ''' </summary>
        Public Function IsProjectUnit_DateInNull() As Boolean
            Return Me.IsNull(Me.tableProjectUnit.ProjectUnit_DateInColumn)
        End Function
        
        ''' <summary>
        ''' Clears the start date by writing DBNull; afterwards IsProjectUnit_DateInNull returns
        ''' True.
        ''' </summary>
        Public Sub SetProjectUnit_DateInNull()
            Me(Me.tableProjectUnit.ProjectUnit_DateInColumn) = Global.System.Convert.DBNull
        End Sub
        
        ''' <summary>
        ''' True when the description cell is DBNull.
        ''' </summary>
        Public Function IsProjectUnit_DescriptionNull() As Boolean
            Return Me.IsNull(Me.tableProjectUnit.ProjectUnit_DescriptionColumn)
        End Function
        
        ''' <summary>
        ''' True when the create-code cell is DBNull.
        ''' </summary>
        Public Function IsProjectUnit_CreateCodeNull() As Boolean
            Return Me.IsNull(Me.tableProjectUnit.ProjectUnit_CreateCodeColumn)
        End Function
        
        ''' <summary>
        ''' True when the comment cell is DBNull.
        ''' </summary>
        Public Function IsProjectUnit_CommentNull() As Boolean
            Return Me.IsNull(Me.tableProjectUnit.ProjectUnit_CommentColumn)
        End Function
        
        ''' <summary>
        ''' True when the objective cell is DBNull.
        ''' </summary>
        Public Function IsProjectUnit_ObjectiveNull() As Boolean
            Return Me.IsNull(Me.tableProjectUnit.ProjectUnit_ObjectiveColumn)
        End Function
        
        ''' <summary>
        ''' Link rows to macro plots through ProjectUnit_MM_ProjectUnit_MacroPlot_FK; each returned
        ''' row's MacroPlotRow property reaches the plot itself.
        ''' </summary>
        Public Function GetMM_ProjectUnit_MacroPlotRows() As MM_ProjectUnit_MacroPlotRow()
            ' Absent relation gives Nothing here, handled by returning an empty array.
            If (Me.Table.ChildRelations("ProjectUnit_MM_ProjectUnit_MacroPlot_FK") Is Nothing) Then
                ' Length 0 array.
                Return New MM_ProjectUnit_MacroPlotRow(-1) {}
            Else
                ' Typed cast of the child array.
                Return CType(MyBase.GetChildRows(Me.Table.ChildRelations("ProjectUnit_MM_ProjectUnit_MacroPlot_FK")),MM_ProjectUnit_MacroPlotRow())
            End If
        End Function
        
        ''' <summary>
        ''' Status rows of this project unit through ProjectUnit_MonitoringStatus_FK, as a typed
        ''' array that is empty when none match.
        ''' </summary>
        Public Function GetMonitoringStatusRows() As MonitoringStatusRow()
            If (Me.Table.ChildRelations("ProjectUnit_MonitoringStatus_FK") Is Nothing) Then
                Return New MonitoringStatusRow(-1) {}
            Else
                ' Typed cast; fails unless the runtime element type is MonitoringStatusRow.
                Return CType(MyBase.GetChildRows(Me.Table.ChildRelations("ProjectUnit_MonitoringStatus_FK")),MonitoringStatusRow())
            End If
        End Function
        
        ''' <summary>
        ''' MetaData rows of this project unit through ProjectUnit_MetaData_FK.
        ''' </summary>
        Public Function GetMetaDataRows() As MetaDataRow()
            If (Me.Table.ChildRelations("ProjectUnit_MetaData_FK") Is Nothing) Then
                Return New MetaDataRow(-1) {}
            Else
                ' Typed cast of the child array.
                Return CType(MyBase.GetChildRows(Me.Table.ChildRelations("ProjectUnit_MetaData_FK")),MetaDataRow())
            End If
        End Function
        
        ''' <summary>
        ''' CandidatePlot rows through ProjectUnit_CandidatePlot_FK; RegistrationUnitRow has its own
        ''' GetCandidatePlotRows over a different relation.
        ''' </summary>
        Public Function GetCandidatePlotRows() As CandidatePlotRow()
            If (Me.Table.ChildRelations("ProjectUnit_CandidatePlot_FK") Is Nothing) Then
                Return New CandidatePlotRow(-1) {}
            Else
                ' Typed cast of the child array.
                Return CType(MyBase.GetChildRows(Me.Table.ChildRelations("ProjectUnit_CandidatePlot_FK")),CandidatePlotRow())
            End If
        End Function
    End Class
    
    '''<summary>
    '''Row event argument class
    '''</summary>
    Public Class ProjectUnitRowChangeEvent
        Inherits Global.System.EventArgs
        
        ''' <summary>
        ''' Event argument for ProjectUnitRow changes.
        ''' </summary>
        Private eventRow As ProjectUnitRow
        
        Private eventAction As Global.System.Data.DataRowAction
        
        ''' <summary>
        ''' Stores row and action unchanged.
        ''' </summary>
        Public Sub New(ByVal row As ProjectUnitRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        ''' <summary>
        ''' The stored ProjectUnitRow reference.
        ''' </summary>
        Public ReadOnly Property Row() As ProjectUnitRow
            Get
                Return Me.eventRow
            End Get
        End Property
        
        ''' <summary>
        ''' The stored action.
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
    Partial Public Class RegistrationUnitRow
        Inherits Global.System.Data.DataRow
        
        ''' <summary>
        ''' Typed RegistrationUnitDataTable cached for the accessors and the four child lookups
        ''' below.
        ''' </summary>
        Private tableRegistrationUnit As RegistrationUnitDataTable
        
        ''' <summary>
        ''' Table-only construction through DataRowBuilder.
        ''' </summary>
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            ' Base construction before the table is read.
            MyBase.New(rb)
            ' Throws InvalidCastException if the owning table is not a RegistrationUnitDataTable.
            Me.tableRegistrationUnit = CType(Me.Table,RegistrationUnitDataTable)
        End Sub
        
        ''' <summary>
        ''' Registration unit key, read without Try.
        ''' </summary>
        Public Property RegistrationUnit_GUID() As System.Guid
            Get
                Return CType(Me(Me.tableRegistrationUnit.RegistrationUnit_GUIDColumn),System.Guid)
            End Get
            Set
                ' Key write; changing it affects every child relation that matches on this value,
                ' subject to the constraints' update rules.
                Me(Me.tableRegistrationUnit.RegistrationUnit_GUIDColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' Name read without DBNull translation.
        ''' </summary>
        Public Property RegistrationUnit_Name() As String
            Get
                Return CType(Me(Me.tableRegistrationUnit.RegistrationUnit_NameColumn),String)
            End Get
            Set
                ' Stores the name.
                Me(Me.tableRegistrationUnit.RegistrationUnit_NameColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' Comment text guarded by IsRegistrationUnit_CommentNull.
        ''' </summary>
        Public Property RegistrationUnit_Comment() As String
            Get
                Try 
                    ' String conversion of the comment cell.
                    Return CType(Me(Me.tableRegistrationUnit.RegistrationUnit_CommentColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'RegistrationUnit_Comment' in table 'RegistrationUnit' is DBNull.", e)
                End Try
            End Get
            Set
                ' Stores the comment.
                Me(Me.tableRegistrationUnit.RegistrationUnit_CommentColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' UV1 text guarded by IsRegistrationUnit_UV1Null.
        ''' </summary>
        Public Property RegistrationUnit_UV1() As String
            Get
                Try 
                    ' String conversion of UV1.
                    Return CType(Me(Me.tableRegistrationUnit.RegistrationUnit_UV1Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'RegistrationUnit_UV1' in table 'RegistrationUnit' is DBNull.", e)
                End Try
            End Get
            Set
                ' Stores UV1.
                Me(Me.tableRegistrationUnit.RegistrationUnit_UV1Column) = value
            End Set
        End Property
        
        ''' <summary>
        ''' UV2 text guarded by IsRegistrationUnit_UV2Null.
        ''' </summary>
        Public Property RegistrationUnit_UV2() As String
            Get
                Try 
                    ' String conversion of UV2.
                    Return CType(Me(Me.tableRegistrationUnit.RegistrationUnit_UV2Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'RegistrationUnit_UV2' in table 'RegistrationUnit' is DBNull.", e)
                End Try
            End Get
            Set
                ' Stores UV2.
                Me(Me.tableRegistrationUnit.RegistrationUnit_UV2Column) = value
            End Set
        End Property
        
        ''' <summary>
        ''' UV3 text guarded by IsRegistrationUnit_UV3Null.
        ''' </summary>
        Public Property RegistrationUnit_UV3() As String
            Get
                Try 
                    ' String conversion of UV3.
                    Return CType(Me(Me.tableRegistrationUnit.RegistrationUnit_UV3Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'RegistrationUnit_UV3' in table 'RegistrationUnit' is DBNull.", e)
                End Try
            End Get
            Set
                ' Stores UV3.
                Me(Me.tableRegistrationUnit.RegistrationUnit_UV3Column) = value
            End Set
        End Property
        
        ''' <summary>
        ''' True when the comment cell is DBNull.
        ''' </summary>
        Public Function IsRegistrationUnit_CommentNull() As Boolean
            Return Me.IsNull(Me.tableRegistrationUnit.RegistrationUnit_CommentColumn)
        End Function
        
        ''' <summary>
        ''' True when UV1 is DBNull.
        ''' </summary>
        Public Function IsRegistrationUnit_UV1Null() As Boolean
            Return Me.IsNull(Me.tableRegistrationUnit.RegistrationUnit_UV1Column)
        End Function
        
        ''' <summary>
        ''' True when UV2 is DBNull.
        ''' </summary>
        Public Function IsRegistrationUnit_UV2Null() As Boolean
            Return Me.IsNull(Me.tableRegistrationUnit.RegistrationUnit_UV2Column)
        End Function
        
        ''' <summary>
        ''' True when UV3 is DBNull.
        ''' </summary>
        Public Function IsRegistrationUnit_UV3Null() As Boolean
            Return Me.IsNull(Me.tableRegistrationUnit.RegistrationUnit_UV3Column)
        End Function
        
        ''' <summary>
        ''' Project units under this registration unit through RegistrationUnit_ProjectUnit_FK; an
        ''' empty array when the relation is absent or no child matches.
        ''' </summary>
        Public Function GetProjectUnitRows() As ProjectUnitRow()
            If (Me.Table.ChildRelations("RegistrationUnit_ProjectUnit_FK") Is Nothing) Then
                Return New ProjectUnitRow(-1) {}
            Else
                ' Typed cast of the child array.
                Return CType(MyBase.GetChildRows(Me.Table.ChildRelations("RegistrationUnit_ProjectUnit_FK")),ProjectUnitRow())
            End If
        End Function
        
        ''' <summary>
        ''' CandidatePlot rows reached directly through RegistrationUnit_CandidatePlot_FK,
        ''' independent of the project unit path.
        ''' </summary>
        Public Function GetCandidatePlotRows() As CandidatePlotRow()
            If (Me.Table.ChildRelations("RegistrationUnit_CandidatePlot_FK") Is Nothing) Then
                Return New CandidatePlotRow(-1) {}
            Else
                ' Typed cast of the child array.
                Return CType(MyBase.GetChildRows(Me.Table.ChildRelations("RegistrationUnit_CandidatePlot_FK")),CandidatePlotRow())
            End If
        End Function
        
        ''' <summary>
        ''' LocalSpecies rows whose key points at this registration unit; each one's
        ''' RegistrationUnitRow property returns this row.
        ''' </summary>
        Public Function GetLocalSpeciesRows() As LocalSpeciesRow()
            If (Me.Table.ChildRelations("RegistrationUnit_LocalSpecies_FK") Is Nothing) Then
                Return New LocalSpeciesRow(-1) {}
            Else
                ' Typed cast of the child array.
                Return CType(MyBase.GetChildRows(Me.Table.ChildRelations("RegistrationUnit_LocalSpecies_FK")),LocalSpeciesRow())
            End If
        End Function
        
        ''' <summary>
        ''' SpeciesPickList rows through RegistrationUnit_SpeciesPickList_FK.
        ''' </summary>
        Public Function GetSpeciesPickListRows() As SpeciesPickListRow()
            If (Me.Table.ChildRelations("RegistrationUnit_SpeciesPickList_FK") Is Nothing) Then
                Return New SpeciesPickListRow(-1) {}
            Else
                ' Typed cast of the child array.
                Return CType(MyBase.GetChildRows(Me.Table.ChildRelations("RegistrationUnit_SpeciesPickList_FK")),SpeciesPickListRow())
            End If
        End Function
    End Class
    
    '''<summary>
    '''Row event argument class
    '''</summary>
    Public Class RegistrationUnitRowChangeEvent
        Inherits Global.System.EventArgs
        
        ''' <summary>
        ''' Event argument for RegistrationUnitRow changes.
        ''' </summary>
        Private eventRow As RegistrationUnitRow
        
        Private eventAction As Global.System.Data.DataRowAction
        
        ''' <summary>
        ''' Stores row and action unchanged.
        ''' </summary>
        Public Sub New(ByVal row As RegistrationUnitRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        ''' <summary>
        ''' The stored row reference.
        ''' </summary>
        Public ReadOnly Property Row() As RegistrationUnitRow
            Get
                Return Me.eventRow
            End Get
        End Property
        
        ''' <summary>
        ''' The stored action.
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
    Partial Public Class SampleEventRow
        Inherits Global.System.Data.DataRow
        
        ''' <summary>
        ''' Typed SampleEventDataTable cached for the accessors and child lookups below.
        ''' </summary>
        Private tableSampleEvent As SampleEventDataTable
        
        ''' <summary>
        ''' Table-only construction through DataRowBuilder.
        ''' </summary>
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            ' Base construction before the table is read.
            MyBase.New(rb)
            ' Throws InvalidCastException if the owning table is not a SampleEventDataTable.
            Me.tableSampleEvent = CType(Me.Table,SampleEventDataTable)
        End Sub
        
        ''' <summary>
        ''' Sample event key, read without Try.
        ''' </summary>
        Public Property SampleEvent_GUID() As System.Guid
            Get
                Return CType(Me(Me.tableSampleEvent.SampleEvent_GUIDColumn),System.Guid)
            End Get
            Set
                ' Key write subject to key constraints.
                Me(Me.tableSampleEvent.SampleEvent_GUIDColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' Plot Guid stored on the event, read without Try; MacroPlotRow below resolves the plot
        ''' through a named relation instead.
        ''' </summary>
        Public Property SampleEvent_Plot_GUID() As System.Guid
            Get
                Return CType(Me(Me.tableSampleEvent.SampleEvent_Plot_GUIDColumn),System.Guid)
            End Get
            Set
                ' Stores the plot Guid.
                Me(Me.tableSampleEvent.SampleEvent_Plot_GUIDColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' Event date read without Try, so a DBNull cell raises InvalidCastException rather than
        ''' StrongTypingException.
        ''' </summary>
        Public Property SampleEvent_Date() As Date
            Get
                Return CType(Me(Me.tableSampleEvent.SampleEvent_DateColumn),Date)
            End Get
            Set
                ' Stores the event date.
                Me(Me.tableSampleEvent.SampleEvent_DateColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' Text guarded by IsSampleEvent_DefaultMonitoringStatusNull; it is plain text and is not
        ''' resolved to a MonitoringStatusRow here.
        ''' </summary>
        Public Property SampleEvent_DefaultMonitoringStatus() As String
            Get
                Try 
                    ' String conversion of the default status cell.
                    Return CType(Me(Me.tableSampleEvent.SampleEvent_DefaultMonitoringStatusColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'SampleEvent_DefaultMonitoringStatus' in table 'SampleEvent' is DBNull.", e)
                End Try
            End Get
            Set
                ' Stores the default status text.
                Me(Me.tableSampleEvent.SampleEvent_DefaultMonitoringStatusColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' Text guarded by IsSampleEvent_WhoNull.
        ''' </summary>
        Public Property SampleEvent_Who() As String
            Get
                Try 
                    ' String conversion of the who cell.
                    Return CType(Me(Me.tableSampleEvent.SampleEvent_WhoColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'SampleEvent_Who' in table 'SampleEvent' is DBNull.", e)
                End Try
            End Get
            Set
                ' Stores the who text.
                Me(Me.tableSampleEvent.SampleEvent_WhoColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' Comment text guarded by IsSampleEvent_CommentNull.
        ''' </summary>
        Public Property SampleEvent_Comment() As String
            Get
                Try 
                    ' String conversion of the comment cell.
                    Return CType(Me(Me.tableSampleEvent.SampleEvent_CommentColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'SampleEvent_Comment' in table 'SampleEvent' is DBNull.", e)
                End Try
            End Get
            Set
                ' Stores the comment.
                Me(Me.tableSampleEvent.SampleEvent_CommentColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' First of three UV text columns on the event, each wrapped for DBNull.
        ''' </summary>
        Public Property SampleEvent_UV1() As String
            Get
                Try 
                    ' String conversion of UV1.
                    Return CType(Me(Me.tableSampleEvent.SampleEvent_UV1Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'SampleEvent_UV1' in table 'SampleEvent' is DBNull.", e)
                End Try
            End Get
            Set
                ' Stores UV1.
                Me(Me.tableSampleEvent.SampleEvent_UV1Column) = value
            End Set
        End Property
        
        ''' <summary>
        ''' Same pattern for UV2.
        ''' </summary>
        Public Property SampleEvent_UV2() As String
            Get
                Try 
                    ' String conversion of UV2.
                    Return CType(Me(Me.tableSampleEvent.SampleEvent_UV2Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'SampleEvent_UV2' in table 'SampleEvent' is DBNull.", e)
                End Try
            End Get
            Set
                ' Stores UV2.
                Me(Me.tableSampleEvent.SampleEvent_UV2Column) = value
            End Set
        End Property
        
        ''' <summary>
        ''' Same pattern for UV3.
        ''' </summary>
        Public Property SampleEvent_UV3() As String
            Get
                Try 
                    ' String conversion of UV3.
                    Return CType(Me(Me.tableSampleEvent.SampleEvent_UV3Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'SampleEvent_UV3' in table 'SampleEvent' is DBNull.", e)
                End Try
            End Get
            Set
                ' Stores UV3.
                Me(Me.tableSampleEvent.SampleEvent_UV3Column) = value
            End Set
        End Property
        
        ''' <summary>
        ''' Guid of the event this one was derived from; empty cells throw StrongTypingException.
        ''' </summary>
        Public Property SampleEvent_Original_GUID() As System.Guid
            Get
                Try 
                    ' Unboxes the stored Guid.
                    Return CType(Me(Me.tableSampleEvent.SampleEvent_Original_GUIDColumn),System.Guid)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'SampleEvent_Original_GUID' in table 'SampleEvent' is DBNull.", e)
                End Try
            End Get
            Set
                ' Always stores a real Guid.
                Me(Me.tableSampleEvent.SampleEvent_Original_GUIDColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' Treatment unit text, wrapped for DBNull.
        ''' </summary>
        Public Property SampleEvent_TreatmentUnit() As String
            Get
                Try 
                    ' String conversion of the treatment unit cell.
                    Return CType(Me(Me.tableSampleEvent.SampleEvent_TreatmentUnitColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'SampleEvent_TreatmentUnit' in table 'SampleEvent' is DBNull.", e)
                End Try
            End Get
            Set
                ' Stores the treatment unit text.
                Me(Me.tableSampleEvent.SampleEvent_TreatmentUnitColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' Creator text, wrapped for DBNull.
        ''' </summary>
        Public Property SampleEvent_CreatedBy() As String
            Get
                Try 
                    ' String conversion of the creator cell.
                    Return CType(Me(Me.tableSampleEvent.SampleEvent_CreatedByColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'SampleEvent_CreatedBy' in table 'SampleEvent' is DBNull.", e)
                End Try
            End Get
            Set
                ' Stores the creator; the created date is set separately.
                Me(Me.tableSampleEvent.SampleEvent_CreatedByColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' Creation date, wrapped for DBNull.
        ''' </summary>
        Public Property SampleEvent_CreatedDate() As Date
            Get
                Try 
                    ' Unboxes the stored Date.
                    Return CType(Me(Me.tableSampleEvent.SampleEvent_CreatedDateColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'SampleEvent_CreatedDate' in table 'SampleEvent' is DBNull.", e)
                End Try
            End Get
            Set
                ' Stores the creation date.
                Me(Me.tableSampleEvent.SampleEvent_CreatedDateColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' Last editor text, wrapped for DBNull.
        ''' </summary>
        Public Property SampleEvent_ModifiedBy() As String
            Get
                Try 
                    ' String conversion of the editor cell.
                    Return CType(Me(Me.tableSampleEvent.SampleEvent_ModifiedByColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'SampleEvent_ModifiedBy' in table 'SampleEvent' is DBNull.", e)
                End Try
            End Get
            Set
                ' Stores the editor; SampleEvent_ModifiedDate is not touched here.
                Me(Me.tableSampleEvent.SampleEvent_ModifiedByColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' Last modification date, wrapped for DBNull.
        ''' </summary>
        Public Property SampleEvent_ModifiedDate() As Date
            Get
                Try 
                    ' Unboxes the stored Date.
                    Return CType(Me(Me.tableSampleEvent.SampleEvent_ModifiedDateColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'SampleEvent_ModifiedDate' in table 'SampleEvent' is DBNull.", e)
                End Try
            End Get
            Set
                ' Stores the modification date.
                Me(Me.tableSampleEvent.SampleEvent_ModifiedDateColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' Parent MacroPlot row through MacroPlot_SampleEvent_FK, or Nothing when the plot is not
        ''' loaded in the DataSet.
        ''' </summary>
        Public Property MacroPlotRow() As MacroPlotRow
            Get
                ' Relation found by name on each access.
                Return CType(Me.GetParentRow(Me.Table.ParentRelations("MacroPlot_SampleEvent_FK")),MacroPlotRow)
            End Get
            Set
                ' Writes the plot's key into this event's relating columns.
                Me.SetParentRow(value, Me.Table.ParentRelations("MacroPlot_SampleEvent_FK"))
            End Set
        End Property
        
        ''' <summary>
        ''' True when the default status cell is DBNull.
        ''' </summary>
        Public Function IsSampleEvent_DefaultMonitoringStatusNull() As Boolean
            Return Me.IsNull(Me.tableSampleEvent.SampleEvent_DefaultMonitoringStatusColumn)
        End Function
        
        ''' <summary>
        ''' True when the who cell is DBNull.
        ''' </summary>
        Public Function IsSampleEvent_WhoNull() As Boolean
            Return Me.IsNull(Me.tableSampleEvent.SampleEvent_WhoColumn)
        End Function
        
        ''' <summary>
        ''' True when the comment cell is DBNull.
        ''' </summary>
        Public Function IsSampleEvent_CommentNull() As Boolean
            Return Me.IsNull(Me.tableSampleEvent.SampleEvent_CommentColumn)
        End Function
        
        ''' <summary>
        ''' Link rows to monitoring statuses through SampleEvent_MM_MonitoringStatus_SampleEvent_FK;
        ''' the same link rows are also children of MonitoringStatusRow.
        ''' </summary>
        Public Function GetMM_MonitoringStatus_SampleEventRows() As MM_MonitoringStatus_SampleEventRow()
            If (Me.Table.ChildRelations("SampleEvent_MM_MonitoringStatus_SampleEvent_FK") Is Nothing) Then
                Return New MM_MonitoringStatus_SampleEventRow(-1) {}
            Else
                ' Typed cast of the child array.
                Return CType(MyBase.GetChildRows(Me.Table.ChildRelations("SampleEvent_MM_MonitoringStatus_SampleEvent_FK")),MM_MonitoringStatus_SampleEventRow())
            End If
        End Function
        
        ''' <summary>
        ''' Link rows to protocols through SampleEvent_MM_SampleEvent_Protocol_FK.
        ''' </summary>
        Public Function GetMM_SampleEvent_ProtocolRows() As MM_SampleEvent_ProtocolRow()
            If (Me.Table.ChildRelations("SampleEvent_MM_SampleEvent_Protocol_FK") Is Nothing) Then
                Return New MM_SampleEvent_ProtocolRow(-1) {}
            Else
                ' Typed cast of the child array.
                Return CType(MyBase.GetChildRows(Me.Table.ChildRelations("SampleEvent_MM_SampleEvent_Protocol_FK")),MM_SampleEvent_ProtocolRow())
            End If
        End Function
    End Class
    
    '''<summary>
    '''Row event argument class
    '''</summary>
    Public Class SampleEventRowChangeEvent
        Inherits Global.System.EventArgs
        
        ''' <summary>
        ''' Event argument for SampleEventRow changes.
        ''' </summary>
        Private eventRow As SampleEventRow
        
        Private eventAction As Global.System.Data.DataRowAction
        
        ''' <summary>
        ''' Stores row and action unchanged.
        ''' </summary>
        Public Sub New(ByVal row As SampleEventRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        ''' <summary>
        ''' The stored row reference.
        ''' </summary>
        Public ReadOnly Property Row() As SampleEventRow
            Get
                Return Me.eventRow
            End Get
        End Property
        
        ''' <summary>
        ''' The stored action.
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
        ''' Typed Schema_VersionDataTable cached by the constructor.
        ''' </summary>
        Private tableSchema_Version As Schema_VersionDataTable
        
        ''' <summary>
        ''' Table-only construction through DataRowBuilder.
        ''' </summary>
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            ' Base construction before the table is read.
            MyBase.New(rb)
            ' Throws InvalidCastException if the owning table is not a Schema_VersionDataTable.
            Me.tableSchema_Version = CType(Me.Table,Schema_VersionDataTable)
        End Sub
        
        ''' <summary>
        ''' Key of the schema row, read without Try.
        ''' </summary>
        Public Property Schema_GUID() As System.Guid
            Get
                Return CType(Me(Me.tableSchema_Version.Schema_GUIDColumn),System.Guid)
            End Get
            Set
                ' Key write subject to key constraints.
                Me(Me.tableSchema_Version.Schema_GUIDColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' Schema name text; a DBNull cell gives StrongTypingException, and no Is...Null check for
        ''' it appears in this class.
        ''' </summary>
        Public Property Schema_Name() As String
            Get
                Try 
                    ' String conversion of the name cell.
                    Return CType(Me(Me.tableSchema_Version.Schema_NameColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Schema_Name' in table 'Schema_Version' is DBNull.", e)
                End Try
            End Get
            Set
                ' Stores the schema name.
                Me(Me.tableSchema_Version.Schema_NameColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' Version text, kept as a String, so any comparison between two versions is a text
        ''' comparison unless the caller parses it.
        ''' </summary>
        Public Property Schema_Version() As String
            Get
                Try 
                    ' String conversion of the version cell.
                    Return CType(Me(Me.tableSchema_Version.Schema_VersionColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Schema_Version' in table 'Schema_Version' is DBNull.", e)
                End Try
            End Get
            Set
                ' Stores the version text.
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
        ''' Event argument for Schema_VersionRow changes.
        ''' </summary>
        Private eventRow As Schema_VersionRow
        
        Private eventAction As Global.System.Data.DataRowAction
        
        ''' <summary>
        ''' Stores row and action unchanged.
        ''' </summary>
        Public Sub New(ByVal row As Schema_VersionRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        ''' <summary>
        ''' The stored row reference.
        ''' </summary>
        Public ReadOnly Property Row() As Schema_VersionRow
            Get
                Return Me.eventRow
            End Get
        End Property
        
        ''' <summary>
        ''' The stored action.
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
    Partial Public Class MM_SampleEvent_ProtocolRow
        Inherits Global.System.Data.DataRow
        
        ''' <summary>
        ''' Typed table reference for the sample event to protocol link table.
        ''' </summary>
        Private tableMM_SampleEvent_Protocol As MM_SampleEvent_ProtocolDataTable
        
        ''' <summary>
        ''' Table-only construction through DataRowBuilder.
        ''' </summary>
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            ' Base construction before the table is read.
            MyBase.New(rb)
            ' Throws InvalidCastException if the owning table is not an
            ' MM_SampleEvent_ProtocolDataTable.
            Me.tableMM_SampleEvent_Protocol = CType(Me.Table,MM_SampleEvent_ProtocolDataTable)
        End Sub
        
        ''' <summary>
        ''' Sample event half of the link key, read without Try.
        ''' </summary>
        Public Property MM_SampleEvent_GUID() As System.Guid
            Get
                Return CType(Me(Me.tableMM_SampleEvent_Protocol.MM_SampleEvent_GUIDColumn),System.Guid)
            End Get
            Set
                ' Re-points the link at another sample event; SampleEventRow then resolves against
                ' the new value.
                Me(Me.tableMM_SampleEvent_Protocol.MM_SampleEvent_GUIDColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' Protocol half of the link key, read without Try; no parent protocol row property appears
        ''' in this class, so only the Guid is available here.
        ''' </summary>
        Public Property MM_Protocol_GUID() As System.Guid
            Get
                Return CType(Me(Me.tableMM_SampleEvent_Protocol.MM_Protocol_GUIDColumn),System.Guid)
            End Get
            Set
                ' Stores the protocol Guid.
                Me(Me.tableMM_SampleEvent_Protocol.MM_Protocol_GUIDColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' Parent SampleEvent row through SampleEvent_MM_SampleEvent_Protocol_FK, or Nothing when
        ''' no match is loaded.
        ''' </summary>
        Public Property SampleEventRow() As SampleEventRow
            Get
                ' Relation found by name on each access.
                Return CType(Me.GetParentRow(Me.Table.ParentRelations("SampleEvent_MM_SampleEvent_Protocol_FK")),SampleEventRow)
            End Get
            Set
                ' Writes the event's key into this link row's relating columns.
                Me.SetParentRow(value, Me.Table.ParentRelations("SampleEvent_MM_SampleEvent_Protocol_FK"))
            End Set
        End Property
    End Class
    
    '''<summary>
    '''Row event argument class
    '''</summary>
    Public Class MM_SampleEvent_ProtocolRowChangeEvent
        Inherits Global.System.EventArgs
        
        ''' <summary>
        ''' Event argument for MM_SampleEvent_ProtocolRow changes.
        ''' </summary>
        Private eventRow As MM_SampleEvent_ProtocolRow
        
        Private eventAction As Global.System.Data.DataRowAction
        
        ''' <summary>
        ''' Stores row and action unchanged.
        ''' </summary>
        Public Sub New(ByVal row As MM_SampleEvent_ProtocolRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        ''' <summary>
        ''' The stored link row.
        ''' </summary>
        Public ReadOnly Property Row() As MM_SampleEvent_ProtocolRow
            Get
                Return Me.eventRow
            End Get
        End Property
        
        ''' <summary>
        ''' The stored action.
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
    Partial Public Class FuelConstants_CWDRow
        Inherits Global.System.Data.DataRow
        
        ''' <summary>
        ''' Typed row over FuelConstants_CWD: one String column plus five Double columns, all read
        ''' without Try, so any DBNull cell fails with a bare InvalidCastException and there are no
        ''' Is...Null checks.
        ''' </summary>
        Private tableFuelConstants_CWD As FuelConstants_CWDDataTable
        
        ''' <summary>
        ''' Table-only construction through DataRowBuilder.
        ''' </summary>
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            ' Base construction before the table is read.
            MyBase.New(rb)
            ' Throws InvalidCastException if the owning table is not a FuelConstants_CWDDataTable.
            Me.tableFuelConstants_CWD = CType(Me.Table,FuelConstants_CWDDataTable)
        End Sub
        
        ''' <summary>
        ''' Text column of the constant set, read directly as String.
        ''' </summary>
        Public Property CWDFuConSt() As String
            Get
                Return CType(Me(Me.tableFuelConstants_CWD.CWDFuConStColumn),String)
            End Get
            Set
                ' Stores the text; any key or unique constraint on the column applies.
                Me(Me.tableFuelConstants_CWD.CWDFuConStColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' First of five Double values SGTh1 to SGTh5, each a separate cell unboxed directly.
        ''' </summary>
        Public Property SGTh1() As Double
            Get
                Return CType(Me(Me.tableFuelConstants_CWD.SGTh1Column),Double)
            End Get
            Set
                ' Stores the Double; the column's checks apply.
                Me(Me.tableFuelConstants_CWD.SGTh1Column) = value
            End Set
        End Property
        
        ''' <summary>
        ''' Unboxes SGTh2.
        ''' </summary>
        Public Property SGTh2() As Double
            Get
                Return CType(Me(Me.tableFuelConstants_CWD.SGTh2Column),Double)
            End Get
            Set
                ' Stores SGTh2.
                Me(Me.tableFuelConstants_CWD.SGTh2Column) = value
            End Set
        End Property
        
        ''' <summary>
        ''' Unboxes SGTh3.
        ''' </summary>
        Public Property SGTh3() As Double
            Get
                Return CType(Me(Me.tableFuelConstants_CWD.SGTh3Column),Double)
            End Get
            Set
                ' Stores SGTh3.
                Me(Me.tableFuelConstants_CWD.SGTh3Column) = value
            End Set
        End Property
        
        ''' <summary>
        ''' Unboxes SGTh4.
        ''' </summary>
        Public Property SGTh4() As Double
            Get
                Return CType(Me(Me.tableFuelConstants_CWD.SGTh4Column),Double)
            End Get
            Set
                ' Stores SGTh4.
                Me(Me.tableFuelConstants_CWD.SGTh4Column) = value
            End Set
        End Property
        
        ''' <summary>
        ''' Unboxes SGTh5, the last of the five.
        ''' </summary>
        Public Property SGTh5() As Double
            Get
                Return CType(Me(Me.tableFuelConstants_CWD.SGTh5Column),Double)
            End Get
            Set
                ' Stores SGTh5.
                Me(Me.tableFuelConstants_CWD.SGTh5Column) = value
            End Set
        End Property
    End Class
    
    '''<summary>
    '''Row event argument class
    '''</summary>
    Public Class FuelConstants_CWDRowChangeEvent
        Inherits Global.System.EventArgs
        
        ''' <summary>
        ''' Event argument for FuelConstants_CWDRow changes.
        ''' </summary>
        Private eventRow As FuelConstants_CWDRow
        
        Private eventAction As Global.System.Data.DataRowAction
        
        ''' <summary>
        ''' Stores row and action unchanged.
        ''' </summary>
        Public Sub New(ByVal row As FuelConstants_CWDRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        ''' <summary>
        ''' The stored row reference.
        ''' </summary>
        Public ReadOnly Property Row() As FuelConstants_CWDRow
            Get
                Return Me.eventRow
            End Get
        End Property
        
        ''' <summary>
        ''' The stored action.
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
    Partial Public Class FuelConstants_DLRow
        Inherits Global.System.Data.DataRow
        
        ''' <summary>
        ''' Typed row over FuelConstants_DL: one text column and two Double columns, all read
        ''' without DBNull translation.
        ''' </summary>
        Private tableFuelConstants_DL As FuelConstants_DLDataTable
        
        ''' <summary>
        ''' Table-only construction through DataRowBuilder.
        ''' </summary>
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            ' Base construction before the table is read.
            MyBase.New(rb)
            ' Throws InvalidCastException if the owning table is not a FuelConstants_DLDataTable.
            Me.tableFuelConstants_DL = CType(Me.Table,FuelConstants_DLDataTable)
        End Sub
        
        ''' <summary>
        ''' Text column read directly.
        ''' </summary>
        Public Property DLFuConSt() As String
            Get
                Return CType(Me(Me.tableFuelConstants_DL.DLFuConStColumn),String)
            End Get
            Set
                ' Stores the text.
                Me(Me.tableFuelConstants_DL.DLFuConStColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' Double read directly; a DBNull cell raises InvalidCastException.
        ''' </summary>
        Public Property LittBD() As Double
            Get
                Return CType(Me(Me.tableFuelConstants_DL.LittBDColumn),Double)
            End Get
            Set
                ' Stores the value.
                Me(Me.tableFuelConstants_DL.LittBDColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' Second Double, read the same way.
        ''' </summary>
        Public Property DuffBD() As Double
            Get
                Return CType(Me(Me.tableFuelConstants_DL.DuffBDColumn),Double)
            End Get
            Set
                ' Stores the value.
                Me(Me.tableFuelConstants_DL.DuffBDColumn) = value
            End Set
        End Property
    End Class
    
    '''<summary>
    '''Row event argument class
    '''</summary>
    Public Class FuelConstants_DLRowChangeEvent
        Inherits Global.System.EventArgs
        
        ''' <summary>
        ''' Event argument for FuelConstants_DLRow changes.
        ''' </summary>
        Private eventRow As FuelConstants_DLRow
        
        Private eventAction As Global.System.Data.DataRowAction
        
        ''' <summary>
        ''' Stores row and action unchanged.
        ''' </summary>
        Public Sub New(ByVal row As FuelConstants_DLRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        ''' <summary>
        ''' The stored row reference.
        ''' </summary>
        Public ReadOnly Property Row() As FuelConstants_DLRow
            Get
                Return Me.eventRow
            End Get
        End Property
        
        ''' <summary>
        ''' The stored action.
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
    Partial Public Class FuelConstants_ExpDLRow
        Inherits Global.System.Data.DataRow
        
        ''' <summary>
        ''' Typed row over FuelConstants_ExpDL: one text column followed by six Double columns, all
        ''' read without Try; its LittBD is a separate column from FuelConstants_DLRow.LittBD even
        ''' though the names match.
        ''' </summary>
        Private tableFuelConstants_ExpDL As FuelConstants_ExpDLDataTable
        
        ''' <summary>
        ''' Table-only construction through DataRowBuilder.
        ''' </summary>
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            ' Base construction before the table is read.
            MyBase.New(rb)
            ' Throws InvalidCastException if the owning table is not a
            ' FuelConstants_ExpDLDataTable.
            Me.tableFuelConstants_ExpDL = CType(Me.Table,FuelConstants_ExpDLDataTable)
        End Sub
        
        ''' <summary>
        ''' Text column read directly.
        ''' </summary>
        Public Property ExpDLFuConSt() As String
            Get
                Return CType(Me(Me.tableFuelConstants_ExpDL.ExpDLFuConStColumn),String)
            End Get
            Set
                ' Stores the text.
                Me(Me.tableFuelConstants_ExpDL.ExpDLFuConStColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' Double read from this table's own LittBD column.
        ''' </summary>
        Public Property LittBD() As Double
            Get
                Return CType(Me(Me.tableFuelConstants_ExpDL.LittBDColumn),Double)
            End Get
            Set
                ' Stores the value.
                Me(Me.tableFuelConstants_ExpDL.LittBDColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' Double read directly.
        ''' </summary>
        Public Property LiveMossBD() As Double
            Get
                Return CType(Me(Me.tableFuelConstants_ExpDL.LiveMossBDColumn),Double)
            End Get
            Set
                ' Stores the value.
                Me(Me.tableFuelConstants_ExpDL.LiveMossBDColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' Double read directly.
        ''' </summary>
        Public Property DeadMossBD() As Double
            Get
                Return CType(Me(Me.tableFuelConstants_ExpDL.DeadMossBDColumn),Double)
            End Get
            Set
                ' Stores the value.
                Me(Me.tableFuelConstants_ExpDL.DeadMossBDColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' Double read directly; separate from LowerDuffBD below.
        ''' </summary>
        Public Property UpperDuffBD() As Double
            Get
                Return CType(Me(Me.tableFuelConstants_ExpDL.UpperDuffBDColumn),Double)
            End Get
            Set
                ' Stores the value.
                Me(Me.tableFuelConstants_ExpDL.UpperDuffBDColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' Double read directly.
        ''' </summary>
        Public Property LowerDuffBD() As Double
            Get
                Return CType(Me(Me.tableFuelConstants_ExpDL.LowerDuffBDColumn),Double)
            End Get
            Set
                ' Stores the value.
                Me(Me.tableFuelConstants_ExpDL.LowerDuffBDColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' Last Double of the row, read directly.
        ''' </summary>
        Public Property LichenBD() As Double
            Get
                Return CType(Me(Me.tableFuelConstants_ExpDL.LichenBDColumn),Double)
            End Get
            Set
                ' Stores the value.
                Me(Me.tableFuelConstants_ExpDL.LichenBDColumn) = value
            End Set
        End Property
    End Class
    
    '''<summary>
    '''Row event argument class
    '''</summary>
    Public Class FuelConstants_ExpDLRowChangeEvent
        Inherits Global.System.EventArgs
        
        ''' <summary>
        ''' Event argument for FuelConstants_ExpDLRow changes.
        ''' </summary>
        Private eventRow As FuelConstants_ExpDLRow
        
        Private eventAction As Global.System.Data.DataRowAction
        
        ''' <summary>
        ''' Stores row and action unchanged.
        ''' </summary>
        Public Sub New(ByVal row As FuelConstants_ExpDLRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        ''' <summary>
        ''' The stored row reference.
        ''' </summary>
        Public ReadOnly Property Row() As FuelConstants_ExpDLRow
            Get
                Return Me.eventRow
            End Get
        End Property
        
        ''' <summary>
        ''' The stored action.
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
    Partial Public Class FuelConstants_FWDRow
        Inherits Global.System.Data.DataRow
        
        ''' <summary>
        ''' Typed row over FuelConstants_FWD: a text column and nine Double columns in three groups
        ''' of three, each group with 1, 10 and 100 variants; all reads are unwrapped, so DBNull
        ''' raises InvalidCastException.
        ''' </summary>
        Private tableFuelConstants_FWD As FuelConstants_FWDDataTable
        
        ''' <summary>
        ''' Table-only construction through DataRowBuilder.
        ''' </summary>
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            ' Base construction before the table is read.
            MyBase.New(rb)
            ' Throws InvalidCastException if the owning table is not a FuelConstants_FWDDataTable.
            Me.tableFuelConstants_FWD = CType(Me.Table,FuelConstants_FWDDataTable)
        End Sub
        
        ''' <summary>
        ''' Text column read directly.
        ''' </summary>
        Public Property FWDFuConSt() As String
            Get
                Return CType(Me(Me.tableFuelConstants_FWD.FWDFuConStColumn),String)
            End Get
            Set
                ' Stores the text.
                Me(Me.tableFuelConstants_FWD.FWDFuConStColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' First of the QMD group, unboxed as Double.
        ''' </summary>
        Public Property QMD1() As Double
            Get
                Return CType(Me(Me.tableFuelConstants_FWD.QMD1Column),Double)
            End Get
            Set
                ' Stores QMD1.
                Me(Me.tableFuelConstants_FWD.QMD1Column) = value
            End Set
        End Property
        
        ''' <summary>
        ''' Unboxes QMD10.
        ''' </summary>
        Public Property QMD10() As Double
            Get
                Return CType(Me(Me.tableFuelConstants_FWD.QMD10Column),Double)
            End Get
            Set
                ' Stores QMD10.
                Me(Me.tableFuelConstants_FWD.QMD10Column) = value
            End Set
        End Property
        
        ''' <summary>
        ''' Unboxes QMD100.
        ''' </summary>
        Public Property QMD100() As Double
            Get
                Return CType(Me(Me.tableFuelConstants_FWD.QMD100Column),Double)
            End Get
            Set
                ' Stores QMD100.
                Me(Me.tableFuelConstants_FWD.QMD100Column) = value
            End Set
        End Property
        
        ''' <summary>
        ''' First of the NHC group, unboxed as Double.
        ''' </summary>
        Public Property NHC1() As Double
            Get
                Return CType(Me(Me.tableFuelConstants_FWD.NHC1Column),Double)
            End Get
            Set
                ' Stores NHC1.
                Me(Me.tableFuelConstants_FWD.NHC1Column) = value
            End Set
        End Property
        
        ''' <summary>
        ''' Unboxes NHC10.
        ''' </summary>
        Public Property NHC10() As Double
            Get
                Return CType(Me(Me.tableFuelConstants_FWD.NHC10Column),Double)
            End Get
            Set
                ' Stores NHC10.
                Me(Me.tableFuelConstants_FWD.NHC10Column) = value
            End Set
        End Property
        
        ''' <summary>
        ''' Unboxes NHC100.
        ''' </summary>
        Public Property NHC100() As Double
            Get
                Return CType(Me(Me.tableFuelConstants_FWD.NHC100Column),Double)
            End Get
            Set
                ' Stores NHC100.
                Me(Me.tableFuelConstants_FWD.NHC100Column) = value
            End Set
        End Property
        
        ''' <summary>
        ''' First of the SG group, unboxed as Double.
        ''' </summary>
        Public Property SG1() As Double
            Get
                Return CType(Me(Me.tableFuelConstants_FWD.SG1Column),Double)
            End Get
            Set
                ' Stores SG1.
                Me(Me.tableFuelConstants_FWD.SG1Column) = value
            End Set
        End Property
        
        ''' <summary>
        ''' Unboxes SG10.
        ''' </summary>
        Public Property SG10() As Double
            Get
                Return CType(Me(Me.tableFuelConstants_FWD.SG10Column),Double)
            End Get
            Set
                ' Stores SG10.
                Me(Me.tableFuelConstants_FWD.SG10Column) = value
            End Set
        End Property
        
        ''' <summary>
        ''' Unboxes SG100, the last of the nine values.
        ''' </summary>
        Public Property SG100() As Double
            Get
                Return CType(Me(Me.tableFuelConstants_FWD.SG100Column),Double)
            End Get
            Set
                ' Stores SG100.
                Me(Me.tableFuelConstants_FWD.SG100Column) = value
            End Set
        End Property
    End Class
    
    '''<summary>
    '''Row event argument class
    '''</summary>
    Public Class FuelConstants_FWDRowChangeEvent
        Inherits Global.System.EventArgs
        
        ''' <summary>
        ''' Event argument for FuelConstants_FWDRow changes.
        ''' </summary>
        Private eventRow As FuelConstants_FWDRow
        
        Private eventAction As Global.System.Data.DataRowAction
        
        ''' <summary>
        ''' Stores row and action unchanged.
        ''' </summary>
        Public Sub New(ByVal row As FuelConstants_FWDRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        ''' <summary>
        ''' The stored row reference.
        ''' </summary>
        Public ReadOnly Property Row() As FuelConstants_FWDRow
            Get
                Return Me.eventRow
            End Get
        End Property
        
        ''' <summary>
        ''' The stored action.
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
    Partial Public Class FuelConstants_VegRow
        Inherits Global.System.Data.DataRow
        
        ''' <summary>
        ''' Typed row over FuelConstants_Veg: one text column and one Double column, both read
        ''' without Try.
        ''' </summary>
        Private tableFuelConstants_Veg As FuelConstants_VegDataTable
        
        ''' <summary>
        ''' Table-only construction through DataRowBuilder.
        ''' </summary>
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            ' Base construction before the table is read.
            MyBase.New(rb)
            ' Throws InvalidCastException if the owning table is not a FuelConstants_VegDataTable.
            Me.tableFuelConstants_Veg = CType(Me.Table,FuelConstants_VegDataTable)
        End Sub
        
        ''' <summary>
        ''' Text column read directly.
        ''' </summary>
        Public Property VegFuCon() As String
            Get
                Return CType(Me(Me.tableFuelConstants_Veg.VegFuConColumn),String)
            End Get
            Set
                ' Stores the text.
                Me(Me.tableFuelConstants_Veg.VegFuConColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' Double read directly; a DBNull cell raises InvalidCastException.
        ''' </summary>
        Public Property VegBD() As Double
            Get
                Return CType(Me(Me.tableFuelConstants_Veg.VegBDColumn),Double)
            End Get
            Set
                ' Stores the value.
                Me(Me.tableFuelConstants_Veg.VegBDColumn) = value
            End Set
        End Property
    End Class
    
    '''<summary>
    '''Row event argument class
    '''</summary>
    Public Class FuelConstants_VegRowChangeEvent
        Inherits Global.System.EventArgs
        
        ''' <summary>
        ''' Event argument for FuelConstants_VegRow changes.
        ''' </summary>
        Private eventRow As FuelConstants_VegRow
        
        Private eventAction As Global.System.Data.DataRowAction
        
        ''' <summary>
        ''' Stores row and action unchanged.
        ''' </summary>
        Public Sub New(ByVal row As FuelConstants_VegRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        ''' <summary>
        ''' The stored row reference.
        ''' </summary>
        Public ReadOnly Property Row() As FuelConstants_VegRow
            Get
                Return Me.eventRow
            End Get
        End Property
        
        ''' <summary>
        ''' The stored action.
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
    Partial Public Class DataGridViewSettingsRow
        Inherits Global.System.Data.DataRow
        
        ''' <summary>
        ''' Typed row over DataGridViewSettings, one row per table and column name pair; the two
        ''' name columns are read without Try, while index, width and the two flag columns are
        ''' wrapped and have Is...Null checks.
        ''' </summary>
        Private tableDataGridViewSettings As DataGridViewSettingsDataTable
        
        ''' <summary>
        ''' Table-only construction through DataRowBuilder.
        ''' </summary>
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            ' Base construction before the table is read.
            MyBase.New(rb)
            ' Throws InvalidCastException if the owning table is not a
            ' DataGridViewSettingsDataTable.
            Me.tableDataGridViewSettings = CType(Me.Table,DataGridViewSettingsDataTable)
        End Sub
        
        ''' <summary>
        ''' Table name read directly; a DBNull cell raises InvalidCastException.
        ''' </summary>
        Public Property table_name() As String
            Get
                Return CType(Me(Me.tableDataGridViewSettings.table_nameColumn),String)
            End Get
            Set
                ' Stores the table name.
                Me(Me.tableDataGridViewSettings.table_nameColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' Column name read directly, paired with table_name to identify which grid column the
        ''' other cells describe.
        ''' </summary>
        Public Property column_name() As String
            Get
                Return CType(Me(Me.tableDataGridViewSettings.column_nameColumn),String)
            End Get
            Set
                ' Stores the column name.
                Me(Me.tableDataGridViewSettings.column_nameColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' Display index as Integer; an empty cell throws StrongTypingException, so check
        ''' Isdisplay_indexNull before reading.
        ''' </summary>
        Public Property display_index() As Integer
            Get
                Try 
                    ' Unboxes the stored Integer.
                    Return CType(Me(Me.tableDataGridViewSettings.display_indexColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'display_index' in table 'DataGridViewSettings' is DBNull.", e)
                End Try
            End Get
            Set
                ' Stores the display index; nothing here keeps the indexes of different columns
                ' distinct.
                Me(Me.tableDataGridViewSettings.display_indexColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' Flag kept as text rather than Boolean; the getter returns the stored string as is, so
        ''' interpreting it is up to the caller.
        ''' </summary>
        Public Property frozen_yn() As String
            Get
                Try 
                    ' String conversion of the frozen flag cell.
                    Return CType(Me(Me.tableDataGridViewSettings.frozen_ynColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'frozen_yn' in table 'DataGridViewSettings' is DBNull.", e)
                End Try
            End Get
            Set
                ' Stores the flag text unchanged.
                Me(Me.tableDataGridViewSettings.frozen_ynColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' Second text flag, read and written the same way as frozen_yn.
        ''' </summary>
        Public Property visible_yn() As String
            Get
                Try 
                    ' String conversion of the visible flag cell.
                    Return CType(Me(Me.tableDataGridViewSettings.visible_ynColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'visible_yn' in table 'DataGridViewSettings' is DBNull.", e)
                End Try
            End Get
            Set
                ' Stores the flag text unchanged.
                Me(Me.tableDataGridViewSettings.visible_ynColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' Column width as Integer; an empty cell throws StrongTypingException, so check
        ''' Iscolumn_widthNull first.
        ''' </summary>
        Public Property column_width() As Integer
            Get
                Try 
                    ' Unboxes the stored Integer.
                    Return CType(Me(Me.tableDataGridViewSettings.column_widthColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'column_width' in table 'DataGridViewSettings' is DBNull.", e)
                End Try
            End Get
            Set
                ' Stores the width.
                Me(Me.tableDataGridViewSettings.column_widthColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' True when display_index is DBNull.
        ''' </summary>
        Public Function Isdisplay_indexNull() As Boolean
            Return Me.IsNull(Me.tableDataGridViewSettings.display_indexColumn)
        End Function
        
        ''' <summary>
        ''' True when frozen_yn is DBNull.
        ''' </summary>
        Public Function Isfrozen_ynNull() As Boolean
            Return Me.IsNull(Me.tableDataGridViewSettings.frozen_ynColumn)
        End Function
        
        ''' <summary>
        ''' True when visible_yn is DBNull.
        ''' </summary>
        Public Function Isvisible_ynNull() As Boolean
            Return Me.IsNull(Me.tableDataGridViewSettings.visible_ynColumn)
        End Function
        
        ''' <summary>
        ''' True when column_width is DBNull.
        ''' </summary>
        Public Function Iscolumn_widthNull() As Boolean
            Return Me.IsNull(Me.tableDataGridViewSettings.column_widthColumn)
        End Function
    End Class
    
    '''<summary>
    '''Row event argument class
    '''</summary>
    Public Class DataGridViewSettingsRowChangeEvent
        Inherits Global.System.EventArgs
        
        ''' <summary>
        ''' Event argument for DataGridViewSettingsRow changes.
        ''' </summary>
        Private eventRow As DataGridViewSettingsRow
        
        Private eventAction As Global.System.Data.DataRowAction
        
        ''' <summary>
        ''' Stores row and action unchanged.
        ''' </summary>
        Public Sub New(ByVal row As DataGridViewSettingsRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        ''' <summary>
        ''' The stored row reference.
        ''' </summary>
        Public ReadOnly Property Row() As DataGridViewSettingsRow
            Get
                Return Me.eventRow
            End Get
        End Property
        
        ''' <summary>
        ''' The stored action.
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
    Partial Public Class SettingsRow
        Inherits Global.System.Data.DataRow
        
        ''' <summary>
        ''' Typed row over Settings: three key columns and three value columns, all String, each
        ''' with a wrapped getter and its own Is...Null and Set...Null pair.
        ''' </summary>
        Private tableSettings As SettingsDataTable
        
        ''' <summary>
        ''' Table-only construction through DataRowBuilder.
        ''' </summary>
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            ' Base construction before the table is read.
            MyBase.New(rb)
            ' Throws InvalidCastException if the owning table is not a SettingsDataTable.
            Me.tableSettings = CType(Me.Table,SettingsDataTable)
        End Sub
        
        ''' <summary>
        ''' First key text; an empty cell throws StrongTypingException, so test Iskey1Null first.
        ''' </summary>
        Public Property key1() As String
            Get
                Try 
                    ' String conversion of key1.
                    Return CType(Me(Me.tableSettings.key1Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'key1' in table 'Settings' is DBNull.", e)
                End Try
            End Get
            Set
                ' Stores key1.
                Me(Me.tableSettings.key1Column) = value
            End Set
        End Property
        
        ''' <summary>
        ''' Second key text, guarded by Iskey2Null.
        ''' </summary>
        Public Property key2() As String
            Get
                Try 
                    ' String conversion of key2.
                    Return CType(Me(Me.tableSettings.key2Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'key2' in table 'Settings' is DBNull.", e)
                End Try
            End Get
            Set
                ' Stores key2.
                Me(Me.tableSettings.key2Column) = value
            End Set
        End Property
        
        ''' <summary>
        ''' Third key text, guarded by Iskey3Null.
        ''' </summary>
        Public Property key3() As String
            Get
                Try 
                    ' String conversion of key3.
                    Return CType(Me(Me.tableSettings.key3Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'key3' in table 'Settings' is DBNull.", e)
                End Try
            End Get
            Set
                ' Stores key3.
                Me(Me.tableSettings.key3Column) = value
            End Set
        End Property
        
        ''' <summary>
        ''' First value text, guarded by Isval1Null.
        ''' </summary>
        Public Property val1() As String
            Get
                Try 
                    ' String conversion of val1.
                    Return CType(Me(Me.tableSettings.val1Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'val1' in table 'Settings' is DBNull.", e)
                End Try
            End Get
            Set
                ' Stores val1.
                Me(Me.tableSettings.val1Column) = value
            End Set
        End Property
        
        ''' <summary>
        ''' Second value text, guarded by Isval2Null.
        ''' </summary>
        Public Property val2() As String
            Get
                Try 
                    ' String conversion of val2.
                    Return CType(Me(Me.tableSettings.val2Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'val2' in table 'Settings' is DBNull.", e)
                End Try
            End Get
            Set
                ' Stores val2.
                Me(Me.tableSettings.val2Column) = value
            End Set
        End Property
        
        ''' <summary>
        ''' Third value text, guarded by Isval3Null.
        ''' </summary>
        Public Property val3() As String
            Get
                Try 
                    ' String conversion of val3.
                    Return CType(Me(Me.tableSettings.val3Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'val3' in table 'Settings' is DBNull.", e)
                End Try
            End Get
            Set
                ' Stores val3.
                Me(Me.tableSettings.val3Column) = value
            End Set
        End Property
        
        ''' <summary>
        ''' True when key1 is DBNull.
        ''' </summary>
        Public Function Iskey1Null() As Boolean
            Return Me.IsNull(Me.tableSettings.key1Column)
        End Function
        
        ''' <summary>
        ''' Writes DBNull to key1; afterwards Iskey1Null returns True and key1 throws until a string
        ''' is stored again.
        ''' </summary>
        Public Sub Setkey1Null()
            Me(Me.tableSettings.key1Column) = Global.System.Convert.DBNull
        End Sub
        
        ''' <summary>
        ''' True when key2 is DBNull.
        ''' </summary>
        Public Function Iskey2Null() As Boolean
            Return Me.IsNull(Me.tableSettings.key2Column)
        End Function
        
        ''' <summary>
        ''' Writes DBNull to key2, subject to the column allowing DBNull.
        ''' </summary>
        Public Sub Setkey2Null()
            Me(Me.tableSettings.key2Column) = Global.System.Convert.DBNull
        End Sub
        
        ''' <summary>
        ''' True when key3 is DBNull.
        ''' </summary>
        Public Function Iskey3Null() As Boolean
            Return Me.IsNull(Me.tableSettings.key3Column)
        End Function
        
        ''' <summary>
        ''' Writes DBNull to key3.
        ''' </summary>
        Public Sub Setkey3Null()
            Me(Me.tableSettings.key3Column) = Global.System.Convert.DBNull
        End Sub
        
        ''' <summary>
        ''' True when val1 is DBNull.
        ''' </summary>
        Public Function Isval1Null() As Boolean
            Return Me.IsNull(Me.tableSettings.val1Column)
        End Function
        
        ''' <summary>
        ''' Writes DBNull to val1.
        ''' </summary>
        Public Sub Setval1Null()
            Me(Me.tableSettings.val1Column) = Global.System.Convert.DBNull
        End Sub
        
        ''' <summary>
        ''' True when val2 is DBNull.
        ''' </summary>
        Public Function Isval2Null() As Boolean
            Return Me.IsNull(Me.tableSettings.val2Column)
        End Function
        
        ''' <summary>
        ''' Writes DBNull to val2.
        ''' </summary>
        Public Sub Setval2Null()
            Me(Me.tableSettings.val2Column) = Global.System.Convert.DBNull
        End Sub
        
        ''' <summary>
        ''' True when val3 is DBNull.
        ''' </summary>
        Public Function Isval3Null() As Boolean
            Return Me.IsNull(Me.tableSettings.val3Column)
        End Function
        
        ''' <summary>
        ''' Writes DBNull to val3; each clear method touches only its own cell, so clearing a key
        ''' leaves its values in place.
        ''' </summary>
        Public Sub Setval3Null()
            Me(Me.tableSettings.val3Column) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Row event argument class
    '''</summary>
    Public Class SettingsRowChangeEvent
        Inherits Global.System.EventArgs
        
        ''' <summary>
        ''' Event argument for SettingsRow changes.
        ''' </summary>
        Private eventRow As SettingsRow
        
        Private eventAction As Global.System.Data.DataRowAction
        
        ''' <summary>
        ''' Stores row and action unchanged.
        ''' </summary>
        Public Sub New(ByVal row As SettingsRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        ''' <summary>
        ''' The stored row reference.
        ''' </summary>
        Public ReadOnly Property Row() As SettingsRow
            Get
                Return Me.eventRow
            End Get
        End Property
        
        ''' <summary>
        ''' The stored action.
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
    Partial Public Class MasterSpecies_LastModifiedRow
        Inherits Global.System.Data.DataRow
        
        ''' <summary>
        ''' Typed row over MasterSpecies_LastModified, which holds a single Date column with a
        ''' wrapped getter and an Is...Null and Set...Null pair.
        ''' </summary>
        Private tableMasterSpecies_LastModified As MasterSpecies_LastModifiedDataTable
        
        ''' <summary>
        ''' Table-only construction through DataRowBuilder.
        ''' </summary>
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            ' Base construction before the table is read.
            MyBase.New(rb)
            ' Throws InvalidCastException if the owning table is not a
            ' MasterSpecies_LastModifiedDataTable.
            Me.tableMasterSpecies_LastModified = CType(Me.Table,MasterSpecies_LastModifiedDataTable)
        End Sub
        
        ''' <summary>
        ''' Date cannot be Nothing, so an empty cell is reported only by StrongTypingException;
        ''' check Ismodify_dateNull before reading.
        ''' </summary>
        Public Property modify_date() As Date
            Get
                Try 
                    ' Unboxes the stored Date.
                    Return CType(Me(Me.tableMasterSpecies_LastModified.modify_dateColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'modify_date' in table 'MasterSpecies_LastModified' is DBNull.", e)
                End Try
            End Get
            Set
                ' Stores the date; after this, Ismodify_dateNull returns False.
                Me(Me.tableMasterSpecies_LastModified.modify_dateColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' True when modify_date is DBNull.
        ''' </summary>
        Public Function Ismodify_dateNull() As Boolean
            Return Me.IsNull(Me.tableMasterSpecies_LastModified.modify_dateColumn)
        End Function
        
        ''' <summary>
        ''' Writes DBNull to modify_date; the next read of the property throws
        ''' StrongTypingException.
        ''' </summary>
        Public Sub Setmodify_dateNull()
            Me(Me.tableMasterSpecies_LastModified.modify_dateColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Row event argument class
    '''</summary>
    Public Class MasterSpecies_LastModifiedRowChangeEvent
        Inherits Global.System.EventArgs
        
        ''' <summary>
        ''' Event argument for MasterSpecies_LastModifiedRow changes.
        ''' </summary>
        Private eventRow As MasterSpecies_LastModifiedRow
        
        Private eventAction As Global.System.Data.DataRowAction
        
        ''' <summary>
        ''' Stores row and action unchanged.
        ''' </summary>
        Public Sub New(ByVal row As MasterSpecies_LastModifiedRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        ''' <summary>
        ''' The stored row reference.
        ''' </summary>
        Public ReadOnly Property Row() As MasterSpecies_LastModifiedRow
            Get
                Return Me.eventRow
            End Get
        End Property
        
        ''' <summary>
        ''' The stored action.
        ''' </summary>
        Public ReadOnly Property Action() As Global.System.Data.DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class
End Class
End Namespace
