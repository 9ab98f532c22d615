Option Strict Off
Option Explicit On

Partial Public Class PELTALINExportImport
    Inherits Global.System.Data.DataSet
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    Partial Public Class RegistrationUnitRow
        Inherits Global.System.Data.DataRow
        
        ''' <summary>
        ''' Holds the owning table already cast to RegistrationUnitDataTable. It is set once in the
        ''' constructor, and every property below reads its column objects from here, so no property
        ''' has to cast Me.Table again on each access.
        ''' </summary>
        Private tableRegistrationUnit As RegistrationUnitDataTable
        
        ''' <summary>
        ''' A row can only be built from a DataRowBuilder, and only a DataTable supplies one.
        ''' Callers therefore get rows from the table's new-row call rather than from New, and
        ''' Friend keeps this constructor inside the assembly.
        ''' </summary>
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            ' CType throws InvalidCastException if the builder belongs to a table that is not a
            ' RegistrationUnitDataTable. A row of this class can therefore only live in that table
            ' type.
            Me.tableRegistrationUnit = CType(Me.Table,RegistrationUnitDataTable)
        End Sub
        
        ''' <summary>
        ''' The key column is read without a DBNull guard. An empty cell makes the unboxing CType
        ''' throw a plain InvalidCastException, not the StrongTypingException that the guarded
        ''' columns further down raise.
        ''' </summary>
        Public Property RegistrationUnit_GUID() As System.Guid
            Get
                Return CType(Me(Me.tableRegistrationUnit.RegistrationUnit_GUIDColumn),System.Guid)
            End Get
            Set
                ' The write goes through the row indexer, not a field. The table checks the boxed
                ' Guid against the column, raises its column-changing events and moves an
                ' Unchanged row to Modified, so the change is picked up by a later update.
                Me(Me.tableRegistrationUnit.RegistrationUnit_GUIDColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' The name is read unguarded as well: a DBNull name reaches the caller as the
        ''' InvalidCastException from the String conversion.
        ''' </summary>
        Public Property RegistrationUnit_Name() As String
            Get
                Return CType(Me(Me.tableRegistrationUnit.RegistrationUnit_NameColumn),String)
            End Get
            Set
                Me(Me.tableRegistrationUnit.RegistrationUnit_NameColumn) = value
            End Set
        End Property
        
        Public Property RegistrationUnit_Comment() As String
            Get
                ' The indexer returns DBNull.Value for an empty cell, and converting that to
                ' String throws InvalidCastException. The Catch below rethrows it as
                ' StrongTypingException, naming column and table and keeping the original as inner
                ' exception. Test IsRegistrationUnit_CommentNull first to avoid the throw.
                Try 
                    Return CType(Me(Me.tableRegistrationUnit.RegistrationUnit_CommentColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'RegistrationUnit_Comment' in table 'RegistrationUnit' is DBNull.", e)
                End Try
            End Get
            Set
                ' Any String is stored as given. To clear the column, write DBNull through the
                ' indexer; IsRegistrationUnit_CommentNull then reports it.
                Me(Me.tableRegistrationUnit.RegistrationUnit_CommentColumn) = value
            End Set
        End Property
        
        Public Property RegistrationUnit_UV1() As String
            Get
                ' UV1, UV2 and UV3 share this guarded read. A cell holding "A" returns "A", while
                ' a DBNull cell throws StrongTypingException with the message for
                ' 'RegistrationUnit_UV1'.
                Try 
                    Return CType(Me(Me.tableRegistrationUnit.RegistrationUnit_UV1Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'RegistrationUnit_UV1' in table 'RegistrationUnit' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRegistrationUnit.RegistrationUnit_UV1Column) = value
            End Set
        End Property
        
        Public Property RegistrationUnit_UV2() As String
            Get
                Try 
                    Return CType(Me(Me.tableRegistrationUnit.RegistrationUnit_UV2Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'RegistrationUnit_UV2' in table 'RegistrationUnit' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRegistrationUnit.RegistrationUnit_UV2Column) = value
            End Set
        End Property
        
        Public Property RegistrationUnit_UV3() As String
            Get
                Try 
                    Return CType(Me(Me.tableRegistrationUnit.RegistrationUnit_UV3Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'RegistrationUnit_UV3' in table 'RegistrationUnit' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRegistrationUnit.RegistrationUnit_UV3Column) = value
            End Set
        End Property
        
        ''' <summary>
        ''' True only when the cell holds DBNull. An empty string "" is a stored value, so for it
        ''' this returns False and the getter returns "".
        ''' </summary>
        Public Function IsRegistrationUnit_CommentNull() As Boolean
            Return Me.IsNull(Me.tableRegistrationUnit.RegistrationUnit_CommentColumn)
        End Function
        
        ''' <summary>
        ''' Null test that lets a caller read RegistrationUnit_UV1 without risking the
        ''' StrongTypingException.
        ''' </summary>
        Public Function IsRegistrationUnit_UV1Null() As Boolean
            Return Me.IsNull(Me.tableRegistrationUnit.RegistrationUnit_UV1Column)
        End Function
        
        Public Function IsRegistrationUnit_UV2Null() As Boolean
            Return Me.IsNull(Me.tableRegistrationUnit.RegistrationUnit_UV2Column)
        End Function
        
        Public Function IsRegistrationUnit_UV3Null() As Boolean
            Return Me.IsNull(Me.tableRegistrationUnit.RegistrationUnit_UV3Column)
        End Function
        
        ''' <summary>
        ''' Each child getter looks its relation up by name first. If the relation is missing, the
        ''' lookup yields Nothing and the method returns a zero-length array: New ProjectUnitRow(-1)
        ''' {} has upper bound -1 and Length 0. Callers can therefore loop over the result without a
        ''' Nothing check.
        ''' </summary>
        Public Function GetProjectUnitRows() As ProjectUnitRow()
            If (Me.Table.ChildRelations("RegistrationUnit_ProjectUnit_FK") Is Nothing) Then
                Return New ProjectUnitRow(-1) {}
            Else
                ' GetChildRows returns the rows of the relation's child table whose foreign key
                ' matches this row's key. The CType to ProjectUnitRow() succeeds only if the
                ' returned array's element type is ProjectUnitRow; otherwise it throws
                ' InvalidCastException.
                Return CType(MyBase.GetChildRows(Me.Table.ChildRelations("RegistrationUnit_ProjectUnit_FK")),ProjectUnitRow())
            End If
        End Function
        
        ''' <summary>
        ''' Same pattern over RegistrationUnit_LocalSpecies_FK. A registration unit with no local
        ''' species gets an empty array, not Nothing.
        ''' </summary>
        Public Function GetLocalSpeciesRows() As LocalSpeciesRow()
            If (Me.Table.ChildRelations("RegistrationUnit_LocalSpecies_FK") Is Nothing) Then
                Return New LocalSpeciesRow(-1) {}
            Else
                Return CType(MyBase.GetChildRows(Me.Table.ChildRelations("RegistrationUnit_LocalSpecies_FK")),LocalSpeciesRow())
            End If
        End Function
        
        ''' <summary>
        ''' Candidate plots reached directly from the registration unit.
        ''' ProjectUnitRow.GetCandidatePlotRows reaches the same child table through a second
        ''' relation, ProjectUnit_CandidatePlot_FK.
        ''' </summary>
        Public Function GetCandidatePlotRows() As CandidatePlotRow()
            If (Me.Table.ChildRelations("RegistrationUnit_CandidatePlot_FK") Is Nothing) Then
                Return New CandidatePlotRow(-1) {}
            Else
                Return CType(MyBase.GetChildRows(Me.Table.ChildRelations("RegistrationUnit_CandidatePlot_FK")),CandidatePlotRow())
            End If
        End Function
    End Class
    
    '''<summary>
    '''Row event argument class
    '''</summary>
    Public Class RegistrationUnitRowChangeEvent
        Inherits Global.System.EventArgs
        
        ''' <summary>
        ''' The row the event reports. It is set only in the constructor and exposed read-only, so
        ''' every handler sees the row the raiser passed.
        ''' </summary>
        Private eventRow As RegistrationUnitRow
        
        ''' <summary>
        ''' What happened to the row, as a DataRowAction value such as Add, Change or Delete, chosen
        ''' by whoever raises the event.
        ''' </summary>
        Private eventAction As Global.System.Data.DataRowAction
        
        ''' <summary>
        ''' Stores both arguments unchecked: a Nothing row is kept as Nothing, and the action is not
        ''' validated against the row's state.
        ''' </summary>
        Public Sub New(ByVal row As RegistrationUnitRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        ''' <summary>
        ''' Typed access to the reported row, so handlers need no cast from DataRow.
        ''' </summary>
        Public ReadOnly Property Row() As RegistrationUnitRow
            Get
                Return Me.eventRow
            End Get
        End Property
        
        ''' <summary>
        ''' Lets a handler branch on the kind of change, for example skipping the work when the
        ''' action is Rollback.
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
        ''' Cached ProjectUnitDataTable. It is cast once per row so the many column accessors below
        ''' need no repeated CType on Me.Table.
        ''' </summary>
        Private tableProjectUnit As ProjectUnitDataTable
        
        ''' <summary>
        ''' Built only through a DataRowBuilder handed out by the table, never by outside code.
        ''' </summary>
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            ' Fails with InvalidCastException if the builder's table is not a
            ' ProjectUnitDataTable.
            Me.tableProjectUnit = CType(Me.Table,ProjectUnitDataTable)
        End Sub
        
        ''' <summary>
        ''' Unguarded key read: a DBNull cell throws a plain InvalidCastException when the value is
        ''' unboxed to Guid.
        ''' </summary>
        Public Property ProjectUnit_GUID() As System.Guid
            Get
                Return CType(Me(Me.tableProjectUnit.ProjectUnit_GUIDColumn),System.Guid)
            End Get
            Set
                Me(Me.tableProjectUnit.ProjectUnit_GUIDColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' The registration-unit key held by this row, read without a null guard, so a missing
        ''' value surfaces as InvalidCastException.
        ''' </summary>
        Public Property ProjectUnit_RegistrationUnitGUID() As System.Guid
            Get
                Return CType(Me(Me.tableProjectUnit.ProjectUnit_RegistrationUnitGUIDColumn),System.Guid)
            End Get
            Set
                Me(Me.tableProjectUnit.ProjectUnit_RegistrationUnitGUIDColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' Unguarded String read. A DBNull name throws InvalidCastException from the conversion
        ''' instead of the StrongTypingException the guarded columns give.
        ''' </summary>
        Public Property ProjectUnit_Name() As String
            Get
                Return CType(Me(Me.tableProjectUnit.ProjectUnit_NameColumn),String)
            End Get
            Set
                Me(Me.tableProjectUnit.ProjectUnit_NameColumn) = value
            End Set
        End Property
        
        Public Property ProjectUnit_Agency() As String
            Get
                Try 
                    ' Guarded read: DBNull in the agency cell turns into StrongTypingException
                    ' naming 'ProjectUnit_Agency' in 'ProjectUnit'.
                    Return CType(Me(Me.tableProjectUnit.ProjectUnit_AgencyColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ProjectUnit_Agency' in table 'ProjectUnit' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableProjectUnit.ProjectUnit_AgencyColumn) = value
            End Set
        End Property
        
        Public Property ProjectUnit_Area() As Double
            Get
                Try 
                    ' The Double conversion fails on DBNull and the Catch rewraps the failure. A
                    ' stored 12.5 returns 12.5; an empty cell throws StrongTypingException.
                    Return CType(Me(Me.tableProjectUnit.ProjectUnit_AreaColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ProjectUnit_Area' in table 'ProjectUnit' is DBNull.", e)
                End Try
            End Get
            Set
                ' The boxed Double is handed to the column, which raises its change events and
                ' marks the row Modified.
                Me(Me.tableProjectUnit.ProjectUnit_AreaColumn) = value
            End Set
        End Property
        
        Public Property ProjectUnit_DateIn() As Date
            Get
                Try 
                    ' Date read guarded the same way. Use IsProjectUnit_DateInNull before reading
                    ' a date that may be empty.
                    Return CType(Me(Me.tableProjectUnit.ProjectUnit_DateInColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ProjectUnit_DateIn' in table 'ProjectUnit' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableProjectUnit.ProjectUnit_DateInColumn) = value
            End Set
        End Property
        
        Public Property ProjectUnit_DateOut() As Date
            Get
                Try 
                    ' No null test for DateOut appears in this class, so this guarded getter is
                    ' the place where an empty DateOut shows up, as a StrongTypingException.
                    Return CType(Me(Me.tableProjectUnit.ProjectUnit_DateOutColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ProjectUnit_DateOut' in table 'ProjectUnit' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableProjectUnit.ProjectUnit_DateOutColumn) = value
            End Set
        End Property
        
        Public Property ProjectUnit_Grid() As String
            Get
                Try 
                    ' Grid text, read through the same DBNull-to-StrongTypingException guard.
                    Return CType(Me(Me.tableProjectUnit.ProjectUnit_GridColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ProjectUnit_Grid' in table 'ProjectUnit' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableProjectUnit.ProjectUnit_GridColumn) = value
            End Set
        End Property
        
        Public Property ProjectUnit_Objective() As String
            Get
                Try 
                    ' Guarded read; IsProjectUnit_ObjectiveNull tells beforehand whether it would
                    ' throw.
                    Return CType(Me(Me.tableProjectUnit.ProjectUnit_ObjectiveColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ProjectUnit_Objective' in table 'ProjectUnit' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableProjectUnit.ProjectUnit_ObjectiveColumn) = value
            End Set
        End Property
        
        Public Property ProjectUnit_Description() As String
            Get
                Try 
                    ' Guarded read of the description; IsProjectUnit_DescriptionNull is its null
                    ' test.
                    Return CType(Me(Me.tableProjectUnit.ProjectUnit_DescriptionColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ProjectUnit_Description' in table 'ProjectUnit' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableProjectUnit.ProjectUnit_DescriptionColumn) = value
            End Set
        End Property
        
        Public Property ProjectUnit_CreateCode() As String
            Get
                Try 
                    ' Guarded read of CreateCode; IsProjectUnit_CreateCodeNull tests the same
                    ' cell.
                    Return CType(Me(Me.tableProjectUnit.ProjectUnit_CreateCodeColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ProjectUnit_CreateCode' in table 'ProjectUnit' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableProjectUnit.ProjectUnit_CreateCodeColumn) = value
            End Set
        End Property
        
        Public Property ProjectUnit_Comment() As String
            Get
                Try 
                    ' Guarded read of the comment text; pair it with IsProjectUnit_CommentNull.
                    Return CType(Me(Me.tableProjectUnit.ProjectUnit_CommentColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ProjectUnit_Comment' in table 'ProjectUnit' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableProjectUnit.ProjectUnit_CommentColumn) = value
            End Set
        End Property
        
        Public Property ProjectUnit_UV1() As String
            Get
                Try 
                    ' UV1 to UV3 use the same guarded read, each naming its own column in the
                    ' exception message.
                    Return CType(Me(Me.tableProjectUnit.ProjectUnit_UV1Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ProjectUnit_UV1' in table 'ProjectUnit' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableProjectUnit.ProjectUnit_UV1Column) = value
            End Set
        End Property
        
        Public Property ProjectUnit_UV2() As String
            Get
                Try 
                    Return CType(Me(Me.tableProjectUnit.ProjectUnit_UV2Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ProjectUnit_UV2' in table 'ProjectUnit' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableProjectUnit.ProjectUnit_UV2Column) = value
            End Set
        End Property
        
        Public Property ProjectUnit_UV3() As String
            Get
                Try 
                    Return CType(Me(Me.tableProjectUnit.ProjectUnit_UV3Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ProjectUnit_UV3' in table 'ProjectUnit' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableProjectUnit.ProjectUnit_UV3Column) = value
            End Set
        End Property
        
        Public Property ProjectUnit_Original_GUID() As System.Guid
            Get
                Try 
                    ' A second Guid beside ProjectUnit_GUID. Unlike the key, it is read under the
                    ' guard, so an empty cell gives StrongTypingException rather than a raw cast
                    ' failure.
                    Return CType(Me(Me.tableProjectUnit.ProjectUnit_Original_GUIDColumn),System.Guid)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ProjectUnit_Original_GUID' in table 'ProjectUnit' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableProjectUnit.ProjectUnit_Original_GUIDColumn) = value
            End Set
        End Property
        
        Public Property ProjectUnit_AreaUnits() As String
            Get
                Try 
                    ' Area units are kept as text apart from the Double area value, and are read
                    ' under the same guard.
                    Return CType(Me(Me.tableProjectUnit.ProjectUnit_AreaUnitsColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ProjectUnit_AreaUnits' in table 'ProjectUnit' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableProjectUnit.ProjectUnit_AreaUnitsColumn) = value
            End Set
        End Property
        
        Public Property ProjectUnit_CreatedBy() As String
            Get
                Try 
                    ' The created and modified columns below hold who and when as String and Date.
                    ' Each is guarded, so reading one that was never filled throws
                    ' StrongTypingException.
                    Return CType(Me(Me.tableProjectUnit.ProjectUnit_CreatedByColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ProjectUnit_CreatedBy' in table 'ProjectUnit' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableProjectUnit.ProjectUnit_CreatedByColumn) = value
            End Set
        End Property
        
        Public Property ProjectUnit_CreatedDate() As Date
            Get
                Try 
                    ' Unboxing to Date fails on DBNull, and the Catch reports it with this
                    ' column's name.
                    Return CType(Me(Me.tableProjectUnit.ProjectUnit_CreatedDateColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ProjectUnit_CreatedDate' in table 'ProjectUnit' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableProjectUnit.ProjectUnit_CreatedDateColumn) = value
            End Set
        End Property
        
        Public Property ProjectUnit_ModifiedBy() As String
            Get
                Try 
                    Return CType(Me(Me.tableProjectUnit.ProjectUnit_ModifiedByColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ProjectUnit_ModifiedBy' in table 'ProjectUnit' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableProjectUnit.ProjectUnit_ModifiedByColumn) = value
            End Set
        End Property
        
        Public Property ProjectUnit_ModifiedDate() As Date
            Get
                Try 
                    ' Guarded read of the last modification time, which throws when the column is
                    ' still empty.
                    Return CType(Me(Me.tableProjectUnit.ProjectUnit_ModifiedDateColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ProjectUnit_ModifiedDate' in table 'ProjectUnit' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableProjectUnit.ProjectUnit_ModifiedDateColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' Navigates to the parent registration unit through RegistrationUnit_ProjectUnit_FK.
        ''' GetParentRow returns the parent whose key matches this row's foreign key, or Nothing
        ''' when none does.
        ''' </summary>
        Public Property RegistrationUnitRow() As RegistrationUnitRow
            Get
                Return CType(Me.GetParentRow(Me.Table.ParentRelations("RegistrationUnit_ProjectUnit_FK")),RegistrationUnitRow)
            End Get
            Set
                ' SetParentRow copies the parent's key values into this row's foreign-key columns,
                ' so the link is stored in this row's data. Passing Nothing clears those columns
                ' to DBNull.
                Me.SetParentRow(value, Me.Table.ParentRelations("RegistrationUnit_ProjectUnit_FK"))
            End Set
        End Property
        
        ''' <summary>
        ''' True when DateIn holds DBNull, which is exactly the case in which ProjectUnit_DateIn
        ''' throws.
        ''' </summary>
        Public Function IsProjectUnit_DateInNull() As Boolean
            Return Me.IsNull(Me.tableProjectUnit.ProjectUnit_DateInColumn)
        End Function
        
        ''' <summary>
        ''' Writes Convert.DBNull, which is DBNull.Value. Afterwards IsProjectUnit_DateInNull
        ''' returns True and reading ProjectUnit_DateIn throws StrongTypingException; the row
        ''' becomes Modified like with any other write.
        ''' </summary>
        Public Sub SetProjectUnit_DateInNull()
            Me(Me.tableProjectUnit.ProjectUnit_DateInColumn) = Global.System.Convert.DBNull
        End Sub
        
        ''' <summary>
        ''' Null test matching the guarded ProjectUnit_Objective getter.
        ''' </summary>
        Public Function IsProjectUnit_ObjectiveNull() As Boolean
            Return Me.IsNull(Me.tableProjectUnit.ProjectUnit_ObjectiveColumn)
        End Function
        
        Public Function IsProjectUnit_DescriptionNull() As Boolean
            Return Me.IsNull(Me.tableProjectUnit.ProjectUnit_DescriptionColumn)
        End Function
        
        ''' <summary>
        ''' Null test for CreateCode; an empty string counts as a value, not as null.
        ''' </summary>
        Public Function IsProjectUnit_CreateCodeNull() As Boolean
            Return Me.IsNull(Me.tableProjectUnit.ProjectUnit_CreateCodeColumn)
        End Function
        
        Public Function IsProjectUnit_CommentNull() As Boolean
            Return Me.IsNull(Me.tableProjectUnit.ProjectUnit_CommentColumn)
        End Function
        
        ''' <summary>
        ''' Returns an empty array when ProjectUnit_CandidatePlot_FK is absent. Otherwise it returns
        ''' the candidate plots keyed to this project unit.
        ''' </summary>
        Public Function GetCandidatePlotRows() As CandidatePlotRow()
            If (Me.Table.ChildRelations("ProjectUnit_CandidatePlot_FK") Is Nothing) Then
                Return New CandidatePlotRow(-1) {}
            Else
                Return CType(MyBase.GetChildRows(Me.Table.ChildRelations("ProjectUnit_CandidatePlot_FK")),CandidatePlotRow())
            End If
        End Function
        
        ''' <summary>
        ''' Rows of the MM_ProjectUnit_MacroPlot table linked to this project unit.
        ''' MacroPlotRow.GetMM_ProjectUnit_MacroPlotRows walks the same table from the other side.
        ''' </summary>
        Public Function GetMM_ProjectUnit_MacroPlotRows() As MM_ProjectUnit_MacroPlotRow()
            If (Me.Table.ChildRelations("ProjectUnit_MM_ProjectUnit_MacroPlot_FK") Is Nothing) Then
                Return New MM_ProjectUnit_MacroPlotRow(-1) {}
            Else
                Return CType(MyBase.GetChildRows(Me.Table.ChildRelations("ProjectUnit_MM_ProjectUnit_MacroPlot_FK")),MM_ProjectUnit_MacroPlotRow())
            End If
        End Function
        
        ''' <summary>
        ''' MetaData child rows through ProjectUnit_MetaData_FK, with an empty array when that
        ''' relation is missing.
        ''' </summary>
        Public Function GetMetaDataRows() As MetaDataRow()
            If (Me.Table.ChildRelations("ProjectUnit_MetaData_FK") Is Nothing) Then
                Return New MetaDataRow(-1) {}
            Else
                Return CType(MyBase.GetChildRows(Me.Table.ChildRelations("ProjectUnit_MetaData_FK")),MetaDataRow())
            End If
        End Function
        
        ''' <summary>
        ''' Monitoring-status rows owned by this project unit; each of them can in turn list its
        ''' MM_MonitoringStatus_SampleEvent links.
        ''' </summary>
        Public Function GetMonitoringStatusRows() As MonitoringStatusRow()
            If (Me.Table.ChildRelations("ProjectUnit_MonitoringStatus_FK") Is Nothing) Then
                Return New MonitoringStatusRow(-1) {}
            Else
                Return CType(MyBase.GetChildRows(Me.Table.ChildRelations("ProjectUnit_MonitoringStatus_FK")),MonitoringStatusRow())
            End If
        End Function
    End Class
    
    '''<summary>
    '''Row event argument class
    '''</summary>
    Public Class ProjectUnitRowChangeEvent
        Inherits Global.System.EventArgs
        
        ''' <summary>
        ''' Reported row, fixed at construction and read-only afterwards.
        ''' </summary>
        Private eventRow As ProjectUnitRow
        
        Private eventAction As Global.System.Data.DataRowAction
        
        ''' <summary>
        ''' Keeps the row and action exactly as given; no check is made that the action fits the
        ''' row.
        ''' </summary>
        Public Sub New(ByVal row As ProjectUnitRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        ''' <summary>
        ''' Typed row for handlers of project-unit change events.
        ''' </summary>
        Public ReadOnly Property Row() As ProjectUnitRow
            Get
                Return Me.eventRow
            End Get
        End Property
        
        ''' <summary>
        ''' The DataRowAction passed by the raiser.
        ''' </summary>
        Public ReadOnly Property Action() As Global.System.Data.DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class
    
    Partial Public Class LocalSpeciesRow
        
        ''' <summary>
        ''' Builds the row from the table's builder and caches the table, cast to
        ''' LocalSpeciesDataTable, in tableLocalSpecies for the accessors below.
        ''' </summary>
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            ' The cast throws InvalidCastException when the builder comes from another table type.
            Me.tableLocalSpecies = CType(Me.Table,LocalSpeciesDataTable)
        End Sub
        
        Public Property LocalSpecies_GUID() As System.Guid
            Get
                ' Key read without a guard; DBNull here ends in a plain InvalidCastException.
                Return CType(Me(Me.tableLocalSpecies.LocalSpecies_GUIDColumn),System.Guid)
            End Get
            Set
                Me(Me.tableLocalSpecies.LocalSpecies_GUIDColumn) = value
            End Set
        End Property
        
        Public Property LocalSpecies_RegistrationUnitGUID() As System.Guid
            Get
                ' Registration-unit key of this species row, unguarded like the primary key.
                Return CType(Me(Me.tableLocalSpecies.LocalSpecies_RegistrationUnitGUIDColumn),System.Guid)
            End Get
            Set
                Me(Me.tableLocalSpecies.LocalSpecies_RegistrationUnitGUIDColumn) = value
            End Set
        End Property
        
        Public Property LocalSpecies_MasterSpeciesGUID() As System.Guid
            Get
                Try 
                    ' Nullable Guid. A DBNull cell becomes StrongTypingException, and
                    ' IsLocalSpecies_MasterSpeciesGUIDNull plus
                    ' SetLocalSpecies_MasterSpeciesGUIDNull test and clear it.
                    Return CType(Me(Me.tableLocalSpecies.LocalSpecies_MasterSpeciesGUIDColumn),System.Guid)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'LocalSpecies_MasterSpeciesGUID' in table 'LocalSpecies' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableLocalSpecies.LocalSpecies_MasterSpeciesGUIDColumn) = value
            End Set
        End Property
        
        Public Property LocalSpecies_AuxSpeciesGUID() As System.Guid
            Get
                Try 
                    ' Nullable Guid guarded the same way, with its own null test and null setter
                    ' further down.
                    Return CType(Me(Me.tableLocalSpecies.LocalSpecies_AuxSpeciesGUIDColumn),System.Guid)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'LocalSpecies_AuxSpeciesGUID' in table 'LocalSpecies' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableLocalSpecies.LocalSpecies_AuxSpeciesGUIDColumn) = value
            End Set
        End Property
        
        Public Property LocalSpecies_Symbol() As String
            Get
                Try 
                    ' Guarded read of the symbol; IsLocalSpecies_SymbolNull tests it first.
                    Return CType(Me(Me.tableLocalSpecies.LocalSpecies_SymbolColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'LocalSpecies_Symbol' in table 'LocalSpecies' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableLocalSpecies.LocalSpecies_SymbolColumn) = value
            End Set
        End Property
        
        Public Property LocalSpecies_Description() As String
            Get
                Try 
                    ' Guarded read of the description text.
                    Return CType(Me(Me.tableLocalSpecies.LocalSpecies_DescriptionColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'LocalSpecies_Description' in table 'LocalSpecies' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableLocalSpecies.LocalSpecies_DescriptionColumn) = value
            End Set
        End Property
        
        Public Property LocalSpecies_PreferedLifeForm_GUID() As System.Guid
            Get
                Try 
                    ' Guarded Guid read; IsLocalSpecies_PreferedLifeForm_GUIDNull is the matching
                    ' test.
                    Return CType(Me(Me.tableLocalSpecies.LocalSpecies_PreferedLifeForm_GUIDColumn),System.Guid)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'LocalSpecies_PreferedLifeForm_GUID' in table 'LocalSpecies' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableLocalSpecies.LocalSpecies_PreferedLifeForm_GUIDColumn) = value
            End Set
        End Property
        
        Public Property LocalSpecies_CommonName() As String
            Get
                Try 
                    ' Guarded read; null test is IsLocalSpecies_CommonNameNull.
                    Return CType(Me(Me.tableLocalSpecies.LocalSpecies_CommonNameColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'LocalSpecies_CommonName' in table 'LocalSpecies' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableLocalSpecies.LocalSpecies_CommonNameColumn) = value
            End Set
        End Property
        
        Public Property LocalSpecies_LifeCycle() As String
            Get
                Try 
                    ' Life-cycle text, guarded; IsLocalSpecies_LifeCycleNull tests it.
                    Return CType(Me(Me.tableLocalSpecies.LocalSpecies_LifeCycleColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'LocalSpecies_LifeCycle' in table 'LocalSpecies' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableLocalSpecies.LocalSpecies_LifeCycleColumn) = value
            End Set
        End Property
        
        Public Property LocalSpecies_UserAdded() As Boolean
            Get
                ' The Boolean flags from here to Retired have no guard. A DBNull flag throws
                ' InvalidCastException from the Boolean conversion rather than
                ' StrongTypingException.
                Return CType(Me(Me.tableLocalSpecies.LocalSpecies_UserAddedColumn),Boolean)
            End Get
            Set
                ' The value is boxed to the column like any other write and marks the row Modified
                ' when it was Unchanged.
                Me(Me.tableLocalSpecies.LocalSpecies_UserAddedColumn) = value
            End Set
        End Property
        
        Public Property LocalSpecies_Nativity() As Boolean
            Get
                ' Unguarded Boolean read, like UserAdded.
                Return CType(Me(Me.tableLocalSpecies.LocalSpecies_NativityColumn),Boolean)
            End Get
            Set
                Me(Me.tableLocalSpecies.LocalSpecies_NativityColumn) = value
            End Set
        End Property
        
        Public Property LocalSpecies_Invasive() As Boolean
            Get
                ' Unguarded Boolean read.
                Return CType(Me(Me.tableLocalSpecies.LocalSpecies_InvasiveColumn),Boolean)
            End Get
            Set
                Me(Me.tableLocalSpecies.LocalSpecies_InvasiveColumn) = value
            End Set
        End Property
        
        Public Property LocalSpecies_Cultural() As Boolean
            Get
                ' Unguarded Boolean read.
                Return CType(Me(Me.tableLocalSpecies.LocalSpecies_CulturalColumn),Boolean)
            End Get
            Set
                Me(Me.tableLocalSpecies.LocalSpecies_CulturalColumn) = value
            End Set
        End Property
        
        Public Property LocalSpecies_Concern() As Boolean
            Get
                ' Unguarded Boolean read.
                Return CType(Me(Me.tableLocalSpecies.LocalSpecies_ConcernColumn),Boolean)
            End Get
            Set
                Me(Me.tableLocalSpecies.LocalSpecies_ConcernColumn) = value
            End Set
        End Property
        
        Public Property LocalSpecies_Retired() As Boolean
            Get
                ' Unguarded Boolean read; writing True or False goes through the indexer like
                ' every other setter.
                Return CType(Me(Me.tableLocalSpecies.LocalSpecies_RetiredColumn),Boolean)
            End Get
            Set
                Me(Me.tableLocalSpecies.LocalSpecies_RetiredColumn) = value
            End Set
        End Property
        
        Public Property LocalSpecies_Comment() As String
            Get
                Try 
                    ' Guarded comment read; IsLocalSpecies_CommentNull tests it.
                    Return CType(Me(Me.tableLocalSpecies.LocalSpecies_CommentColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'LocalSpecies_Comment' in table 'LocalSpecies' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableLocalSpecies.LocalSpecies_CommentColumn) = value
            End Set
        End Property
        
        Public Property LocalSpecies_UV1() As String
            Get
                Try 
                    ' UV1 to UV3 repeat the guarded String read, each naming its own column on
                    ' failure.
                    Return CType(Me(Me.tableLocalSpecies.LocalSpecies_UV1Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'LocalSpecies_UV1' in table 'LocalSpecies' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableLocalSpecies.LocalSpecies_UV1Column) = value
            End Set
        End Property
        
        Public Property LocalSpecies_UV2() As String
            Get
                Try 
                    Return CType(Me(Me.tableLocalSpecies.LocalSpecies_UV2Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'LocalSpecies_UV2' in table 'LocalSpecies' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableLocalSpecies.LocalSpecies_UV2Column) = value
            End Set
        End Property
        
        Public Property LocalSpecies_UV3() As String
            Get
                Try 
                    Return CType(Me(Me.tableLocalSpecies.LocalSpecies_UV3Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'LocalSpecies_UV3' in table 'LocalSpecies' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableLocalSpecies.LocalSpecies_UV3Column) = value
            End Set
        End Property
        
        Public Property RegistrationUnitRow() As RegistrationUnitRow
            Get
                ' Parent registration unit found through RegistrationUnit_LocalSpecies_FK, or
                ' Nothing when no row in that table has the matching key.
                Return CType(Me.GetParentRow(Me.Table.ParentRelations("RegistrationUnit_LocalSpecies_FK")),RegistrationUnitRow)
            End Get
            Set
                ' Copies the given unit's key into this row's foreign-key columns; Nothing clears
                ' them to DBNull.
                Me.SetParentRow(value, Me.Table.ParentRelations("RegistrationUnit_LocalSpecies_FK"))
            End Set
        End Property
        
        Public Property AuxSpeciesRow() As AuxSpeciesRow
            Get
                ' Parent AuxSpecies row via AuxSpecies_LocalSpecies_FK. It is Nothing when the
                ' linking value is DBNull or matches no AuxSpecies row.
                Return CType(Me.GetParentRow(Me.Table.ParentRelations("AuxSpecies_LocalSpecies_FK")),AuxSpeciesRow)
            End Get
            Set
                ' Setting it rewrites the foreign-key columns of AuxSpecies_LocalSpecies_FK in
                ' this row.
                Me.SetParentRow(value, Me.Table.ParentRelations("AuxSpecies_LocalSpecies_FK"))
            End Set
        End Property
        
        Public Property MasterSpeciesRow() As MasterSpeciesRow
            Get
                ' Parent MasterSpecies row via MasterSpecies_LocalSpecies_FK, or Nothing when
                ' there is no match.
                Return CType(Me.GetParentRow(Me.Table.ParentRelations("MasterSpecies_LocalSpecies_FK")),MasterSpeciesRow)
            End Get
            Set
                Me.SetParentRow(value, Me.Table.ParentRelations("MasterSpecies_LocalSpecies_FK"))
            End Set
        End Property
        
        Public Property LU_LifeFormRow() As LU_LifeFormRow
            Get
                ' Life-form parent through LU_LifeForm_LocalSpecies_FK.
                ' LU_LifeFormRow.GetLocalSpeciesRows walks the same relation downward.
                Return CType(Me.GetParentRow(Me.Table.ParentRelations("LU_LifeForm_LocalSpecies_FK")),LU_LifeFormRow)
            End Get
            Set
                Me.SetParentRow(value, Me.Table.ParentRelations("LU_LifeForm_LocalSpecies_FK"))
            End Set
        End Property
        
        ''' <summary>
        ''' True when the master-species Guid is DBNull. Reading LocalSpecies_MasterSpeciesGUID then
        ''' throws, and MasterSpeciesRow is likely to be Nothing.
        ''' </summary>
        Public Function IsLocalSpecies_MasterSpeciesGUIDNull() As Boolean
            Return Me.IsNull(Me.tableLocalSpecies.LocalSpecies_MasterSpeciesGUIDColumn)
        End Function
        
        ''' <summary>
        ''' Clears the master-species link by writing DBNull.Value into its column; the row is then
        ''' Modified.
        ''' </summary>
        Public Sub SetLocalSpecies_MasterSpeciesGUIDNull()
            Me(Me.tableLocalSpecies.LocalSpecies_MasterSpeciesGUIDColumn) = Global.System.Convert.DBNull
        End Sub
        
        ''' <summary>
        ''' Null test for the aux-species Guid.
        ''' </summary>
        Public Function IsLocalSpecies_AuxSpeciesGUIDNull() As Boolean
            Return Me.IsNull(Me.tableLocalSpecies.LocalSpecies_AuxSpeciesGUIDColumn)
        End Function
        
        ''' <summary>
        ''' Writes DBNull into the aux-species Guid, after which LocalSpecies_AuxSpeciesGUID throws
        ''' StrongTypingException.
        ''' </summary>
        Public Sub SetLocalSpecies_AuxSpeciesGUIDNull()
            Me(Me.tableLocalSpecies.LocalSpecies_AuxSpeciesGUIDColumn) = Global.System.Convert.DBNull
        End Sub
        
        Public Function IsLocalSpecies_SymbolNull() As Boolean
            Return Me.IsNull(Me.tableLocalSpecies.LocalSpecies_SymbolColumn)
        End Function
        
        Public Function IsLocalSpecies_DescriptionNull() As Boolean
            Return Me.IsNull(Me.tableLocalSpecies.LocalSpecies_DescriptionColumn)
        End Function
        
        ''' <summary>
        ''' Null test for the preferred life-form Guid.
        ''' </summary>
        Public Function IsLocalSpecies_PreferedLifeForm_GUIDNull() As Boolean
            Return Me.IsNull(Me.tableLocalSpecies.LocalSpecies_PreferedLifeForm_GUIDColumn)
        End Function
        
        Public Function IsLocalSpecies_CommonNameNull() As Boolean
            Return Me.IsNull(Me.tableLocalSpecies.LocalSpecies_CommonNameColumn)
        End Function
        
        Public Function IsLocalSpecies_LifeCycleNull() As Boolean
            Return Me.IsNull(Me.tableLocalSpecies.LocalSpecies_LifeCycleColumn)
        End Function
        
        ''' <summary>
        ''' Null test for the comment column.
        ''' </summary>
        Public Function IsLocalSpecies_CommentNull() As Boolean
            Return Me.IsNull(Me.tableLocalSpecies.LocalSpecies_CommentColumn)
        End Function
    End Class
    
    '''<summary>
    '''Row event argument class
    '''</summary>
    Public Class LocalSpeciesRowChangeEvent
        Inherits Global.System.EventArgs
        
        Private eventRow As LocalSpeciesRow
        
        Private eventAction As Global.System.Data.DataRowAction
        
        Public Sub New(ByVal row As LocalSpeciesRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        Public ReadOnly Property Row() As LocalSpeciesRow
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
    '''Row event argument class
    '''</summary>
    Public Class AuxSpeciesRowChangeEvent
        Inherits Global.System.EventArgs
        
        Private eventRow As AuxSpeciesRow
        
        Private eventAction As Global.System.Data.DataRowAction
        
        Public Sub New(ByVal row As AuxSpeciesRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        Public ReadOnly Property Row() As AuxSpeciesRow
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
    
    Partial Public Class MasterSpeciesRow
        
        Public Property MasterSpecies_LifeCycle() As String
            Get
                Try 
                    ' Guarded read of the master species' life cycle; DBNull becomes
                    ' StrongTypingException naming 'MasterSpecies_LifeCycle'.
                    Return CType(Me(Me.tableMasterSpecies.MasterSpecies_LifeCycleColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'MasterSpecies_LifeCycle' in table 'MasterSpecies' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableMasterSpecies.MasterSpecies_LifeCycleColumn) = value
            End Set
        End Property
        
        Public Property MasterSpecies_Preferredname() As Boolean
            Get
                ' Unguarded Boolean: DBNull throws InvalidCastException directly.
                Return CType(Me(Me.tableMasterSpecies.MasterSpecies_PreferrednameColumn),Boolean)
            End Get
            Set
                Me(Me.tableMasterSpecies.MasterSpecies_PreferrednameColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' True when the SymbolKey cell is DBNull.
        ''' </summary>
        Public Function IsMasterSpecies_SymbolKeyNull() As Boolean
            Return Me.IsNull(Me.tableMasterSpecies.MasterSpecies_SymbolKeyColumn)
        End Function
        
        ''' <summary>
        ''' Writes DBNull into SymbolKey. Each Set...Null method here pairs with the Is...Null
        ''' method just above it.
        ''' </summary>
        Public Sub SetMasterSpecies_SymbolKeyNull()
            Me(Me.tableMasterSpecies.MasterSpecies_SymbolKeyColumn) = Global.System.Convert.DBNull
        End Sub
        
        ''' <summary>
        ''' Null test for the synonym's SymbolKey.
        ''' </summary>
        Public Function IsMasterSpecies_Synonym_SymbolKeyNull() As Boolean
            Return Me.IsNull(Me.tableMasterSpecies.MasterSpecies_Synonym_SymbolKeyColumn)
        End Function
        
        ''' <summary>
        ''' Clears the synonym SymbolKey to DBNull.
        ''' </summary>
        Public Sub SetMasterSpecies_Synonym_SymbolKeyNull()
            Me(Me.tableMasterSpecies.MasterSpecies_Synonym_SymbolKeyColumn) = Global.System.Convert.DBNull
        End Sub
        
        ''' <summary>
        ''' Null test for the symbol.
        ''' </summary>
        Public Function IsMasterSpecies_SymbolNull() As Boolean
            Return Me.IsNull(Me.tableMasterSpecies.MasterSpecies_SymbolColumn)
        End Function
        
        ''' <summary>
        ''' Clears the symbol to DBNull.
        ''' </summary>
        Public Sub SetMasterSpecies_SymbolNull()
            Me(Me.tableMasterSpecies.MasterSpecies_SymbolColumn) = Global.System.Convert.DBNull
        End Sub
        
        ''' <summary>
        ''' Null test for the default life-form Guid.
        ''' </summary>
        Public Function IsMasterSpecies_DefaultLifeFormGUIDNull() As Boolean
            Return Me.IsNull(Me.tableMasterSpecies.MasterSpecies_DefaultLifeFormGUIDColumn)
        End Function
        
        ''' <summary>
        ''' Clears the default life-form Guid to DBNull.
        ''' </summary>
        Public Sub SetMasterSpecies_DefaultLifeFormGUIDNull()
            Me(Me.tableMasterSpecies.MasterSpecies_DefaultLifeFormGUIDColumn) = Global.System.Convert.DBNull
        End Sub
        
        ''' <summary>
        ''' Null test for the scientific name.
        ''' </summary>
        Public Function IsMasterSpecies_ScientificNameNull() As Boolean
            Return Me.IsNull(Me.tableMasterSpecies.MasterSpecies_ScientificNameColumn)
        End Function
        
        ''' <summary>
        ''' Clears the scientific name to DBNull.
        ''' </summary>
        Public Sub SetMasterSpecies_ScientificNameNull()
            Me(Me.tableMasterSpecies.MasterSpecies_ScientificNameColumn) = Global.System.Convert.DBNull
        End Sub
        
        ''' <summary>
        ''' Null test for the common name.
        ''' </summary>
        Public Function IsMasterSpecies_CommonNameNull() As Boolean
            Return Me.IsNull(Me.tableMasterSpecies.MasterSpecies_CommonNameColumn)
        End Function
        
        ''' <summary>
        ''' Clears the common name to DBNull.
        ''' </summary>
        Public Sub SetMasterSpecies_CommonNameNull()
            Me(Me.tableMasterSpecies.MasterSpecies_CommonNameColumn) = Global.System.Convert.DBNull
        End Sub
        
        ''' <summary>
        ''' Null test for ITIS_TSN.
        ''' </summary>
        Public Function IsMasterSpecies_ITIS_TSNNull() As Boolean
            Return Me.IsNull(Me.tableMasterSpecies.MasterSpecies_ITIS_TSNColumn)
        End Function
        
        ''' <summary>
        ''' Clears ITIS_TSN to DBNull.
        ''' </summary>
        Public Sub SetMasterSpecies_ITIS_TSNNull()
            Me(Me.tableMasterSpecies.MasterSpecies_ITIS_TSNColumn) = Global.System.Convert.DBNull
        End Sub
        
        ''' <summary>
        ''' Null test for the genus.
        ''' </summary>
        Public Function IsMasterSpecies_GenusNull() As Boolean
            Return Me.IsNull(Me.tableMasterSpecies.MasterSpecies_GenusColumn)
        End Function
        
        ''' <summary>
        ''' Clears the genus.
        ''' </summary>
        Public Sub SetMasterSpecies_GenusNull()
            Me(Me.tableMasterSpecies.MasterSpecies_GenusColumn) = Global.System.Convert.DBNull
        End Sub
        
        ''' <summary>
        ''' Null test for the family.
        ''' </summary>
        Public Function IsMasterSpecies_FamilyNull() As Boolean
            Return Me.IsNull(Me.tableMasterSpecies.MasterSpecies_FamilyColumn)
        End Function
        
        ''' <summary>
        ''' Clears the family.
        ''' </summary>
        Public Sub SetMasterSpecies_FamilyNull()
            Me(Me.tableMasterSpecies.MasterSpecies_FamilyColumn) = Global.System.Convert.DBNull
        End Sub
        
        ''' <summary>
        ''' The three LifeForm GUID columns each get their own test-and-clear pair; this is the
        ''' first.
        ''' </summary>
        Public Function IsMasterSpecies_LifeForm1GUIDNull() As Boolean
            Return Me.IsNull(Me.tableMasterSpecies.MasterSpecies_LifeForm1GUIDColumn)
        End Function
        
        ''' <summary>
        ''' Clears LifeForm1GUID to DBNull.
        ''' </summary>
        Public Sub SetMasterSpecies_LifeForm1GUIDNull()
            Me(Me.tableMasterSpecies.MasterSpecies_LifeForm1GUIDColumn) = Global.System.Convert.DBNull
        End Sub
        
        ''' <summary>
        ''' Null test for LifeForm2GUID.
        ''' </summary>
        Public Function IsMasterSpecies_LifeForm2GUIDNull() As Boolean
            Return Me.IsNull(Me.tableMasterSpecies.MasterSpecies_LifeForm2GUIDColumn)
        End Function
        
        ''' <summary>
        ''' Clears LifeForm2GUID to DBNull.
        ''' </summary>
        Public Sub SetMasterSpecies_LifeForm2GUIDNull()
            Me(Me.tableMasterSpecies.MasterSpecies_LifeForm2GUIDColumn) = Global.System.Convert.DBNull
        End Sub
        
        ''' <summary>
        ''' Null test for LifeForm3GUID.
        ''' </summary>
        Public Function IsMasterSpecies_LifeForm3GUIDNull() As Boolean
            Return Me.IsNull(Me.tableMasterSpecies.MasterSpecies_LifeForm3GUIDColumn)
        End Function
        
        ''' <summary>
        ''' Clears LifeForm3GUID to DBNull.
        ''' </summary>
        Public Sub SetMasterSpecies_LifeForm3GUIDNull()
            Me(Me.tableMasterSpecies.MasterSpecies_LifeForm3GUIDColumn) = Global.System.Convert.DBNull
        End Sub
        
        ''' <summary>
        ''' Local species rows pointing at this master species through
        ''' MasterSpecies_LocalSpecies_FK. The array is empty, not Nothing, when the relation is
        ''' missing.
        ''' </summary>
        Public Function GetLocalSpeciesRows() As LocalSpeciesRow()
            If (Me.Table.ChildRelations("MasterSpecies_LocalSpecies_FK") Is Nothing) Then
                Return New LocalSpeciesRow(-1) {}
            Else
                Return CType(MyBase.GetChildRows(Me.Table.ChildRelations("MasterSpecies_LocalSpecies_FK")),LocalSpeciesRow())
            End If
        End Function
    End Class
    
    '''<summary>
    '''Row event argument class
    '''</summary>
    Public Class MasterSpeciesRowChangeEvent
        Inherits Global.System.EventArgs
        
        ''' <summary>
        ''' Master-species row carried by the event, set once.
        ''' </summary>
        Private eventRow As MasterSpeciesRow
        
        Private eventAction As Global.System.Data.DataRowAction
        
        ''' <summary>
        ''' Copies row and action into the read-only fields; nothing is validated.
        ''' </summary>
        Public Sub New(ByVal row As MasterSpeciesRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        ''' <summary>
        ''' Typed row for the handler.
        ''' </summary>
        Public ReadOnly Property Row() As MasterSpeciesRow
            Get
                Return Me.eventRow
            End Get
        End Property
        
        ''' <summary>
        ''' Kind of change, as passed by the raiser.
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
    Partial Public Class LU_LifeFormRow
        Inherits Global.System.Data.DataRow
        
        ''' <summary>
        ''' Typed LU_LifeFormDataTable, cached so the three column accessors skip the cast.
        ''' </summary>
        Private tableLU_LifeForm As LU_LifeFormDataTable
        
        ''' <summary>
        ''' Only the table's row builder reaches this Friend constructor.
        ''' </summary>
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            ' The cast fails if the builder belongs to another table type.
            Me.tableLU_LifeForm = CType(Me.Table,LU_LifeFormDataTable)
        End Sub
        
        Public Property LU_LifeForm_GUID() As System.Guid
            Get
                ' Key read unguarded; DBNull gives InvalidCastException.
                Return CType(Me(Me.tableLU_LifeForm.LU_LifeForm_GUIDColumn),System.Guid)
            End Get
            Set
                Me(Me.tableLU_LifeForm.LU_LifeForm_GUIDColumn) = value
            End Set
        End Property
        
        Public Property LU_LifeForm_Name() As String
            Get
                ' Name and description are read with no DBNull guard, so an empty cell throws
                ' InvalidCastException.
                Return CType(Me(Me.tableLU_LifeForm.LU_LifeForm_NameColumn),String)
            End Get
            Set
                Me(Me.tableLU_LifeForm.LU_LifeForm_NameColumn) = value
            End Set
        End Property
        
        Public Property LU_LifeForm_Description() As String
            Get
                ' Unguarded String read, like the name.
                Return CType(Me(Me.tableLU_LifeForm.LU_LifeForm_DescriptionColumn),String)
            End Get
            Set
                Me(Me.tableLU_LifeForm.LU_LifeForm_DescriptionColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' Species that reference this life form through LU_LifeForm_LocalSpecies_FK, or an empty
        ''' array when that relation is missing.
        ''' </summary>
        Public Function GetLocalSpeciesRows() As LocalSpeciesRow()
            If (Me.Table.ChildRelations("LU_LifeForm_LocalSpecies_FK") Is Nothing) Then
                Return New LocalSpeciesRow(-1) {}
            Else
                Return CType(MyBase.GetChildRows(Me.Table.ChildRelations("LU_LifeForm_LocalSpecies_FK")),LocalSpeciesRow())
            End If
        End Function
        
        ''' <summary>
        ''' AuxSpecies rows referencing this life form through LU_LifeForm_AuxSpecies_FK; the
        ''' empty-array rule is the same.
        ''' </summary>
        Public Function GetAuxSpeciesRows() As AuxSpeciesRow()
            If (Me.Table.ChildRelations("LU_LifeForm_AuxSpecies_FK") Is Nothing) Then
                Return New AuxSpeciesRow(-1) {}
            Else
                Return CType(MyBase.GetChildRows(Me.Table.ChildRelations("LU_LifeForm_AuxSpecies_FK")),AuxSpeciesRow())
            End If
        End Function
    End Class
    
    '''<summary>
    '''Row event argument class
    '''</summary>
    Public Class LU_LifeFormRowChangeEvent
        Inherits Global.System.EventArgs
        
        ''' <summary>
        ''' Life-form row reported by the event.
        ''' </summary>
        Private eventRow As LU_LifeFormRow
        
        Private eventAction As Global.System.Data.DataRowAction
        
        ''' <summary>
        ''' Stores the row and action without checks.
        ''' </summary>
        Public Sub New(ByVal row As LU_LifeFormRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        ''' <summary>
        ''' Read-only typed row.
        ''' </summary>
        Public ReadOnly Property Row() As LU_LifeFormRow
            Get
                Return Me.eventRow
            End Get
        End Property
        
        ''' <summary>
        ''' Read-only DataRowAction.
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
    Partial Public Class MM_LocalSpecies_SpeciesPickListRow
        Inherits Global.System.Data.DataRow
        
        ''' <summary>
        ''' Cached link table. Each row of it pairs one local species with one species pick list by
        ''' holding both Guids.
        ''' </summary>
        Private tableMM_LocalSpecies_SpeciesPickList As MM_LocalSpecies_SpeciesPickListDataTable
        
        ''' <summary>
        ''' Built only from the table's DataRowBuilder.
        ''' </summary>
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            ' The cast fails with InvalidCastException for a builder of any other table type.
            Me.tableMM_LocalSpecies_SpeciesPickList = CType(Me.Table,MM_LocalSpecies_SpeciesPickListDataTable)
        End Sub
        
        Public Property MM_SpeciesPickList_GUID() As System.Guid
            Get
                ' Pick-list side of the link, unguarded: a DBNull Guid throws
                ' InvalidCastException.
                Return CType(Me(Me.tableMM_LocalSpecies_SpeciesPickList.MM_SpeciesPickList_GUIDColumn),System.Guid)
            End Get
            Set
                ' Changing this Guid moves the link to another pick list, once the row is saved.
                Me(Me.tableMM_LocalSpecies_SpeciesPickList.MM_SpeciesPickList_GUIDColumn) = value
            End Set
        End Property
        
        Public Property MM_LocalSpecies_GUID() As System.Guid
            Get
                ' Local-species side of the link, unguarded.
                Return CType(Me(Me.tableMM_LocalSpecies_SpeciesPickList.MM_LocalSpecies_GUIDColumn),System.Guid)
            End Get
            Set
                Me(Me.tableMM_LocalSpecies_SpeciesPickList.MM_LocalSpecies_GUIDColumn) = value
            End Set
        End Property
        
        Public Property LocalSpeciesRow() As LocalSpeciesRow
            Get
                ' Resolves the local species of this link through
                ' LocalSpecies_MM_LocalSpecies_SpeciesPickList_FK, or Nothing when the Guid
                ' matches no species row.
                Return CType(Me.GetParentRow(Me.Table.ParentRelations("LocalSpecies_MM_LocalSpecies_SpeciesPickList_FK")),LocalSpeciesRow)
            End Get
            Set
                ' Copies the species' key into this link row's foreign-key columns.
                Me.SetParentRow(value, Me.Table.ParentRelations("LocalSpecies_MM_LocalSpecies_SpeciesPickList_FK"))
            End Set
        End Property
        
        Public Property SpeciesPickListRow() As SpeciesPickListRow
            Get
                ' Resolves the pick list through
                ' SpeciesPickList_MM_LocalSpecies_SpeciesPickList_FK.
                ' SpeciesPickListRow.GetMM_LocalSpecies_SpeciesPickListRows lists these same links
                ' from the pick list's side.
                Return CType(Me.GetParentRow(Me.Table.ParentRelations("SpeciesPickList_MM_LocalSpecies_SpeciesPickList_FK")),SpeciesPickListRow)
            End Get
            Set
                ' Setting it rewrites this link row's pick-list key columns; Nothing clears them
                ' to DBNull.
                Me.SetParentRow(value, Me.Table.ParentRelations("SpeciesPickList_MM_LocalSpecies_SpeciesPickList_FK"))
            End Set
        End Property
    End Class
    
    '''<summary>
    '''Row event argument class
    '''</summary>
    Public Class MM_LocalSpecies_SpeciesPickListRowChangeEvent
        Inherits Global.System.EventArgs
        
        ''' <summary>
        ''' Link row reported by the event.
        ''' </summary>
        Private eventRow As MM_LocalSpecies_SpeciesPickListRow
        
        Private eventAction As Global.System.Data.DataRowAction
        
        ''' <summary>
        ''' Stores both arguments as given.
        ''' </summary>
        Public Sub New(ByVal row As MM_LocalSpecies_SpeciesPickListRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        ''' <summary>
        ''' Typed link row for handlers.
        ''' </summary>
        Public ReadOnly Property Row() As MM_LocalSpecies_SpeciesPickListRow
            Get
                Return Me.eventRow
            End Get
        End Property
        
        ''' <summary>
        ''' The change kind passed in.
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
    Partial Public Class SpeciesPickListRow
        Inherits Global.System.Data.DataRow
        
        ''' <summary>
        ''' Cached SpeciesPickListDataTable for the accessors below.
        ''' </summary>
        Private tableSpeciesPickList As SpeciesPickListDataTable
        
        ''' <summary>
        ''' Built only through the table's row builder.
        ''' </summary>
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            ' The cast ties this row class to SpeciesPickListDataTable.
            Me.tableSpeciesPickList = CType(Me.Table,SpeciesPickListDataTable)
        End Sub
        
        Public Property SpeciesPickList_GUID() As System.Guid
            Get
                ' Unguarded key read.
                Return CType(Me(Me.tableSpeciesPickList.SpeciesPickList_GUIDColumn),System.Guid)
            End Get
            Set
                Me(Me.tableSpeciesPickList.SpeciesPickList_GUIDColumn) = value
            End Set
        End Property
        
        Public Property SpeciesPickList_RegistrationUnitGUID() As System.Guid
            Get
                ' Registration-unit Guid of the pick list, read unguarded.
                Return CType(Me(Me.tableSpeciesPickList.SpeciesPickList_RegistrationUnitGUIDColumn),System.Guid)
            End Get
            Set
                Me(Me.tableSpeciesPickList.SpeciesPickList_RegistrationUnitGUIDColumn) = value
            End Set
        End Property
        
        Public Property SpeciesPickList_Name() As String
            Get
                ' Unguarded name read: a DBNull name throws InvalidCastException.
                Return CType(Me(Me.tableSpeciesPickList.SpeciesPickList_NameColumn),String)
            End Get
            Set
                Me(Me.tableSpeciesPickList.SpeciesPickList_NameColumn) = value
            End Set
        End Property
        
        Public Property SpeciesPickList_Describe() As String
            Get
                Try 
                    ' Guarded read; IsSpeciesPickList_DescribeNull and
                    ' SetSpeciesPickList_DescribeNull test and clear this column.
                    Return CType(Me(Me.tableSpeciesPickList.SpeciesPickList_DescribeColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'SpeciesPickList_Describe' in table 'SpeciesPickList' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSpeciesPickList.SpeciesPickList_DescribeColumn) = value
            End Set
        End Property
        
        Public Property SpeciesPickList_UV1() As String
            Get
                Try 
                    ' UV1 to UV3 are guarded and each has its own test-and-clear pair below.
                    Return CType(Me(Me.tableSpeciesPickList.SpeciesPickList_UV1Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'SpeciesPickList_UV1' in table 'SpeciesPickList' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSpeciesPickList.SpeciesPickList_UV1Column) = value
            End Set
        End Property
        
        Public Property SpeciesPickList_UV2() As String
            Get
                Try 
                    Return CType(Me(Me.tableSpeciesPickList.SpeciesPickList_UV2Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'SpeciesPickList_UV2' in table 'SpeciesPickList' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSpeciesPickList.SpeciesPickList_UV2Column) = value
            End Set
        End Property
        
        Public Property SpeciesPickList_UV3() As String
            Get
                Try 
                    Return CType(Me(Me.tableSpeciesPickList.SpeciesPickList_UV3Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'SpeciesPickList_UV3' in table 'SpeciesPickList' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSpeciesPickList.SpeciesPickList_UV3Column) = value
            End Set
        End Property
        
        ''' <summary>
        ''' True when Describe holds DBNull.
        ''' </summary>
        Public Function IsSpeciesPickList_DescribeNull() As Boolean
            Return Me.IsNull(Me.tableSpeciesPickList.SpeciesPickList_DescribeColumn)
        End Function
        
        ''' <summary>
        ''' Clears Describe to DBNull; the guarded getter then throws StrongTypingException.
        ''' </summary>
        Public Sub SetSpeciesPickList_DescribeNull()
            Me(Me.tableSpeciesPickList.SpeciesPickList_DescribeColumn) = Global.System.Convert.DBNull
        End Sub
        
        ''' <summary>
        ''' Null test for UV1.
        ''' </summary>
        Public Function IsSpeciesPickList_UV1Null() As Boolean
            Return Me.IsNull(Me.tableSpeciesPickList.SpeciesPickList_UV1Column)
        End Function
        
        ''' <summary>
        ''' Clears UV1.
        ''' </summary>
        Public Sub SetSpeciesPickList_UV1Null()
            Me(Me.tableSpeciesPickList.SpeciesPickList_UV1Column) = Global.System.Convert.DBNull
        End Sub
        
        ''' <summary>
        ''' Null test for UV2.
        ''' </summary>
        Public Function IsSpeciesPickList_UV2Null() As Boolean
            Return Me.IsNull(Me.tableSpeciesPickList.SpeciesPickList_UV2Column)
        End Function
        
        ''' <summary>
        ''' Clears UV2.
        ''' </summary>
        Public Sub SetSpeciesPickList_UV2Null()
            Me(Me.tableSpeciesPickList.SpeciesPickList_UV2Column) = Global.System.Convert.DBNull
        End Sub
        
        ''' <summary>
        ''' Null test for UV3.
        ''' </summary>
        Public Function IsSpeciesPickList_UV3Null() As Boolean
            Return Me.IsNull(Me.tableSpeciesPickList.SpeciesPickList_UV3Column)
        End Function
        
        ''' <summary>
        ''' Clears UV3.
        ''' </summary>
        Public Sub SetSpeciesPickList_UV3Null()
            Me(Me.tableSpeciesPickList.SpeciesPickList_UV3Column) = Global.System.Convert.DBNull
        End Sub
        
        ''' <summary>
        ''' Link rows naming this pick list. Follow each one's LocalSpeciesRow to get the species on
        ''' the list.
        ''' </summary>
        Public Function GetMM_LocalSpecies_SpeciesPickListRows() As MM_LocalSpecies_SpeciesPickListRow()
            If (Me.Table.ChildRelations("SpeciesPickList_MM_LocalSpecies_SpeciesPickList_FK") Is Nothing) Then
                Return New MM_LocalSpecies_SpeciesPickListRow(-1) {}
            Else
                Return CType(MyBase.GetChildRows(Me.Table.ChildRelations("SpeciesPickList_MM_LocalSpecies_SpeciesPickList_FK")),MM_LocalSpecies_SpeciesPickListRow())
            End If
        End Function
    End Class
    
    '''<summary>
    '''Row event argument class
    '''</summary>
    Public Class SpeciesPickListRowChangeEvent
        Inherits Global.System.EventArgs
        
        ''' <summary>
        ''' Pick-list row reported by the event.
        ''' </summary>
        Private eventRow As SpeciesPickListRow
        
        Private eventAction As Global.System.Data.DataRowAction
        
        ''' <summary>
        ''' Keeps row and action unchanged.
        ''' </summary>
        Public Sub New(ByVal row As SpeciesPickListRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        ''' <summary>
        ''' Typed row for handlers.
        ''' </summary>
        Public ReadOnly Property Row() As SpeciesPickListRow
            Get
                Return Me.eventRow
            End Get
        End Property
        
        ''' <summary>
        ''' The action value passed in.
        ''' </summary>
        Public ReadOnly Property Action() As Global.System.Data.DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class
    
    Partial Public Class CandidatePlotRow
        
        ''' <summary>
        ''' Caches the table, cast to CandidatePlotDataTable, in tableCandidatePlot; the cast fails
        ''' for a builder of another table type.
        ''' </summary>
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableCandidatePlot = CType(Me.Table,CandidatePlotDataTable)
        End Sub
        
        Public Property CandidatePlot_GUID() As System.Guid
            Get
                ' Unguarded key read.
                Return CType(Me(Me.tableCandidatePlot.CandidatePlot_GUIDColumn),System.Guid)
            End Get
            Set
                Me(Me.tableCandidatePlot.CandidatePlot_GUIDColumn) = value
            End Set
        End Property
        
        Public Property CandidatePlot_RegistrationUnitGUID() As System.Guid
            Get
                ' Registration-unit Guid, unguarded. Together with the next column it matches the
                ' two relations through which RegistrationUnitRow and ProjectUnitRow list their
                ' candidate plots.
                Return CType(Me(Me.tableCandidatePlot.CandidatePlot_RegistrationUnitGUIDColumn),System.Guid)
            End Get
            Set
                Me(Me.tableCandidatePlot.CandidatePlot_RegistrationUnitGUIDColumn) = value
            End Set
        End Property
        
        Public Property CandidatePlot_ProjectUnit_GUID() As System.Guid
            Get
                ' Project-unit Guid, unguarded; a DBNull here throws InvalidCastException.
                Return CType(Me(Me.tableCandidatePlot.CandidatePlot_ProjectUnit_GUIDColumn),System.Guid)
            End Get
            Set
                Me(Me.tableCandidatePlot.CandidatePlot_ProjectUnit_GUIDColumn) = value
            End Set
        End Property
    End Class
    
    '''<summary>
    '''Row event argument class
    '''</summary>
    Public Class CandidatePlotRowChangeEvent
        Inherits Global.System.EventArgs
        
        ''' <summary>
        ''' Candidate-plot row reported by the event.
        ''' </summary>
        Private eventRow As CandidatePlotRow
        
        Private eventAction As Global.System.Data.DataRowAction
        
        ''' <summary>
        ''' Stores row and action unchecked.
        ''' </summary>
        Public Sub New(ByVal row As CandidatePlotRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        ''' <summary>
        ''' Typed row.
        ''' </summary>
        Public ReadOnly Property Row() As CandidatePlotRow
            Get
                Return Me.eventRow
            End Get
        End Property
        
        ''' <summary>
        ''' The DataRowAction given.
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
    Public Class MM_ProjectUnit_MacroPlotRowChangeEvent
        Inherits Global.System.EventArgs
        
        ''' <summary>
        ''' Row of the MM_ProjectUnit_MacroPlot table carried by the event, fixed at construction.
        ''' </summary>
        Private eventRow As MM_ProjectUnit_MacroPlotRow
        
        Private eventAction As Global.System.Data.DataRowAction
        
        ''' <summary>
        ''' Stores row and action as given.
        ''' </summary>
        Public Sub New(ByVal row As MM_ProjectUnit_MacroPlotRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        ''' <summary>
        ''' Typed row for handlers.
        ''' </summary>
        Public ReadOnly Property Row() As MM_ProjectUnit_MacroPlotRow
            Get
                Return Me.eventRow
            End Get
        End Property
        
        ''' <summary>
        ''' The change kind.
        ''' </summary>
        Public ReadOnly Property Action() As Global.System.Data.DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class
    
    Partial Public Class MacroPlotRow
        
        ''' <summary>
        ''' The IsMacroPlot_...Null methods each test one column for DBNull. Callers use them before
        ''' reading a column whose getter would throw on an empty cell.
        ''' </summary>
        Public Function IsMacroPlot_LocatedByNull() As Boolean
            Return Me.IsNull(Me.tableMacroPlot.MacroPlot_LocatedByColumn)
        End Function
        
        ''' <summary>
        ''' Null test for the plot type.
        ''' </summary>
        Public Function IsMacroPlot_TypeNull() As Boolean
            Return Me.IsNull(Me.tableMacroPlot.MacroPlot_TypeColumn)
        End Function
        
        ''' <summary>
        ''' Latitude and longitude are tested separately, so a row can have one without the other;
        ''' check both before using the pair.
        ''' </summary>
        Public Function IsMacroPlot_DD_LatNull() As Boolean
            Return Me.IsNull(Me.tableMacroPlot.MacroPlot_DD_LatColumn)
        End Function
        
        ''' <summary>
        ''' Null test for DD_Long.
        ''' </summary>
        Public Function IsMacroPlot_DD_LongNull() As Boolean
            Return Me.IsNull(Me.tableMacroPlot.MacroPlot_DD_LongColumn)
        End Function
        
        ''' <summary>
        ''' UTM X and Y are each tested on their own.
        ''' </summary>
        Public Function IsMacroPlot_UTM_XNull() As Boolean
            Return Me.IsNull(Me.tableMacroPlot.MacroPlot_UTM_XColumn)
        End Function
        
        ''' <summary>
        ''' Null test for UTM_Y.
        ''' </summary>
        Public Function IsMacroPlot_UTM_YNull() As Boolean
            Return Me.IsNull(Me.tableMacroPlot.MacroPlot_UTM_YColumn)
        End Function
        
        ''' <summary>
        ''' Null test for the UTM zone.
        ''' </summary>
        Public Function IsMacroPlot_UTMzoneNull() As Boolean
            Return Me.IsNull(Me.tableMacroPlot.MacroPlot_UTMzoneColumn)
        End Function
        
        ''' <summary>
        ''' Null test for PDOP.
        ''' </summary>
        Public Function IsMacroPlot_PDOPNull() As Boolean
            Return Me.IsNull(Me.tableMacroPlot.MacroPlot_PDOPColumn)
        End Function
        
        ''' <summary>
        ''' Null test for Precision.
        ''' </summary>
        Public Function IsMacroPlot_PrecisionNull() As Boolean
            Return Me.IsNull(Me.tableMacroPlot.MacroPlot_PrecisionColumn)
        End Function
        
        ''' <summary>
        ''' DateIn and DateOut are tested separately; an open-ended plot can have DateIn with
        ''' DateOut still DBNull.
        ''' </summary>
        Public Function IsMacroPlot_DateInNull() As Boolean
            Return Me.IsNull(Me.tableMacroPlot.MacroPlot_DateInColumn)
        End Function
        
        ''' <summary>
        ''' Null test for DateOut.
        ''' </summary>
        Public Function IsMacroPlot_DateOutNull() As Boolean
            Return Me.IsNull(Me.tableMacroPlot.MacroPlot_DateOutColumn)
        End Function
        
        ''' <summary>
        ''' Null test for FutureVisit.
        ''' </summary>
        Public Function IsMacroPlot_FutureVisitNull() As Boolean
            Return Me.IsNull(Me.tableMacroPlot.MacroPlot_FutureVisitColumn)
        End Function
        
        ''' <summary>
        ''' Elevation and its units are separate columns, each with its own null test.
        ''' </summary>
        Public Function IsMacroPlot_ElevationNull() As Boolean
            Return Me.IsNull(Me.tableMacroPlot.MacroPlot_ElevationColumn)
        End Function
        
        ''' <summary>
        ''' Null test for ElevationUnits.
        ''' </summary>
        Public Function IsMacroPlot_ElevationUnitsNull() As Boolean
            Return Me.IsNull(Me.tableMacroPlot.MacroPlot_ElevationUnitsColumn)
        End Function
        
        ''' <summary>
        ''' Null test for Azimuth.
        ''' </summary>
        Public Function IsMacroPlot_AzimuthNull() As Boolean
            Return Me.IsNull(Me.tableMacroPlot.MacroPlot_AzimuthColumn)
        End Function
        
        ''' <summary>
        ''' Null test for Aspect.
        ''' </summary>
        Public Function IsMacroPlot_AspectNull() As Boolean
            Return Me.IsNull(Me.tableMacroPlot.MacroPlot_AspectColumn)
        End Function
        
        ''' <summary>
        ''' SlopeHill and SlopeTransect are tested separately.
        ''' </summary>
        Public Function IsMacroPlot_SlopeHillNull() As Boolean
            Return Me.IsNull(Me.tableMacroPlot.MacroPlot_SlopeHillColumn)
        End Function
        
        ''' <summary>
        ''' Null test for SlopeTransect.
        ''' </summary>
        Public Function IsMacroPlot_SlopeTransectNull() As Boolean
            Return Me.IsNull(Me.tableMacroPlot.MacroPlot_SlopeTransectColumn)
        End Function
        
        ''' <summary>
        ''' Null test for StartPoint.
        ''' </summary>
        Public Function IsMacroPlot_StartPointNull() As Boolean
            Return Me.IsNull(Me.tableMacroPlot.MacroPlot_StartPointColumn)
        End Function
        
        ''' <summary>
        ''' Null test for Directions.
        ''' </summary>
        Public Function IsMacroPlot_DirectionsNull() As Boolean
            Return Me.IsNull(Me.tableMacroPlot.MacroPlot_DirectionsColumn)
        End Function
        
        ''' <summary>
        ''' Null test for the comment.
        ''' </summary>
        Public Function IsMacroPlot_CommentNull() As Boolean
            Return Me.IsNull(Me.tableMacroPlot.MacroPlot_CommentColumn)
        End Function
        
        ''' <summary>
        ''' UV1 through UV8 each have their own null test.
        ''' </summary>
        Public Function IsMacroPlot_UV1Null() As Boolean
            Return Me.IsNull(Me.tableMacroPlot.MacroPlot_UV1Column)
        End Function
        
        ''' <summary>
        ''' Null test for UV2.
        ''' </summary>
        Public Function IsMacroPlot_UV2Null() As Boolean
            Return Me.IsNull(Me.tableMacroPlot.MacroPlot_UV2Column)
        End Function
        
        ''' <summary>
        ''' Null test for UV3.
        ''' </summary>
        Public Function IsMacroPlot_UV3Null() As Boolean
            Return Me.IsNull(Me.tableMacroPlot.MacroPlot_UV3Column)
        End Function
        
        ''' <summary>
        ''' Null test for UV4.
        ''' </summary>
        Public Function IsMacroPlot_UV4Null() As Boolean
            Return Me.IsNull(Me.tableMacroPlot.MacroPlot_UV4Column)
        End Function
        
        ''' <summary>
        ''' Null test for UV5.
        ''' </summary>
        Public Function IsMacroPlot_UV5Null() As Boolean
            Return Me.IsNull(Me.tableMacroPlot.MacroPlot_UV5Column)
        End Function
        
        ''' <summary>
        ''' Null test for UV6.
        ''' </summary>
        Public Function IsMacroPlot_UV6Null() As Boolean
            Return Me.IsNull(Me.tableMacroPlot.MacroPlot_UV6Column)
        End Function
        
        ''' <summary>
        ''' Null test for UV7.
        ''' </summary>
        Public Function IsMacroPlot_UV7Null() As Boolean
            Return Me.IsNull(Me.tableMacroPlot.MacroPlot_UV7Column)
        End Function
        
        ''' <summary>
        ''' Null test for UV8.
        ''' </summary>
        Public Function IsMacroPlot_UV8Null() As Boolean
            Return Me.IsNull(Me.tableMacroPlot.MacroPlot_UV8Column)
        End Function
        
        ''' <summary>
        ''' Null test for Datum.
        ''' </summary>
        Public Function IsMacroPlot_DatumNull() As Boolean
            Return Me.IsNull(Me.tableMacroPlot.MacroPlot_DatumColumn)
        End Function
        
        ''' <summary>
        ''' Null test for Metadata.
        ''' </summary>
        Public Function IsMacroPlot_MetadataNull() As Boolean
            Return Me.IsNull(Me.tableMacroPlot.MacroPlot_MetadataColumn)
        End Function
        
        ''' <summary>
        ''' True while ModifiedBy holds DBNull.
        ''' </summary>
        Public Function IsMacroPlot_ModifiedByNull() As Boolean
            Return Me.IsNull(Me.tableMacroPlot.MacroPlot_ModifiedByColumn)
        End Function
        
        ''' <summary>
        ''' Clears ModifiedBy to DBNull; together with SetMacroPlot_ModifiedDateNull this empties
        ''' the modified pair.
        ''' </summary>
        Public Sub SetMacroPlot_ModifiedByNull()
            Me(Me.tableMacroPlot.MacroPlot_ModifiedByColumn) = Global.System.Convert.DBNull
        End Sub
        
        ''' <summary>
        ''' Null test for ModifiedDate.
        ''' </summary>
        Public Function IsMacroPlot_ModifiedDateNull() As Boolean
            Return Me.IsNull(Me.tableMacroPlot.MacroPlot_ModifiedDateColumn)
        End Function
        
        ''' <summary>
        ''' Writes DBNull.Value into ModifiedDate; like every indexer write, this marks an Unchanged
        ''' row Modified.
        ''' </summary>
        Public Sub SetMacroPlot_ModifiedDateNull()
            Me(Me.tableMacroPlot.MacroPlot_ModifiedDateColumn) = Global.System.Convert.DBNull
        End Sub
        
        ''' <summary>
        ''' Link rows tying this macro plot to project units, through
        ''' MacroPlot_MM_ProjectUnit_MacroPlot_FK; the array is empty when the relation is missing.
        ''' </summary>
        Public Function GetMM_ProjectUnit_MacroPlotRows() As MM_ProjectUnit_MacroPlotRow()
            If (Me.Table.ChildRelations("MacroPlot_MM_ProjectUnit_MacroPlot_FK") Is Nothing) Then
                Return New MM_ProjectUnit_MacroPlotRow(-1) {}
            Else
                Return CType(MyBase.GetChildRows(Me.Table.ChildRelations("MacroPlot_MM_ProjectUnit_MacroPlot_FK")),MM_ProjectUnit_MacroPlotRow())
            End If
        End Function
        
        ''' <summary>
        ''' Sample events recorded on this plot through MacroPlot_SampleEvent_FK.
        ''' SampleEventRow.MacroPlotRow walks the same relation upward.
        ''' </summary>
        Public Function GetSampleEventRows() As SampleEventRow()
            If (Me.Table.ChildRelations("MacroPlot_SampleEvent_FK") Is Nothing) Then
                Return New SampleEventRow(-1) {}
            Else
                Return CType(MyBase.GetChildRows(Me.Table.ChildRelations("MacroPlot_SampleEvent_FK")),SampleEventRow())
            End If
        End Function
    End Class
    
    '''<summary>
    '''Row event argument class
    '''</summary>
    Public Class MacroPlotRowChangeEvent
        Inherits Global.System.EventArgs
        
        ''' <summary>
        ''' Macro-plot row reported by the event.
        ''' </summary>
        Private eventRow As MacroPlotRow
        
        Private eventAction As Global.System.Data.DataRowAction
        
        ''' <summary>
        ''' Stores row and action unchecked.
        ''' </summary>
        Public Sub New(ByVal row As MacroPlotRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        ''' <summary>
        ''' Typed row for handlers.
        ''' </summary>
        Public ReadOnly Property Row() As MacroPlotRow
            Get
                Return Me.eventRow
            End Get
        End Property
        
        ''' <summary>
        ''' The DataRowAction supplied.
        ''' </summary>
        Public ReadOnly Property Action() As Global.System.Data.DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class
    
    Partial Public Class MetaDataRow
        
        ''' <summary>
        ''' Caches the table, cast to MetaDataDataTable, in tableMetaData; the cast fails for a
        ''' builder of another table type.
        ''' </summary>
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableMetaData = CType(Me.Table,MetaDataDataTable)
        End Sub
        
        Public Property MetaData_GUID() As System.Guid
            Get
                ' Unguarded key read.
                Return CType(Me(Me.tableMetaData.MetaData_GUIDColumn),System.Guid)
            End Get
            Set
                Me(Me.tableMetaData.MetaData_GUIDColumn) = value
            End Set
        End Property
        
        Public Property MetaData_ProjectUnit_GUID() As System.Guid
            Get
                ' Project-unit Guid, unguarded; ProjectUnitRow.GetMetaDataRows lists the rows
                ' matched through ProjectUnit_MetaData_FK.
                Return CType(Me(Me.tableMetaData.MetaData_ProjectUnit_GUIDColumn),System.Guid)
            End Get
            Set
                Me(Me.tableMetaData.MetaData_ProjectUnit_GUIDColumn) = value
            End Set
        End Property
        
        Public Property MetaData_Code() As String
            Get
                Try 
                    ' Guarded read: DBNull code becomes StrongTypingException naming
                    ' 'MetaData_Code'.
                    Return CType(Me(Me.tableMetaData.MetaData_CodeColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'MetaData_Code' in table 'MetaData' is DBNull.", e)
                End Try
            End Get
            Set
                ' Stores the code through the indexer, which marks the row Modified.
                Me(Me.tableMetaData.MetaData_CodeColumn) = value
            End Set
        End Property
    End Class
    
    '''<summary>
    '''Row event argument class
    '''</summary>
    Public Class MetaDataRowChangeEvent
        Inherits Global.System.EventArgs
        
        ''' <summary>
        ''' MetaData row reported by the event.
        ''' </summary>
        Private eventRow As MetaDataRow
        
        Private eventAction As Global.System.Data.DataRowAction
        
        ''' <summary>
        ''' Stores row and action unchecked.
        ''' </summary>
        Public Sub New(ByVal row As MetaDataRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        ''' <summary>
        ''' Typed row.
        ''' </summary>
        Public ReadOnly Property Row() As MetaDataRow
            Get
                Return Me.eventRow
            End Get
        End Property
        
        ''' <summary>
        ''' The change kind.
        ''' </summary>
        Public ReadOnly Property Action() As Global.System.Data.DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class
    
    Partial Public Class MonitoringStatusRow
        
        Public Property MonitoringStatus_UV3() As String
            Get
                Try 
                    ' Guarded read of UV3; DBNull becomes StrongTypingException.
                    Return CType(Me(Me.tableMonitoringStatus.MonitoringStatus_UV3Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'MonitoringStatus_UV3' in table 'MonitoringStatus' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableMonitoringStatus.MonitoringStatus_UV3Column) = value
            End Set
        End Property
        
        Public Property MonitoringStatus_Name() As String
            Get
                Try 
                    ' Guarded name read; IsMonitoringStatus_NameNull and
                    ' SetMonitoringStatus_NameNull test and clear it.
                    Return CType(Me(Me.tableMonitoringStatus.MonitoringStatus_NameColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'MonitoringStatus_Name' in table 'MonitoringStatus' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableMonitoringStatus.MonitoringStatus_NameColumn) = value
            End Set
        End Property
        
        Public Property MonitoringStatus_Original_GUID() As System.Guid
            Get
                Try 
                    ' Guarded Guid read; an empty cell throws StrongTypingException naming
                    ' 'MonitoringStatus_Original_GUID'.
                    Return CType(Me(Me.tableMonitoringStatus.MonitoringStatus_Original_GUIDColumn),System.Guid)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'MonitoringStatus_Original_GUID' in table 'MonitoringStatus' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableMonitoringStatus.MonitoringStatus_Original_GUIDColumn) = value
            End Set
        End Property
        
        Public Property ProjectUnitRow() As ProjectUnitRow
            Get
                ' Owning project unit through ProjectUnit_MonitoringStatus_FK, or Nothing when no
                ' project unit has the matching key.
                Return CType(Me.GetParentRow(Me.Table.ParentRelations("ProjectUnit_MonitoringStatus_FK")),ProjectUnitRow)
            End Get
            Set
                ' Copies the project unit's key into this row's foreign-key columns.
                Me.SetParentRow(value, Me.Table.ParentRelations("ProjectUnit_MonitoringStatus_FK"))
            End Set
        End Property
        
        ''' <summary>
        ''' Prefix, Base and Suffix are each tested separately, so any of the three may be missing.
        ''' </summary>
        Public Function IsMonitoringStatus_PrefixNull() As Boolean
            Return Me.IsNull(Me.tableMonitoringStatus.MonitoringStatus_PrefixColumn)
        End Function
        
        ''' <summary>
        ''' Null test for Base.
        ''' </summary>
        Public Function IsMonitoringStatus_BaseNull() As Boolean
            Return Me.IsNull(Me.tableMonitoringStatus.MonitoringStatus_BaseColumn)
        End Function
        
        ''' <summary>
        ''' Null test for Suffix.
        ''' </summary>
        Public Function IsMonitoringStatus_SuffixNull() As Boolean
            Return Me.IsNull(Me.tableMonitoringStatus.MonitoringStatus_SuffixColumn)
        End Function
        
        ''' <summary>
        ''' Null test for Order.
        ''' </summary>
        Public Function IsMonitoringStatus_OrderNull() As Boolean
            Return Me.IsNull(Me.tableMonitoringStatus.MonitoringStatus_OrderColumn)
        End Function
        
        ''' <summary>
        ''' Null test for the comment.
        ''' </summary>
        Public Function IsMonitoringStatus_CommentNull() As Boolean
            Return Me.IsNull(Me.tableMonitoringStatus.MonitoringStatus_CommentColumn)
        End Function
        
        ''' <summary>
        ''' True when Name is DBNull; the guarded getter would then throw.
        ''' </summary>
        Public Function IsMonitoringStatus_NameNull() As Boolean
            Return Me.IsNull(Me.tableMonitoringStatus.MonitoringStatus_NameColumn)
        End Function
        
        ''' <summary>
        ''' Clears the name to DBNull.
        ''' </summary>
        Public Sub SetMonitoringStatus_NameNull()
            Me(Me.tableMonitoringStatus.MonitoringStatus_NameColumn) = Global.System.Convert.DBNull
        End Sub
        
        ''' <summary>
        ''' Link rows tying this status to sample events through
        ''' MonitoringStatus_MM_MonitoringStatus_SampleEvent_FK; the array is empty when the
        ''' relation is missing.
        ''' </summary>
        Public Function GetMM_MonitoringStatus_SampleEventRows() As MM_MonitoringStatus_SampleEventRow()
            If (Me.Table.ChildRelations("MonitoringStatus_MM_MonitoringStatus_SampleEvent_FK") Is Nothing) Then
                Return New MM_MonitoringStatus_SampleEventRow(-1) {}
            Else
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
        ''' Monitoring-status row reported by the event.
        ''' </summary>
        Private eventRow As MonitoringStatusRow
        
        Private eventAction As Global.System.Data.DataRowAction
        
        ''' <summary>
        ''' Stores row and action as given.
        ''' </summary>
        Public Sub New(ByVal row As MonitoringStatusRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        ''' <summary>
        ''' Typed row.
        ''' </summary>
        Public ReadOnly Property Row() As MonitoringStatusRow
            Get
                Return Me.eventRow
            End Get
        End Property
        
        ''' <summary>
        ''' The change kind.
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
    Partial Public Class MM_MonitoringStatus_SampleEventRow
        Inherits Global.System.Data.DataRow
        
        ''' <summary>
        ''' Cached link table; each row pairs one monitoring status with one sample event.
        ''' </summary>
        Private tableMM_MonitoringStatus_SampleEvent As MM_MonitoringStatus_SampleEventDataTable
        
        ''' <summary>
        ''' Built only from the table's row builder.
        ''' </summary>
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            ' The cast fails if the builder belongs to another table type.
            Me.tableMM_MonitoringStatus_SampleEvent = CType(Me.Table,MM_MonitoringStatus_SampleEventDataTable)
        End Sub
        
        Public Property MM_MonitoringStatus_GUID() As System.Guid
            Get
                ' Status side of the link, read unguarded.
                Return CType(Me(Me.tableMM_MonitoringStatus_SampleEvent.MM_MonitoringStatus_GUIDColumn),System.Guid)
            End Get
            Set
                Me(Me.tableMM_MonitoringStatus_SampleEvent.MM_MonitoringStatus_GUIDColumn) = value
            End Set
        End Property
        
        Public Property MM_SampleEvent_GUID() As System.Guid
            Get
                ' Sample-event side of the link, read unguarded.
                Return CType(Me(Me.tableMM_MonitoringStatus_SampleEvent.MM_SampleEvent_GUIDColumn),System.Guid)
            End Get
            Set
                Me(Me.tableMM_MonitoringStatus_SampleEvent.MM_SampleEvent_GUIDColumn) = value
            End Set
        End Property
        
        Public Property MonitoringStatusRow() As MonitoringStatusRow
            Get
                ' Resolves the monitoring status of this link, or Nothing when its Guid matches no
                ' status row.
                Return CType(Me.GetParentRow(Me.Table.ParentRelations("MonitoringStatus_MM_MonitoringStatus_SampleEvent_FK")),MonitoringStatusRow)
            End Get
            Set
                ' Copies the status key into this link's foreign-key columns.
                Me.SetParentRow(value, Me.Table.ParentRelations("MonitoringStatus_MM_MonitoringStatus_SampleEvent_FK"))
            End Set
        End Property
        
        Public Property SampleEventRow() As SampleEventRow
            Get
                ' Resolves the sample event through
                ' SampleEvent_MM_MonitoringStatus_SampleEvent_FK.
                ' SampleEventRow.GetMM_MonitoringStatus_SampleEventRows lists the same links from
                ' the event's side.
                Return CType(Me.GetParentRow(Me.Table.ParentRelations("SampleEvent_MM_MonitoringStatus_SampleEvent_FK")),SampleEventRow)
            End Get
            Set
                ' Copies the event key into this link row; Nothing clears it to DBNull.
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
        ''' Link row reported by the event.
        ''' </summary>
        Private eventRow As MM_MonitoringStatus_SampleEventRow
        
        Private eventAction As Global.System.Data.DataRowAction
        
        ''' <summary>
        ''' Stores row and action unchecked.
        ''' </summary>
        Public Sub New(ByVal row As MM_MonitoringStatus_SampleEventRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        ''' <summary>
        ''' Typed link row.
        ''' </summary>
        Public ReadOnly Property Row() As MM_MonitoringStatus_SampleEventRow
            Get
                Return Me.eventRow
            End Get
        End Property
        
        ''' <summary>
        ''' The change kind.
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
        ''' Cached SampleEventDataTable for the accessors below.
        ''' </summary>
        Private tableSampleEvent As SampleEventDataTable
        
        ''' <summary>
        ''' Built only through the table's row builder.
        ''' </summary>
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            ' The cast fails with InvalidCastException for a builder of another table type.
            Me.tableSampleEvent = CType(Me.Table,SampleEventDataTable)
        End Sub
        
        Public Property SampleEvent_GUID() As System.Guid
            Get
                ' Unguarded key read.
                Return CType(Me(Me.tableSampleEvent.SampleEvent_GUIDColumn),System.Guid)
            End Get
            Set
                Me(Me.tableSampleEvent.SampleEvent_GUIDColumn) = value
            End Set
        End Property
        
        Public Property SampleEvent_Plot_GUID() As System.Guid
            Get
                ' Plot Guid, read unguarded; a DBNull cell throws InvalidCastException.
                Return CType(Me(Me.tableSampleEvent.SampleEvent_Plot_GUIDColumn),System.Guid)
            End Get
            Set
                Me(Me.tableSampleEvent.SampleEvent_Plot_GUIDColumn) = value
            End Set
        End Property
        
        Public Property SampleEvent_Date() As Date
            Get
                ' Unguarded Date read: the sample date is treated as always present, so DBNull
                ' throws InvalidCastException rather than StrongTypingException.
                Return CType(Me(Me.tableSampleEvent.SampleEvent_DateColumn),Date)
            End Get
            Set
                Me(Me.tableSampleEvent.SampleEvent_DateColumn) = value
            End Set
        End Property
        
        Public Property SampleEvent_DefaultMonitoringStatus() As String
            Get
                Try 
                    ' Guarded read of the default monitoring status, stored as text;
                    ' IsSampleEvent_DefaultMonitoringStatusNull tests it first.
                    Return CType(Me(Me.tableSampleEvent.SampleEvent_DefaultMonitoringStatusColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'SampleEvent_DefaultMonitoringStatus' in table 'SampleEvent' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSampleEvent.SampleEvent_DefaultMonitoringStatusColumn) = value
            End Set
        End Property
        
        Public Property SampleEvent_Who() As String
            Get
                Try 
                    ' Guarded read; IsSampleEvent_WhoNull tests it.
                    Return CType(Me(Me.tableSampleEvent.SampleEvent_WhoColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'SampleEvent_Who' in table 'SampleEvent' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSampleEvent.SampleEvent_WhoColumn) = value
            End Set
        End Property
        
        Public Property SampleEvent_Comment() As String
            Get
                Try 
                    ' Guarded read of the comment text.
                    Return CType(Me(Me.tableSampleEvent.SampleEvent_CommentColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'SampleEvent_Comment' in table 'SampleEvent' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSampleEvent.SampleEvent_CommentColumn) = value
            End Set
        End Property
        
        Public Property SampleEvent_UV1() As String
            Get
                Try 
                    ' UV1 to UV3 use the guarded String read.
                    Return CType(Me(Me.tableSampleEvent.SampleEvent_UV1Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'SampleEvent_UV1' in table 'SampleEvent' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSampleEvent.SampleEvent_UV1Column) = value
            End Set
        End Property
        
        Public Property SampleEvent_UV2() As String
            Get
                Try 
                    Return CType(Me(Me.tableSampleEvent.SampleEvent_UV2Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'SampleEvent_UV2' in table 'SampleEvent' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSampleEvent.SampleEvent_UV2Column) = value
            End Set
        End Property
        
        Public Property SampleEvent_UV3() As String
            Get
                Try 
                    Return CType(Me(Me.tableSampleEvent.SampleEvent_UV3Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'SampleEvent_UV3' in table 'SampleEvent' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSampleEvent.SampleEvent_UV3Column) = value
            End Set
        End Property
        
        Public Property SampleEvent_Original_GUID() As System.Guid
            Get
                Try 
                    ' Guarded Guid read of a second Guid kept apart from SampleEvent_GUID; DBNull
                    ' throws StrongTypingException.
                    Return CType(Me(Me.tableSampleEvent.SampleEvent_Original_GUIDColumn),System.Guid)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'SampleEvent_Original_GUID' in table 'SampleEvent' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSampleEvent.SampleEvent_Original_GUIDColumn) = value
            End Set
        End Property
        
        Public Property SampleEvent_TreatmentUnit() As String
            Get
                Try 
                    ' Guarded read of the treatment unit text.
                    Return CType(Me(Me.tableSampleEvent.SampleEvent_TreatmentUnitColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'SampleEvent_TreatmentUnit' in table 'SampleEvent' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSampleEvent.SampleEvent_TreatmentUnitColumn) = value
            End Set
        End Property
        
        Public Property SampleEvent_CreatedBy() As String
            Get
                Try 
                    ' Created and modified columns hold who as String and when as Date. Each is
                    ' guarded, so reading one never filled throws StrongTypingException.
                    Return CType(Me(Me.tableSampleEvent.SampleEvent_CreatedByColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'SampleEvent_CreatedBy' in table 'SampleEvent' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSampleEvent.SampleEvent_CreatedByColumn) = value
            End Set
        End Property
        
        Public Property SampleEvent_CreatedDate() As Date
            Get
                Try 
                    ' Date read; DBNull becomes StrongTypingException naming
                    ' 'SampleEvent_CreatedDate'.
                    Return CType(Me(Me.tableSampleEvent.SampleEvent_CreatedDateColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'SampleEvent_CreatedDate' in table 'SampleEvent' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSampleEvent.SampleEvent_CreatedDateColumn) = value
            End Set
        End Property
        
        Public Property SampleEvent_ModifiedBy() As String
            Get
                Try 
                    Return CType(Me(Me.tableSampleEvent.SampleEvent_ModifiedByColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'SampleEvent_ModifiedBy' in table 'SampleEvent' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSampleEvent.SampleEvent_ModifiedByColumn) = value
            End Set
        End Property
        
        Public Property SampleEvent_ModifiedDate() As Date
            Get
                Try 
                    ' Guarded read of the last modification time.
                    Return CType(Me(Me.tableSampleEvent.SampleEvent_ModifiedDateColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'SampleEvent_ModifiedDate' in table 'SampleEvent' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSampleEvent.SampleEvent_ModifiedDateColumn) = value
            End Set
        End Property
        
        Public Property MacroPlotRow() As MacroPlotRow
            Get
                ' The macro plot the event belongs to, through MacroPlot_SampleEvent_FK, or
                ' Nothing when there is no match.
                Return CType(Me.GetParentRow(Me.Table.ParentRelations("MacroPlot_SampleEvent_FK")),MacroPlotRow)
            End Get
            Set
                ' Copies the plot's key into this row's foreign-key columns, moving the event to
                ' that plot.
                Me.SetParentRow(value, Me.Table.ParentRelations("MacroPlot_SampleEvent_FK"))
            End Set
        End Property
        
        ''' <summary>
        ''' Null test for the default monitoring status.
        ''' </summary>
        Public Function IsSampleEvent_DefaultMonitoringStatusNull() As Boolean
            Return Me.IsNull(Me.tableSampleEvent.SampleEvent_DefaultMonitoringStatusColumn)
        End Function
        
        ''' <summary>
        ''' Null test for Who.
        ''' </summary>
        Public Function IsSampleEvent_WhoNull() As Boolean
            Return Me.IsNull(Me.tableSampleEvent.SampleEvent_WhoColumn)
        End Function
        
        ''' <summary>
        ''' Null test for the comment.
        ''' </summary>
        Public Function IsSampleEvent_CommentNull() As Boolean
            Return Me.IsNull(Me.tableSampleEvent.SampleEvent_CommentColumn)
        End Function
        
        ''' <summary>
        ''' Links to protocols through SampleEvent_MM_SampleEvent_Protocol_FK; each
        ''' MM_SampleEvent_ProtocolRow holds the protocol's Guid.
        ''' </summary>
        Public Function GetMM_SampleEvent_ProtocolRows() As MM_SampleEvent_ProtocolRow()
            If (Me.Table.ChildRelations("SampleEvent_MM_SampleEvent_Protocol_FK") Is Nothing) Then
                Return New MM_SampleEvent_ProtocolRow(-1) {}
            Else
                Return CType(MyBase.GetChildRows(Me.Table.ChildRelations("SampleEvent_MM_SampleEvent_Protocol_FK")),MM_SampleEvent_ProtocolRow())
            End If
        End Function
        
        ''' <summary>
        ''' Monitoring-status links of this event; the array is empty when the relation is missing.
        ''' </summary>
        Public Function GetMM_MonitoringStatus_SampleEventRows() As MM_MonitoringStatus_SampleEventRow()
            If (Me.Table.ChildRelations("SampleEvent_MM_MonitoringStatus_SampleEvent_FK") Is Nothing) Then
                Return New MM_MonitoringStatus_SampleEventRow(-1) {}
            Else
                Return CType(MyBase.GetChildRows(Me.Table.ChildRelations("SampleEvent_MM_MonitoringStatus_SampleEvent_FK")),MM_MonitoringStatus_SampleEventRow())
            End If
        End Function
        
        ''' <summary>
        ''' Sample data rows through the relation named SampleEvent_SampleData. The cast needs the
        ''' returned array to be typed SampleDataRow().
        ''' </summary>
        Public Function GetSampleDataRows() As SampleDataRow()
            If (Me.Table.ChildRelations("SampleEvent_SampleData") Is Nothing) Then
                Return New SampleDataRow(-1) {}
            Else
                Return CType(MyBase.GetChildRows(Me.Table.ChildRelations("SampleEvent_SampleData")),SampleDataRow())
            End If
        End Function
    End Class
    
    '''<summary>
    '''Row event argument class
    '''</summary>
    Public Class SampleEventRowChangeEvent
        Inherits Global.System.EventArgs
        
        ''' <summary>
        ''' Sample-event row reported by the event.
        ''' </summary>
        Private eventRow As SampleEventRow
        
        Private eventAction As Global.System.Data.DataRowAction
        
        ''' <summary>
        ''' Stores row and action as given.
        ''' </summary>
        Public Sub New(ByVal row As SampleEventRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        ''' <summary>
        ''' Typed row.
        ''' </summary>
        Public ReadOnly Property Row() As SampleEventRow
            Get
                Return Me.eventRow
            End Get
        End Property
        
        ''' <summary>
        ''' The change kind.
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
        ''' Cached LU_DataLevelDataTable.
        ''' </summary>
        Private tableLU_DataLevel As LU_DataLevelDataTable
        
        ''' <summary>
        ''' Built only from the table's row builder.
        ''' </summary>
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            ' The cast fails for a builder of another table type.
            Me.tableLU_DataLevel = CType(Me.Table,LU_DataLevelDataTable)
        End Sub
        
        Public Property LU_DataLevel_GUID() As System.Guid
            Get
                ' Unguarded key read.
                Return CType(Me(Me.tableLU_DataLevel.LU_DataLevel_GUIDColumn),System.Guid)
            End Get
            Set
                Me(Me.tableLU_DataLevel.LU_DataLevel_GUIDColumn) = value
            End Set
        End Property
        
        Public Property LU_DataLevel_Name() As String
            Get
                Try 
                    ' Guarded name read; DBNull throws StrongTypingException naming
                    ' 'LU_DataLevel_Name'.
                    Return CType(Me(Me.tableLU_DataLevel.LU_DataLevel_NameColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'LU_DataLevel_Name' in table 'LU_DataLevel' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableLU_DataLevel.LU_DataLevel_NameColumn) = value
            End Set
        End Property
        
        Public Property LU_DataLevel_Description() As String
            Get
                Try 
                    ' Guarded description read.
                    Return CType(Me(Me.tableLU_DataLevel.LU_DataLevel_DescriptionColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'LU_DataLevel_Description' in table 'LU_DataLevel' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableLU_DataLevel.LU_DataLevel_DescriptionColumn) = value
            End Set
        End Property
    End Class
    
    '''<summary>
    '''Row event argument class
    '''</summary>
    Public Class LU_DataLevelRowChangeEvent
        Inherits Global.System.EventArgs
        
        ''' <summary>
        ''' Data-level row reported by the event.
        ''' </summary>
        Private eventRow As LU_DataLevelRow
        
        Private eventAction As Global.System.Data.DataRowAction
        
        ''' <summary>
        ''' Stores row and action unchecked.
        ''' </summary>
        Public Sub New(ByVal row As LU_DataLevelRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        ''' <summary>
        ''' Typed row.
        ''' </summary>
        Public ReadOnly Property Row() As LU_DataLevelRow
            Get
                Return Me.eventRow
            End Get
        End Property
        
        ''' <summary>
        ''' The change kind.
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
    Partial Public Class LU_UnitRow
        Inherits Global.System.Data.DataRow
        
        ''' <summary>
        ''' Cached LU_UnitDataTable.
        ''' </summary>
        Private tableLU_Unit As LU_UnitDataTable
        
        ''' <summary>
        ''' Built only through the table's row builder.
        ''' </summary>
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            ' The cast fails for a builder of another table type.
            Me.tableLU_Unit = CType(Me.Table,LU_UnitDataTable)
        End Sub
        
        Public Property LU_Unit_GUID() As System.Guid
            Get
                ' Unguarded key read.
                Return CType(Me(Me.tableLU_Unit.LU_Unit_GUIDColumn),System.Guid)
            End Get
            Set
                Me(Me.tableLU_Unit.LU_Unit_GUIDColumn) = value
            End Set
        End Property
        
        Public Property LU_Unit_Name() As String
            Get
                Try 
                    ' Every text column of the unit from here on is guarded and has a
                    ' test-and-clear pair below. A DBNull Name throws StrongTypingException.
                    Return CType(Me(Me.tableLU_Unit.LU_Unit_NameColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'LU_Unit_Name' in table 'LU_Unit' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableLU_Unit.LU_Unit_NameColumn) = value
            End Set
        End Property
        
        Public Property LU_Unit_Symbol() As String
            Get
                Try 
                    ' Guarded symbol read.
                    Return CType(Me(Me.tableLU_Unit.LU_Unit_SymbolColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'LU_Unit_Symbol' in table 'LU_Unit' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableLU_Unit.LU_Unit_SymbolColumn) = value
            End Set
        End Property
        
        Public Property LU_Unit_System() As String
            Get
                Try 
                    ' Guarded read of System.
                    Return CType(Me(Me.tableLU_Unit.LU_Unit_SystemColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'LU_Unit_System' in table 'LU_Unit' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableLU_Unit.LU_Unit_SystemColumn) = value
            End Set
        End Property
        
        Public Property LU_Unit_Description() As String
            Get
                Try 
                    ' Guarded description read.
                    Return CType(Me(Me.tableLU_Unit.LU_Unit_DescriptionColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'LU_Unit_Description' in table 'LU_Unit' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableLU_Unit.LU_Unit_DescriptionColumn) = value
            End Set
        End Property
        
        Public Property LU_Unit_Format() As String
            Get
                Try 
                    ' Guarded format read.
                    Return CType(Me(Me.tableLU_Unit.LU_Unit_FormatColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'LU_Unit_Format' in table 'LU_Unit' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableLU_Unit.LU_Unit_FormatColumn) = value
            End Set
        End Property
        
        Public Property LU_Unit_Type() As String
            Get
                Try 
                    ' Guarded type read.
                    Return CType(Me(Me.tableLU_Unit.LU_Unit_TypeColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'LU_Unit_Type' in table 'LU_Unit' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableLU_Unit.LU_Unit_TypeColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' Null test for Name.
        ''' </summary>
        Public Function IsLU_Unit_NameNull() As Boolean
            Return Me.IsNull(Me.tableLU_Unit.LU_Unit_NameColumn)
        End Function
        
        ''' <summary>
        ''' Clears Name to DBNull; LU_Unit_Name then throws until a value is written.
        ''' </summary>
        Public Sub SetLU_Unit_NameNull()
            Me(Me.tableLU_Unit.LU_Unit_NameColumn) = Global.System.Convert.DBNull
        End Sub
        
        ''' <summary>
        ''' Null test for Symbol.
        ''' </summary>
        Public Function IsLU_Unit_SymbolNull() As Boolean
            Return Me.IsNull(Me.tableLU_Unit.LU_Unit_SymbolColumn)
        End Function
        
        ''' <summary>
        ''' Clears Symbol.
        ''' </summary>
        Public Sub SetLU_Unit_SymbolNull()
            Me(Me.tableLU_Unit.LU_Unit_SymbolColumn) = Global.System.Convert.DBNull
        End Sub
        
        ''' <summary>
        ''' Null test for System.
        ''' </summary>
        Public Function IsLU_Unit_SystemNull() As Boolean
            Return Me.IsNull(Me.tableLU_Unit.LU_Unit_SystemColumn)
        End Function
        
        ''' <summary>
        ''' Clears System.
        ''' </summary>
        Public Sub SetLU_Unit_SystemNull()
            Me(Me.tableLU_Unit.LU_Unit_SystemColumn) = Global.System.Convert.DBNull
        End Sub
        
        ''' <summary>
        ''' Null test for Description.
        ''' </summary>
        Public Function IsLU_Unit_DescriptionNull() As Boolean
            Return Me.IsNull(Me.tableLU_Unit.LU_Unit_DescriptionColumn)
        End Function
        
        ''' <summary>
        ''' Clears Description.
        ''' </summary>
        Public Sub SetLU_Unit_DescriptionNull()
            Me(Me.tableLU_Unit.LU_Unit_DescriptionColumn) = Global.System.Convert.DBNull
        End Sub
        
        ''' <summary>
        ''' Null test for Format.
        ''' </summary>
        Public Function IsLU_Unit_FormatNull() As Boolean
            Return Me.IsNull(Me.tableLU_Unit.LU_Unit_FormatColumn)
        End Function
        
        ''' <summary>
        ''' Clears Format.
        ''' </summary>
        Public Sub SetLU_Unit_FormatNull()
            Me(Me.tableLU_Unit.LU_Unit_FormatColumn) = Global.System.Convert.DBNull
        End Sub
        
        ''' <summary>
        ''' Null test for Type.
        ''' </summary>
        Public Function IsLU_Unit_TypeNull() As Boolean
            Return Me.IsNull(Me.tableLU_Unit.LU_Unit_TypeColumn)
        End Function
        
        ''' <summary>
        ''' Clears Type to DBNull.
        ''' </summary>
        Public Sub SetLU_Unit_TypeNull()
            Me(Me.tableLU_Unit.LU_Unit_TypeColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Row event argument class
    '''</summary>
    Public Class LU_UnitRowChangeEvent
        Inherits Global.System.EventArgs
        
        ''' <summary>
        ''' Unit row reported by the event.
        ''' </summary>
        Private eventRow As LU_UnitRow
        
        Private eventAction As Global.System.Data.DataRowAction
        
        ''' <summary>
        ''' Stores row and action unchecked.
        ''' </summary>
        Public Sub New(ByVal row As LU_UnitRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        ''' <summary>
        ''' Typed row.
        ''' </summary>
        Public ReadOnly Property Row() As LU_UnitRow
            Get
                Return Me.eventRow
            End Get
        End Property
        
        ''' <summary>
        ''' The change kind.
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
        ''' Cached LU_DataTypeDataTable.
        ''' </summary>
        Private tableLU_DataType As LU_DataTypeDataTable
        
        ''' <summary>
        ''' Built only through the table's row builder.
        ''' </summary>
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            ' The cast fails for a builder of another table type.
            Me.tableLU_DataType = CType(Me.Table,LU_DataTypeDataTable)
        End Sub
        
        Public Property LU_DataType_GUID() As System.Guid
            Get
                ' Unguarded key read.
                Return CType(Me(Me.tableLU_DataType.LU_DataType_GUIDColumn),System.Guid)
            End Get
            Set
                Me(Me.tableLU_DataType.LU_DataType_GUIDColumn) = value
            End Set
        End Property
        
        Public Property LU_DataType_Name() As String
            Get
                Try 
                    ' Guarded name read.
                    Return CType(Me(Me.tableLU_DataType.LU_DataType_NameColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'LU_DataType_Name' in table 'LU_DataType' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableLU_DataType.LU_DataType_NameColumn) = value
            End Set
        End Property
        
        Public Property LU_DataType_Description() As String
            Get
                Try 
                    ' Guarded description read.
                    Return CType(Me(Me.tableLU_DataType.LU_DataType_DescriptionColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'LU_DataType_Description' in table 'LU_DataType' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableLU_DataType.LU_DataType_DescriptionColumn) = value
            End Set
        End Property
        
        Public Property LU_DataType_Precision() As Boolean
            Get
                ' The five Boolean columns from here down are unguarded, so DBNull throws
                ' InvalidCastException. Each holds one True/False flag per data type.
                Return CType(Me(Me.tableLU_DataType.LU_DataType_PrecisionColumn),Boolean)
            End Get
            Set
                Me(Me.tableLU_DataType.LU_DataType_PrecisionColumn) = value
            End Set
        End Property
        
        Public Property LU_DataType_DefaultValue() As Boolean
            Get
                ' Unguarded Boolean read.
                Return CType(Me(Me.tableLU_DataType.LU_DataType_DefaultValueColumn),Boolean)
            End Get
            Set
                Me(Me.tableLU_DataType.LU_DataType_DefaultValueColumn) = value
            End Set
        End Property
        
        Public Property LU_DataType_MinimumValue() As Boolean
            Get
                ' Unguarded Boolean read.
                Return CType(Me(Me.tableLU_DataType.LU_DataType_MinimumValueColumn),Boolean)
            End Get
            Set
                Me(Me.tableLU_DataType.LU_DataType_MinimumValueColumn) = value
            End Set
        End Property
        
        Public Property LU_DataType_MaximumValue() As Boolean
            Get
                ' Unguarded Boolean read.
                Return CType(Me(Me.tableLU_DataType.LU_DataType_MaximumValueColumn),Boolean)
            End Get
            Set
                Me(Me.tableLU_DataType.LU_DataType_MaximumValueColumn) = value
            End Set
        End Property
        
        Public Property LU_DataType_ValueLength() As Boolean
            Get
                ' Unguarded Boolean read; writing goes through the indexer like every other
                ' setter.
                Return CType(Me(Me.tableLU_DataType.LU_DataType_ValueLengthColumn),Boolean)
            End Get
            Set
                Me(Me.tableLU_DataType.LU_DataType_ValueLengthColumn) = value
            End Set
        End Property
    End Class
    
    '''<summary>
    '''Row event argument class
    '''</summary>
    Public Class LU_DataTypeRowChangeEvent
        Inherits Global.System.EventArgs
        
        ''' <summary>
        ''' Data-type row reported by the event.
        ''' </summary>
        Private eventRow As LU_DataTypeRow
        
        Private eventAction As Global.System.Data.DataRowAction
        
        ''' <summary>
        ''' Stores row and action unchecked.
        ''' </summary>
        Public Sub New(ByVal row As LU_DataTypeRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        ''' <summary>
        ''' Typed row.
        ''' </summary>
        Public ReadOnly Property Row() As LU_DataTypeRow
            Get
                Return Me.eventRow
            End Get
        End Property
        
        ''' <summary>
        ''' The change kind.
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
    Partial Public Class MethodAttributeCodeRow
        Inherits Global.System.Data.DataRow
        
        ''' <summary>
        ''' Cached MethodAttributeCodeDataTable.
        ''' </summary>
        Private tableMethodAttributeCode As MethodAttributeCodeDataTable
        
        ''' <summary>
        ''' Built only from the table's row builder.
        ''' </summary>
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            ' The cast fails for a builder of another table type.
            Me.tableMethodAttributeCode = CType(Me.Table,MethodAttributeCodeDataTable)
        End Sub
        
        Public Property MethodAttributeCode_GUID() As System.Guid
            Get
                ' Unguarded key read.
                Return CType(Me(Me.tableMethodAttributeCode.MethodAttributeCode_GUIDColumn),System.Guid)
            End Get
            Set
                Me(Me.tableMethodAttributeCode.MethodAttributeCode_GUIDColumn) = value
            End Set
        End Property
        
        Public Property MethodAttributeCode_MethodAttribute_GUID() As System.Guid
            Get
                ' Guid of the method attribute this code belongs to, unguarded.
                Return CType(Me(Me.tableMethodAttributeCode.MethodAttributeCode_MethodAttribute_GUIDColumn),System.Guid)
            End Get
            Set
                Me(Me.tableMethodAttributeCode.MethodAttributeCode_MethodAttribute_GUIDColumn) = value
            End Set
        End Property
        
        Public Property MethodAttributeCode_Code() As String
            Get
                Try 
                    ' Guarded code read; DBNull throws StrongTypingException naming
                    ' 'MethodAttributeCode_Code'.
                    Return CType(Me(Me.tableMethodAttributeCode.MethodAttributeCode_CodeColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'MethodAttributeCode_Code' in table 'MethodAttributeCode' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableMethodAttributeCode.MethodAttributeCode_CodeColumn) = value
            End Set
        End Property
        
        Public Property MethodAttributeCode_Text() As String
            Get
                Try 
                    ' Guarded text read; IsMethodAttributeCode_TextNull tests it.
                    Return CType(Me(Me.tableMethodAttributeCode.MethodAttributeCode_TextColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'MethodAttributeCode_Text' in table 'MethodAttributeCode' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableMethodAttributeCode.MethodAttributeCode_TextColumn) = value
            End Set
        End Property
        
        Public Property MethodAttributeCode_Active() As Boolean
            Get
                ' Unguarded Boolean; DBNull throws InvalidCastException.
                Return CType(Me(Me.tableMethodAttributeCode.MethodAttributeCode_ActiveColumn),Boolean)
            End Get
            Set
                Me(Me.tableMethodAttributeCode.MethodAttributeCode_ActiveColumn) = value
            End Set
        End Property
        
        Public Property MethodAttributeCode_Order() As Double
            Get
                Try 
                    ' Double order, guarded. A stored 3 returns 3.0; an empty cell throws
                    ' StrongTypingException.
                    Return CType(Me(Me.tableMethodAttributeCode.MethodAttributeCode_OrderColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'MethodAttributeCode_Order' in table 'MethodAttributeCode' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableMethodAttributeCode.MethodAttributeCode_OrderColumn) = value
            End Set
        End Property
        
        Public Property MethodAttributeCode_Description() As String
            Get
                Try 
                    ' Guarded description read.
                    Return CType(Me(Me.tableMethodAttributeCode.MethodAttributeCode_DescriptionColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'MethodAttributeCode_Description' in table 'MethodAttributeCode' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableMethodAttributeCode.MethodAttributeCode_DescriptionColumn) = value
            End Set
        End Property
        
        Public Property MethodAttributeCode_MethodAttribute_ID() As Integer
            Get
                ' Integer ID of the method attribute, read without a guard, so DBNull throws
                ' InvalidCastException.
                Return CType(Me(Me.tableMethodAttributeCode.MethodAttributeCode_MethodAttribute_IDColumn),Integer)
            End Get
            Set
                Me(Me.tableMethodAttributeCode.MethodAttributeCode_MethodAttribute_IDColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' Clears Code to DBNull; MethodAttributeCode_Code then throws StrongTypingException.
        ''' </summary>
        Public Sub SetMethodAttributeCode_CodeNull()
            Me(Me.tableMethodAttributeCode.MethodAttributeCode_CodeColumn) = Global.System.Convert.DBNull
        End Sub
        
        ''' <summary>
        ''' Null test for Text.
        ''' </summary>
        Public Function IsMethodAttributeCode_TextNull() As Boolean
            Return Me.IsNull(Me.tableMethodAttributeCode.MethodAttributeCode_TextColumn)
        End Function
        
        ''' <summary>
        ''' Clears Text.
        ''' </summary>
        Public Sub SetMethodAttributeCode_TextNull()
            Me(Me.tableMethodAttributeCode.MethodAttributeCode_TextColumn) = Global.System.Convert.DBNull
        End Sub
        
        ''' <summary>
        ''' Null test for Order; check it before reading the Double.
        ''' </summary>
        Public Function IsMethodAttributeCode_OrderNull() As Boolean
            Return Me.IsNull(Me.tableMethodAttributeCode.MethodAttributeCode_OrderColumn)
        End Function
        
        ''' <summary>
        ''' Clears Order.
        ''' </summary>
        Public Sub SetMethodAttributeCode_OrderNull()
            Me(Me.tableMethodAttributeCode.MethodAttributeCode_OrderColumn) = Global.System.Convert.DBNull
        End Sub
        
        ''' <summary>
        ''' Null test for Description.
        ''' </summary>
        Public Function IsMethodAttributeCode_DescriptionNull() As Boolean
            Return Me.IsNull(Me.tableMethodAttributeCode.MethodAttributeCode_DescriptionColumn)
        End Function
        
        ''' <summary>
        ''' Clears Description.
        ''' </summary>
        Public Sub SetMethodAttributeCode_DescriptionNull()
            Me(Me.tableMethodAttributeCode.MethodAttributeCode_DescriptionColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Row event argument class
    '''</summary>
    Public Class MethodAttributeCodeRowChangeEvent
        Inherits Global.System.EventArgs
        
        ''' <summary>
        ''' Method-attribute-code row reported by the event.
        ''' </summary>
        Private eventRow As MethodAttributeCodeRow
        
        Private eventAction As Global.System.Data.DataRowAction
        
        ''' <summary>
        ''' Stores row and action unchecked.
        ''' </summary>
        Public Sub New(ByVal row As MethodAttributeCodeRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        ''' <summary>
        ''' Typed row.
        ''' </summary>
        Public ReadOnly Property Row() As MethodAttributeCodeRow
            Get
                Return Me.eventRow
            End Get
        End Property
        
        ''' <summary>
        ''' The change kind.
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
    Partial Public Class SampleAttributeCodeRow
        Inherits Global.System.Data.DataRow
        
        ''' <summary>
        ''' Cached SampleAttributeCodeDataTable; this class mirrors MethodAttributeCodeRow for
        ''' sample attributes.
        ''' </summary>
        Private tableSampleAttributeCode As SampleAttributeCodeDataTable
        
        ''' <summary>
        ''' Built only from the table's row builder.
        ''' </summary>
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            ' The cast fails for a builder of another table type.
            Me.tableSampleAttributeCode = CType(Me.Table,SampleAttributeCodeDataTable)
        End Sub
        
        Public Property SampleAttributeCode_GUID() As System.Guid
            Get
                ' Unguarded key read.
                Return CType(Me(Me.tableSampleAttributeCode.SampleAttributeCode_GUIDColumn),System.Guid)
            End Get
            Set
                Me(Me.tableSampleAttributeCode.SampleAttributeCode_GUIDColumn) = value
            End Set
        End Property
        
        Public Property SampleAttributeCode_SampleAttribute_GUID() As System.Guid
            Get
                ' Owning sample attribute's Guid, unguarded.
                Return CType(Me(Me.tableSampleAttributeCode.SampleAttributeCode_SampleAttribute_GUIDColumn),System.Guid)
            End Get
            Set
                Me(Me.tableSampleAttributeCode.SampleAttributeCode_SampleAttribute_GUIDColumn) = value
            End Set
        End Property
        
        Public Property SampleAttributeCode_Code() As System.String
            Get
                Try 
                    ' Guarded code read; IsSampleAttributeCode_CodeNull tests it.
                    Return CType(Me(Me.tableSampleAttributeCode.SampleAttributeCode_CodeColumn),System.String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'SampleAttributeCode_Code' in table 'SampleAttributeCode' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSampleAttributeCode.SampleAttributeCode_CodeColumn) = value
            End Set
        End Property
        
        Public Property SampleAttributeCode_Text() As System.String
            Get
                Try 
                    ' Guarded text read.
                    Return CType(Me(Me.tableSampleAttributeCode.SampleAttributeCode_TextColumn),System.String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'SampleAttributeCode_Text' in table 'SampleAttributeCode' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSampleAttributeCode.SampleAttributeCode_TextColumn) = value
            End Set
        End Property
        
        Public Property SampleAttributeCode_Active() As Boolean
            Get
                ' Unguarded Boolean read.
                Return CType(Me(Me.tableSampleAttributeCode.SampleAttributeCode_ActiveColumn),Boolean)
            End Get
            Set
                Me(Me.tableSampleAttributeCode.SampleAttributeCode_ActiveColumn) = value
            End Set
        End Property
        
        Public Property SampleAttributeCode_Order() As Double
            Get
                Try 
                    ' Guarded Double read of the order; DBNull throws StrongTypingException.
                    Return CType(Me(Me.tableSampleAttributeCode.SampleAttributeCode_OrderColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'SampleAttributeCode_Order' in table 'SampleAttributeCode' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSampleAttributeCode.SampleAttributeCode_OrderColumn) = value
            End Set
        End Property
        
        Public Property SampleAttributeCode_Description() As System.String
            Get
                Try 
                    ' Guarded description read.
                    Return CType(Me(Me.tableSampleAttributeCode.SampleAttributeCode_DescriptionColumn),System.String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'SampleAttributeCode_Description' in table 'SampleAttributeCode' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSampleAttributeCode.SampleAttributeCode_DescriptionColumn) = value
            End Set
        End Property
        
        Public Property SampleAttributeCode_SampleAttribute_ID() As Integer
            Get
                ' Unguarded Integer ID of the sample attribute.
                Return CType(Me(Me.tableSampleAttributeCode.SampleAttributeCode_SampleAttribute_IDColumn),Integer)
            End Get
            Set
                Me(Me.tableSampleAttributeCode.SampleAttributeCode_SampleAttribute_IDColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' True when Code is DBNull.
        ''' </summary>
        Public Function IsSampleAttributeCode_CodeNull() As Boolean
            Return Me.IsNull(Me.tableSampleAttributeCode.SampleAttributeCode_CodeColumn)
        End Function
        
        ''' <summary>
        ''' Clears Code to DBNull.
        ''' </summary>
        Public Sub SetSampleAttributeCode_CodeNull()
            Me(Me.tableSampleAttributeCode.SampleAttributeCode_CodeColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Row event argument class
    '''</summary>
    Public Class SampleAttributeCodeRowChangeEvent
        Inherits Global.System.EventArgs
        
        ''' <summary>
        ''' Sample-attribute-code row reported by the event.
        ''' </summary>
        Private eventRow As SampleAttributeCodeRow
        
        Private eventAction As Global.System.Data.DataRowAction
        
        ''' <summary>
        ''' Stores row and action unchecked.
        ''' </summary>
        Public Sub New(ByVal row As SampleAttributeCodeRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        ''' <summary>
        ''' Typed row.
        ''' </summary>
        Public ReadOnly Property Row() As SampleAttributeCodeRow
            Get
                Return Me.eventRow
            End Get
        End Property
        
        ''' <summary>
        ''' The change kind.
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
        ''' Cached link table; each row pairs a sample event with a protocol.
        ''' </summary>
        Private tableMM_SampleEvent_Protocol As MM_SampleEvent_ProtocolDataTable
        
        ''' <summary>
        ''' Built only through the table's row builder.
        ''' </summary>
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            ' The cast fails for a builder of another table type.
            Me.tableMM_SampleEvent_Protocol = CType(Me.Table,MM_SampleEvent_ProtocolDataTable)
        End Sub
        
        Public Property MM_SampleEvent_GUID() As System.Guid
            Get
                ' Sample-event side of the link, read unguarded.
                Return CType(Me(Me.tableMM_SampleEvent_Protocol.MM_SampleEvent_GUIDColumn),System.Guid)
            End Get
            Set
                Me(Me.tableMM_SampleEvent_Protocol.MM_SampleEvent_GUIDColumn) = value
            End Set
        End Property
        
        Public Property MM_Protocol_GUID() As System.Guid
            Get
                ' Protocol side of the link, read unguarded; no protocol row navigation is offered
                ' here, only the Guid.
                Return CType(Me(Me.tableMM_SampleEvent_Protocol.MM_Protocol_GUIDColumn),System.Guid)
            End Get
            Set
                Me(Me.tableMM_SampleEvent_Protocol.MM_Protocol_GUIDColumn) = value
            End Set
        End Property
        
        Public Property SampleEventRow() As SampleEventRow
            Get
                ' The sample event of this link, or Nothing when its Guid matches no event.
                Return CType(Me.GetParentRow(Me.Table.ParentRelations("SampleEvent_MM_SampleEvent_Protocol_FK")),SampleEventRow)
            End Get
            Set
                ' Copies the event's key into this link row.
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
        ''' Link row reported by the event.
        ''' </summary>
        Private eventRow As MM_SampleEvent_ProtocolRow
        
        Private eventAction As Global.System.Data.DataRowAction
        
        ''' <summary>
        ''' Stores row and action unchecked.
        ''' </summary>
        Public Sub New(ByVal row As MM_SampleEvent_ProtocolRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        ''' <summary>
        ''' Typed row.
        ''' </summary>
        Public ReadOnly Property Row() As MM_SampleEvent_ProtocolRow
            Get
                Return Me.eventRow
            End Get
        End Property
        
        ''' <summary>
        ''' The change kind.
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
    Partial Public Class OrganizationRow
        Inherits Global.System.Data.DataRow
        
        ''' <summary>
        ''' Cached OrganizationDataTable.
        ''' </summary>
        Private tableOrganization As OrganizationDataTable
        
        ''' <summary>
        ''' Built only from the table's row builder.
        ''' </summary>
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            ' The cast fails for a builder of another table type.
            Me.tableOrganization = CType(Me.Table,OrganizationDataTable)
        End Sub
        
        Public Property Organization_GUID() As System.Guid
            Get
                ' Unguarded key read.
                Return CType(Me(Me.tableOrganization.Organization_GUIDColumn),System.Guid)
            End Get
            Set
                Me(Me.tableOrganization.Organization_GUIDColumn) = value
            End Set
        End Property
        
        Public Property Organization_OrganizationGroup_GUID() As System.Guid
            Get
                Try 
                    ' Guarded Guid read: an organization may have no group, and reading the Guid
                    ' then throws StrongTypingException; use
                    ' IsOrganization_OrganizationGroup_GUIDNull first.
                    Return CType(Me(Me.tableOrganization.Organization_OrganizationGroup_GUIDColumn),System.Guid)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Organization_OrganizationGroup_GUID' in table 'Organization' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableOrganization.Organization_OrganizationGroup_GUIDColumn) = value
            End Set
        End Property
        
        Public Property Organization_Name() As String
            Get
                Try 
                    ' Guarded name read.
                    Return CType(Me(Me.tableOrganization.Organization_NameColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Organization_Name' in table 'Organization' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableOrganization.Organization_NameColumn) = value
            End Set
        End Property
        
        Public Property Organization_Description() As String
            Get
                Try 
                    ' Guarded description read.
                    Return CType(Me(Me.tableOrganization.Organization_DescriptionColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Organization_Description' in table 'Organization' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableOrganization.Organization_DescriptionColumn) = value
            End Set
        End Property
        
        Public Property OrganizationGroupRow() As OrganizationGroupRow
            Get
                ' Group of this organization through OrganizationGroup_Organization_FK1, or
                ' Nothing when the group Guid is empty or matches no group.
                Return CType(Me.GetParentRow(Me.Table.ParentRelations("OrganizationGroup_Organization_FK1")),OrganizationGroupRow)
            End Get
            Set
                ' Copies the group's key into this row; Nothing clears the group link to DBNull.
                Me.SetParentRow(value, Me.Table.ParentRelations("OrganizationGroup_Organization_FK1"))
            End Set
        End Property
        
        ''' <summary>
        ''' True when the organization has no group Guid.
        ''' </summary>
        Public Function IsOrganization_OrganizationGroup_GUIDNull() As Boolean
            Return Me.IsNull(Me.tableOrganization.Organization_OrganizationGroup_GUIDColumn)
        End Function
        
        ''' <summary>
        ''' Detaches the organization from its group by writing DBNull.
        ''' </summary>
        Public Sub SetOrganization_OrganizationGroup_GUIDNull()
            Me(Me.tableOrganization.Organization_OrganizationGroup_GUIDColumn) = Global.System.Convert.DBNull
        End Sub
        
        ''' <summary>
        ''' Null test for Name.
        ''' </summary>
        Public Function IsOrganization_NameNull() As Boolean
            Return Me.IsNull(Me.tableOrganization.Organization_NameColumn)
        End Function
        
        ''' <summary>
        ''' Clears Name.
        ''' </summary>
        Public Sub SetOrganization_NameNull()
            Me(Me.tableOrganization.Organization_NameColumn) = Global.System.Convert.DBNull
        End Sub
        
        ''' <summary>
        ''' Null test for Description.
        ''' </summary>
        Public Function IsOrganization_DescriptionNull() As Boolean
            Return Me.IsNull(Me.tableOrganization.Organization_DescriptionColumn)
        End Function
        
        ''' <summary>
        ''' Clears Description.
        ''' </summary>
        Public Sub SetOrganization_DescriptionNull()
            Me(Me.tableOrganization.Organization_DescriptionColumn) = Global.System.Convert.DBNull
        End Sub
        
        ''' <summary>
        ''' Method links of this organization through Organization_MM_Organization_Method_FK1; the
        ''' array is empty when the relation is missing.
        ''' </summary>
        Public Function GetMM_Organization_MethodRows() As MM_Organization_MethodRow()
            If (Me.Table.ChildRelations("Organization_MM_Organization_Method_FK1") Is Nothing) Then
                Return New MM_Organization_MethodRow(-1) {}
            Else
                Return CType(MyBase.GetChildRows(Me.Table.ChildRelations("Organization_MM_Organization_Method_FK1")),MM_Organization_MethodRow())
            End If
        End Function
    End Class
    
    '''<summary>
    '''Row event argument class
    '''</summary>
    Public Class OrganizationRowChangeEvent
        Inherits Global.System.EventArgs
        
        ''' <summary>
        ''' Organization row reported by the event.
        ''' </summary>
        Private eventRow As OrganizationRow
        
        Private eventAction As Global.System.Data.DataRowAction
        
        ''' <summary>
        ''' Stores row and action unchecked.
        ''' </summary>
        Public Sub New(ByVal row As OrganizationRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        ''' <summary>
        ''' Typed row.
        ''' </summary>
        Public ReadOnly Property Row() As OrganizationRow
            Get
                Return Me.eventRow
            End Get
        End Property
        
        ''' <summary>
        ''' The change kind.
        ''' </summary>
        Public ReadOnly Property Action() As Global.System.Data.DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class
    
    Partial Public Class OrganizationGroupRow
        
        ''' <summary>
        ''' Caches the table, cast to OrganizationGroupDataTable, in tableOrganizationGroup; the
        ''' cast fails for a builder of another table type.
        ''' </summary>
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableOrganizationGroup = CType(Me.Table,OrganizationGroupDataTable)
        End Sub
        
        Public Property OrganizationGroup_GUID() As System.Guid
            Get
                ' Unguarded key read.
                Return CType(Me(Me.tableOrganizationGroup.OrganizationGroup_GUIDColumn),System.Guid)
            End Get
            Set
                Me(Me.tableOrganizationGroup.OrganizationGroup_GUIDColumn) = value
            End Set
        End Property
        
        Public Property OrganizationGroup_Name() As String
            Get
                Try 
                    ' Guarded name read; DBNull throws StrongTypingException naming
                    ' 'OrganizationGroup_Name'.
                    Return CType(Me(Me.tableOrganizationGroup.OrganizationGroup_NameColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'OrganizationGroup_Name' in table 'OrganizationGroup' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableOrganizationGroup.OrganizationGroup_NameColumn) = value
            End Set
        End Property
        
        Public Property OrganizationGroup_Description() As String
            Get
                Try 
                    ' Guarded description read.
                    Return CType(Me(Me.tableOrganizationGroup.OrganizationGroup_DescriptionColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'OrganizationGroup_Description' in table 'OrganizationGroup' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableOrganizationGroup.OrganizationGroup_DescriptionColumn) = value
            End Set
        End Property
    End Class
    
    '''<summary>
    '''Row event argument class
    '''</summary>
    Public Class OrganizationGroupRowChangeEvent
        Inherits Global.System.EventArgs
        
        ''' <summary>
        ''' Organization-group row reported by the event.
        ''' </summary>
        Private eventRow As OrganizationGroupRow
        
        Private eventAction As Global.System.Data.DataRowAction
        
        ''' <summary>
        ''' Stores row and action unchecked.
        ''' </summary>
        Public Sub New(ByVal row As OrganizationGroupRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        ''' <summary>
        ''' Typed row.
        ''' </summary>
        Public ReadOnly Property Row() As OrganizationGroupRow
            Get
                Return Me.eventRow
            End Get
        End Property
        
        ''' <summary>
        ''' The change kind.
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
        ''' Program row carried by this event argument, set once.
        ''' </summary>
        Private eventRow As ProgramRow
        
        Private eventAction As Global.System.Data.DataRowAction
        
        ''' <summary>
        ''' Stores both values without checks.
        ''' </summary>
        Public Sub New(ByVal row As ProgramRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        ''' <summary>
        ''' Typed row for handlers.
        ''' </summary>
        Public ReadOnly Property Row() As ProgramRow
            Get
                Return Me.eventRow
            End Get
        End Property
        
        ''' <summary>
        ''' The change kind.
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
        ''' Project row carried by the event.
        ''' </summary>
        Private eventRow As ProjectRow
        
        Private eventAction As Global.System.Data.DataRowAction
        
        ''' <summary>
        ''' Stores both values unchecked.
        ''' </summary>
        Public Sub New(ByVal row As ProjectRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        ''' <summary>
        ''' Typed row.
        ''' </summary>
        Public ReadOnly Property Row() As ProjectRow
            Get
                Return Me.eventRow
            End Get
        End Property
        
        ''' <summary>
        ''' The change kind.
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
        ''' MM_Project_Protocol link row carried by the event.
        ''' </summary>
        Private eventRow As MM_Project_ProtocolRow
        
        Private eventAction As Global.System.Data.DataRowAction
        
        ''' <summary>
        ''' Stores both values unchecked.
        ''' </summary>
        Public Sub New(ByVal row As MM_Project_ProtocolRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        ''' <summary>
        ''' Typed row.
        ''' </summary>
        Public ReadOnly Property Row() As MM_Project_ProtocolRow
            Get
                Return Me.eventRow
            End Get
        End Property
        
        ''' <summary>
        ''' The change kind.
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
        ''' Protocol row carried by the event.
        ''' </summary>
        Private eventRow As ProtocolRow
        
        Private eventAction As Global.System.Data.DataRowAction
        
        ''' <summary>
        ''' Stores both values unchecked.
        ''' </summary>
        Public Sub New(ByVal row As ProtocolRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        ''' <summary>
        ''' Typed row.
        ''' </summary>
        Public ReadOnly Property Row() As ProtocolRow
            Get
                Return Me.eventRow
            End Get
        End Property
        
        ''' <summary>
        ''' The change kind.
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
    Public Class LU_ContactRowChangeEvent
        Inherits Global.System.EventArgs
        
        ''' <summary>
        ''' LU_Contact row carried by the event.
        ''' </summary>
        Private eventRow As LU_ContactRow
        
        Private eventAction As Global.System.Data.DataRowAction
        
        ''' <summary>
        ''' Stores both values unchecked.
        ''' </summary>
        Public Sub New(ByVal row As LU_ContactRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        ''' <summary>
        ''' Typed row.
        ''' </summary>
        Public ReadOnly Property Row() As LU_ContactRow
            Get
                Return Me.eventRow
            End Get
        End Property
        
        ''' <summary>
        ''' The change kind.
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
        ''' Protocol-version row carried by the event.
        ''' </summary>
        Private eventRow As ProtocolVersionRow
        
        Private eventAction As Global.System.Data.DataRowAction
        
        ''' <summary>
        ''' Stores both values unchecked.
        ''' </summary>
        Public Sub New(ByVal row As ProtocolVersionRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        ''' <summary>
        ''' Typed row.
        ''' </summary>
        Public ReadOnly Property Row() As ProtocolVersionRow
            Get
                Return Me.eventRow
            End Get
        End Property
        
        ''' <summary>
        ''' The change kind.
        ''' </summary>
        Public ReadOnly Property Action() As Global.System.Data.DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class
    
    Partial Public Class Reference_BookRow
        
        ''' <summary>
        ''' Clears the publication year to DBNull; the row is marked Modified like with any write.
        ''' </summary>
        Public Sub SetBook_PublicationYearNull()
            Me(Me.tableReference_Book.Book_PublicationYearColumn) = Global.System.Convert.DBNull
        End Sub
        
        ''' <summary>
        ''' Null test for the book notes.
        ''' </summary>
        Public Function IsBook_NotesNull() As Boolean
            Return Me.IsNull(Me.tableReference_Book.Book_NotesColumn)
        End Function
        
        ''' <summary>
        ''' Clears the notes.
        ''' </summary>
        Public Sub SetBook_NotesNull()
            Me(Me.tableReference_Book.Book_NotesColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Row event argument class
    '''</summary>
    Public Class Reference_BookRowChangeEvent
        Inherits Global.System.EventArgs
        
        ''' <summary>
        ''' Book reference row carried by the event.
        ''' </summary>
        Private eventRow As Reference_BookRow
        
        Private eventAction As Global.System.Data.DataRowAction
        
        ''' <summary>
        ''' Stores both values unchecked.
        ''' </summary>
        Public Sub New(ByVal row As Reference_BookRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        ''' <summary>
        ''' Typed row.
        ''' </summary>
        Public ReadOnly Property Row() As Reference_BookRow
            Get
                Return Me.eventRow
            End Get
        End Property
        
        ''' <summary>
        ''' The change kind.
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
    Partial Public Class Reference_JournalRow
        Inherits Global.System.Data.DataRow
        
        ''' <summary>
        ''' Cached Reference_JournalDataTable.
        ''' </summary>
        Private tableReference_Journal As Reference_JournalDataTable
        
        ''' <summary>
        ''' Built only from the table's row builder.
        ''' </summary>
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            ' The cast fails for a builder of another table type.
            Me.tableReference_Journal = CType(Me.Table,Reference_JournalDataTable)
        End Sub
        
        Public Property Journal_GUID() As System.Guid
            Get
                ' Unguarded key read; every other journal column is guarded and clearable.
                Return CType(Me(Me.tableReference_Journal.Journal_GUIDColumn),System.Guid)
            End Get
            Set
                Me(Me.tableReference_Journal.Journal_GUIDColumn) = value
            End Set
        End Property
        
        Public Property Journal_ShortName() As String
            Get
                Try 
                    ' Guarded short-name read.
                    Return CType(Me(Me.tableReference_Journal.Journal_ShortNameColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Journal_ShortName' in table 'Reference_Journal' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableReference_Journal.Journal_ShortNameColumn) = value
            End Set
        End Property
        
        Public Property Journal_Authors() As String
            Get
                Try 
                    ' Guarded authors read.
                    Return CType(Me(Me.tableReference_Journal.Journal_AuthorsColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Journal_Authors' in table 'Reference_Journal' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableReference_Journal.Journal_AuthorsColumn) = value
            End Set
        End Property
        
        Public Property Journal_ArticleTitle() As String
            Get
                Try 
                    ' Guarded article-title read.
                    Return CType(Me(Me.tableReference_Journal.Journal_ArticleTitleColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Journal_ArticleTitle' in table 'Reference_Journal' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableReference_Journal.Journal_ArticleTitleColumn) = value
            End Set
        End Property
        
        Public Property Journal_Title() As String
            Get
                Try 
                    ' Guarded journal-title read.
                    Return CType(Me(Me.tableReference_Journal.Journal_TitleColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Journal_Title' in table 'Reference_Journal' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableReference_Journal.Journal_TitleColumn) = value
            End Set
        End Property
        
        Public Property Journal_PublicationDate() As Date
            Get
                Try 
                    ' Guarded Date read; an empty publication date throws StrongTypingException.
                    Return CType(Me(Me.tableReference_Journal.Journal_PublicationDateColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Journal_PublicationDate' in table 'Reference_Journal' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableReference_Journal.Journal_PublicationDateColumn) = value
            End Set
        End Property
        
        Public Property Journal_VolumeNumber() As String
            Get
                Try 
                    ' Volume number is held as text, so values such as "12(3)" fit; read guarded.
                    Return CType(Me(Me.tableReference_Journal.Journal_VolumeNumberColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Journal_VolumeNumber' in table 'Reference_Journal' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableReference_Journal.Journal_VolumeNumberColumn) = value
            End Set
        End Property
        
        Public Property Journal_Pages() As String
            Get
                Try 
                    ' Pages are held as text, for example "45-67"; read guarded.
                    Return CType(Me(Me.tableReference_Journal.Journal_PagesColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Journal_Pages' in table 'Reference_Journal' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableReference_Journal.Journal_PagesColumn) = value
            End Set
        End Property
        
        Public Property Journal_Notes() As String
            Get
                Try 
                    ' Guarded notes read.
                    Return CType(Me(Me.tableReference_Journal.Journal_NotesColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Journal_Notes' in table 'Reference_Journal' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableReference_Journal.Journal_NotesColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' Null test for ShortName.
        ''' </summary>
        Public Function IsJournal_ShortNameNull() As Boolean
            Return Me.IsNull(Me.tableReference_Journal.Journal_ShortNameColumn)
        End Function
        
        ''' <summary>
        ''' Clears ShortName.
        ''' </summary>
        Public Sub SetJournal_ShortNameNull()
            Me(Me.tableReference_Journal.Journal_ShortNameColumn) = Global.System.Convert.DBNull
        End Sub
        
        ''' <summary>
        ''' Null test for Authors.
        ''' </summary>
        Public Function IsJournal_AuthorsNull() As Boolean
            Return Me.IsNull(Me.tableReference_Journal.Journal_AuthorsColumn)
        End Function
        
        ''' <summary>
        ''' Clears Authors.
        ''' </summary>
        Public Sub SetJournal_AuthorsNull()
            Me(Me.tableReference_Journal.Journal_AuthorsColumn) = Global.System.Convert.DBNull
        End Sub
        
        ''' <summary>
        ''' Null test for ArticleTitle.
        ''' </summary>
        Public Function IsJournal_ArticleTitleNull() As Boolean
            Return Me.IsNull(Me.tableReference_Journal.Journal_ArticleTitleColumn)
        End Function
        
        ''' <summary>
        ''' Clears ArticleTitle.
        ''' </summary>
        Public Sub SetJournal_ArticleTitleNull()
            Me(Me.tableReference_Journal.Journal_ArticleTitleColumn) = Global.System.Convert.DBNull
        End Sub
        
        ''' <summary>
        ''' Null test for Title.
        ''' </summary>
        Public Function IsJournal_TitleNull() As Boolean
            Return Me.IsNull(Me.tableReference_Journal.Journal_TitleColumn)
        End Function
        
        ''' <summary>
        ''' Clears Title.
        ''' </summary>
        Public Sub SetJournal_TitleNull()
            Me(Me.tableReference_Journal.Journal_TitleColumn) = Global.System.Convert.DBNull
        End Sub
        
        ''' <summary>
        ''' Null test for PublicationDate.
        ''' </summary>
        Public Function IsJournal_PublicationDateNull() As Boolean
            Return Me.IsNull(Me.tableReference_Journal.Journal_PublicationDateColumn)
        End Function
        
        ''' <summary>
        ''' Clears PublicationDate.
        ''' </summary>
        Public Sub SetJournal_PublicationDateNull()
            Me(Me.tableReference_Journal.Journal_PublicationDateColumn) = Global.System.Convert.DBNull
        End Sub
        
        ''' <summary>
        ''' Null test for VolumeNumber.
        ''' </summary>
        Public Function IsJournal_VolumeNumberNull() As Boolean
            Return Me.IsNull(Me.tableReference_Journal.Journal_VolumeNumberColumn)
        End Function
        
        ''' <summary>
        ''' Clears VolumeNumber.
        ''' </summary>
        Public Sub SetJournal_VolumeNumberNull()
            Me(Me.tableReference_Journal.Journal_VolumeNumberColumn) = Global.System.Convert.DBNull
        End Sub
        
        ''' <summary>
        ''' Null test for Pages.
        ''' </summary>
        Public Function IsJournal_PagesNull() As Boolean
            Return Me.IsNull(Me.tableReference_Journal.Journal_PagesColumn)
        End Function
        
        ''' <summary>
        ''' Clears Pages.
        ''' </summary>
        Public Sub SetJournal_PagesNull()
            Me(Me.tableReference_Journal.Journal_PagesColumn) = Global.System.Convert.DBNull
        End Sub
        
        ''' <summary>
        ''' Null test for Notes.
        ''' </summary>
        Public Function IsJournal_NotesNull() As Boolean
            Return Me.IsNull(Me.tableReference_Journal.Journal_NotesColumn)
        End Function
        
        ''' <summary>
        ''' Clears Notes.
        ''' </summary>
        Public Sub SetJournal_NotesNull()
            Me(Me.tableReference_Journal.Journal_NotesColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Row event argument class
    '''</summary>
    Public Class Reference_JournalRowChangeEvent
        Inherits Global.System.EventArgs
        
        ''' <summary>
        ''' Journal reference row carried by the event.
        ''' </summary>
        Private eventRow As Reference_JournalRow
        
        Private eventAction As Global.System.Data.DataRowAction
        
        ''' <summary>
        ''' Stores both values unchecked.
        ''' </summary>
        Public Sub New(ByVal row As Reference_JournalRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        ''' <summary>
        ''' Typed row.
        ''' </summary>
        Public ReadOnly Property Row() As Reference_JournalRow
            Get
                Return Me.eventRow
            End Get
        End Property
        
        ''' <summary>
        ''' The change kind.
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
    Partial Public Class Reference_WebSiteRow
        Inherits Global.System.Data.DataRow
        
        ''' <summary>
        ''' Cached Reference_WebSiteDataTable.
        ''' </summary>
        Private tableReference_WebSite As Reference_WebSiteDataTable
        
        ''' <summary>
        ''' Built only from the table's row builder.
        ''' </summary>
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            ' The cast fails for a builder of another table type.
            Me.tableReference_WebSite = CType(Me.Table,Reference_WebSiteDataTable)
        End Sub
        
        Public Property WebSite_GUID() As System.Guid
            Get
                ' Unguarded key read; the other website columns are guarded and clearable.
                Return CType(Me(Me.tableReference_WebSite.WebSite_GUIDColumn),System.Guid)
            End Get
            Set
                Me(Me.tableReference_WebSite.WebSite_GUIDColumn) = value
            End Set
        End Property
        
        Public Property WebSite_ShortName() As String
            Get
                Try 
                    ' Guarded short-name read.
                    Return CType(Me(Me.tableReference_WebSite.WebSite_ShortNameColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'WebSite_ShortName' in table 'Reference_WebSite' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableReference_WebSite.WebSite_ShortNameColumn) = value
            End Set
        End Property
        
        Public Property WebSite_Name() As String
            Get
                Try 
                    ' Guarded name read.
                    Return CType(Me(Me.tableReference_WebSite.WebSite_NameColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'WebSite_Name' in table 'Reference_WebSite' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableReference_WebSite.WebSite_NameColumn) = value
            End Set
        End Property
        
        Public Property WebSite_Organization() As String
            Get
                Try 
                    ' Guarded organization read, held as text rather than as a Guid link.
                    Return CType(Me(Me.tableReference_WebSite.WebSite_OrganizationColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'WebSite_Organization' in table 'Reference_WebSite' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableReference_WebSite.WebSite_OrganizationColumn) = value
            End Set
        End Property
        
        Public Property WebSite_DateViewed() As Date
            Get
                Try 
                    ' Guarded Date read of when the site was viewed.
                    Return CType(Me(Me.tableReference_WebSite.WebSite_DateViewedColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'WebSite_DateViewed' in table 'Reference_WebSite' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableReference_WebSite.WebSite_DateViewedColumn) = value
            End Set
        End Property
        
        Public Property WebSite_URL() As String
            Get
                Try 
                    ' Guarded String read of the URL.
                    Return CType(Me(Me.tableReference_WebSite.WebSite_URLColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'WebSite_URL' in table 'Reference_WebSite' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableReference_WebSite.WebSite_URLColumn) = value
            End Set
        End Property
        
        Public Property WebSite_Authors() As String
            Get
                Try 
                    ' Guarded authors read.
                    Return CType(Me(Me.tableReference_WebSite.WebSite_AuthorsColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'WebSite_Authors' in table 'Reference_WebSite' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableReference_WebSite.WebSite_AuthorsColumn) = value
            End Set
        End Property
        
        Public Property WebSite_Date() As Date
            Get
                Try 
                    ' Second guarded Date, kept apart from DateViewed.
                    Return CType(Me(Me.tableReference_WebSite.WebSite_DateColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'WebSite_Date' in table 'Reference_WebSite' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableReference_WebSite.WebSite_DateColumn) = value
            End Set
        End Property
        
        Public Property WebSite_Notes() As String
            Get
                Try 
                    ' Guarded notes read.
                    Return CType(Me(Me.tableReference_WebSite.WebSite_NotesColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'WebSite_Notes' in table 'Reference_WebSite' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableReference_WebSite.WebSite_NotesColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' Null test for ShortName.
        ''' </summary>
        Public Function IsWebSite_ShortNameNull() As Boolean
            Return Me.IsNull(Me.tableReference_WebSite.WebSite_ShortNameColumn)
        End Function
        
        ''' <summary>
        ''' Clears ShortName.
        ''' </summary>
        Public Sub SetWebSite_ShortNameNull()
            Me(Me.tableReference_WebSite.WebSite_ShortNameColumn) = Global.System.Convert.DBNull
        End Sub
        
        ''' <summary>
        ''' Null test for Name.
        ''' </summary>
        Public Function IsWebSite_NameNull() As Boolean
            Return Me.IsNull(Me.tableReference_WebSite.WebSite_NameColumn)
        End Function
        
        ''' <summary>
        ''' Clears Name.
        ''' </summary>
        Public Sub SetWebSite_NameNull()
            Me(Me.tableReference_WebSite.WebSite_NameColumn) = Global.System.Convert.DBNull
        End Sub
        
        ''' <summary>
        ''' Null test for Organization.
        ''' </summary>
        Public Function IsWebSite_OrganizationNull() As Boolean
            Return Me.IsNull(Me.tableReference_WebSite.WebSite_OrganizationColumn)
        End Function
        
        ''' <summary>
        ''' Clears Organization.
        ''' </summary>
        Public Sub SetWebSite_OrganizationNull()
            Me(Me.tableReference_WebSite.WebSite_OrganizationColumn) = Global.System.Convert.DBNull
        End Sub
        
        ''' <summary>
        ''' Null test for DateViewed.
        ''' </summary>
        Public Function IsWebSite_DateViewedNull() As Boolean
            Return Me.IsNull(Me.tableReference_WebSite.WebSite_DateViewedColumn)
        End Function
        
        ''' <summary>
        ''' Clears DateViewed.
        ''' </summary>
        Public Sub SetWebSite_DateViewedNull()
            Me(Me.tableReference_WebSite.WebSite_DateViewedColumn) = Global.System.Convert.DBNull
        End Sub
        
        ''' <summary>
        ''' Null test for URL.
        ''' </summary>
        Public Function IsWebSite_URLNull() As Boolean
            Return Me.IsNull(Me.tableReference_WebSite.WebSite_URLColumn)
        End Function
        
        ''' <summary>
        ''' Clears URL.
        ''' </summary>
        Public Sub SetWebSite_URLNull()
            Me(Me.tableReference_WebSite.WebSite_URLColumn) = Global.System.Convert.DBNull
        End Sub
        
        ''' <summary>
        ''' Null test for Authors.
        ''' </summary>
        Public Function IsWebSite_AuthorsNull() As Boolean
            Return Me.IsNull(Me.tableReference_WebSite.WebSite_AuthorsColumn)
        End Function
        
        ''' <summary>
        ''' Clears Authors.
        ''' </summary>
        Public Sub SetWebSite_AuthorsNull()
            Me(Me.tableReference_WebSite.WebSite_AuthorsColumn) = Global.System.Convert.DBNull
        End Sub
        
        ''' <summary>
        ''' Null test for Date.
        ''' </summary>
        Public Function IsWebSite_DateNull() As Boolean
            Return Me.IsNull(Me.tableReference_WebSite.WebSite_DateColumn)
        End Function
        
        ''' <summary>
        ''' Clears Date.
        ''' </summary>
        Public Sub SetWebSite_DateNull()
            Me(Me.tableReference_WebSite.WebSite_DateColumn) = Global.System.Convert.DBNull
        End Sub
        
        ''' <summary>
        ''' Null test for Notes.
        ''' </summary>
        Public Function IsWebSite_NotesNull() As Boolean
            Return Me.IsNull(Me.tableReference_WebSite.WebSite_NotesColumn)
        End Function
        
        ''' <summary>
        ''' Clears Notes.
        ''' </summary>
        Public Sub SetWebSite_NotesNull()
            Me(Me.tableReference_WebSite.WebSite_NotesColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Row event argument class
    '''</summary>
    Public Class Reference_WebSiteRowChangeEvent
        Inherits Global.System.EventArgs
        
        ''' <summary>
        ''' Website reference row carried by the event.
        ''' </summary>
        Private eventRow As Reference_WebSiteRow
        
        Private eventAction As Global.System.Data.DataRowAction
        
        ''' <summary>
        ''' Stores both values unchecked.
        ''' </summary>
        Public Sub New(ByVal row As Reference_WebSiteRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        ''' <summary>
        ''' Typed row.
        ''' </summary>
        Public ReadOnly Property Row() As Reference_WebSiteRow
            Get
                Return Me.eventRow
            End Get
        End Property
        
        ''' <summary>
        ''' The change kind.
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
        ''' Cached Schema_VersionDataTable.
        ''' </summary>
        Private tableSchema_Version As Schema_VersionDataTable
        
        ''' <summary>
        ''' Built only from the table's row builder.
        ''' </summary>
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            ' The cast fails for a builder of another table type.
            Me.tableSchema_Version = CType(Me.Table,Schema_VersionDataTable)
        End Sub
        
        Public Property Schema_GUID() As System.Guid
            Get
                ' Unguarded key read.
                Return CType(Me(Me.tableSchema_Version.Schema_GUIDColumn),System.Guid)
            End Get
            Set
                Me(Me.tableSchema_Version.Schema_GUIDColumn) = value
            End Set
        End Property
        
        Public Property Schema_Name() As String
            Get
                Try 
                    ' Guarded schema-name read.
                    Return CType(Me(Me.tableSchema_Version.Schema_NameColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Schema_Name' in table 'Schema_Version' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSchema_Version.Schema_NameColumn) = value
            End Set
        End Property
        
        Public Property Schema_Version() As String
            Get
                Try 
                    ' The version is held as a String, so values compare as text, not as numbers;
                    ' read guarded.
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
        ''' Schema-version row carried by the event.
        ''' </summary>
        Private eventRow As Schema_VersionRow
        
        Private eventAction As Global.System.Data.DataRowAction
        
        ''' <summary>
        ''' Stores both values unchecked.
        ''' </summary>
        Public Sub New(ByVal row As Schema_VersionRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        ''' <summary>
        ''' Typed row.
        ''' </summary>
        Public ReadOnly Property Row() As Schema_VersionRow
            Get
                Return Me.eventRow
            End Get
        End Property
        
        ''' <summary>
        ''' The change kind.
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
        ''' Cached DataGridViewSettingsDataTable; each row holds display settings for one column of
        ''' one table, keyed by the two names below.
        ''' </summary>
        Private tableDataGridViewSettings As DataGridViewSettingsDataTable
        
        ''' <summary>
        ''' Built only from the table's row builder.
        ''' </summary>
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            ' The cast fails for a builder of another table type.
            Me.tableDataGridViewSettings = CType(Me.Table,DataGridViewSettingsDataTable)
        End Sub
        
        Public Property table_name() As String
            Get
                ' Table name, read unguarded.
                Return CType(Me(Me.tableDataGridViewSettings.table_nameColumn),String)
            End Get
            Set
                Me(Me.tableDataGridViewSettings.table_nameColumn) = value
            End Set
        End Property
        
        Public Property column_name() As String
            Get
                ' Column name, read unguarded.
                Return CType(Me(Me.tableDataGridViewSettings.column_nameColumn),String)
            End Get
            Set
                Me(Me.tableDataGridViewSettings.column_nameColumn) = value
            End Set
        End Property
        
        Public Property display_index() As Integer
            Get
                Try 
                    ' Guarded Integer read; IsDisplay_indexNull tells whether a position was
                    ' stored.
                    Return CType(Me(Me.tableDataGridViewSettings.display_indexColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'display_index' in table 'DataGridViewSettings' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDataGridViewSettings.display_indexColumn) = value
            End Set
        End Property
        
        Public Property frozen_yn() As String
            Get
                Try 
                    ' Flag held as a String rather than a Boolean; read guarded.
                    Return CType(Me(Me.tableDataGridViewSettings.frozen_ynColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'frozen_yn' in table 'DataGridViewSettings' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDataGridViewSettings.frozen_ynColumn) = value
            End Set
        End Property
        
        Public Property visible_yn() As String
            Get
                Try 
                    ' Also a String flag, read guarded.
                    Return CType(Me(Me.tableDataGridViewSettings.visible_ynColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'visible_yn' in table 'DataGridViewSettings' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDataGridViewSettings.visible_ynColumn) = value
            End Set
        End Property
        
        Public Property column_width() As Integer
            Get
                Try 
                    ' Guarded Integer width; test Iscolumn_widthNull before reading.
                    Return CType(Me(Me.tableDataGridViewSettings.column_widthColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'column_width' in table 'DataGridViewSettings' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDataGridViewSettings.column_widthColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' Null test for display_index.
        ''' </summary>
        Public Function Isdisplay_indexNull() As Boolean
            Return Me.IsNull(Me.tableDataGridViewSettings.display_indexColumn)
        End Function
        
        ''' <summary>
        ''' Null test for frozen_yn.
        ''' </summary>
        Public Function Isfrozen_ynNull() As Boolean
            Return Me.IsNull(Me.tableDataGridViewSettings.frozen_ynColumn)
        End Function
        
        ''' <summary>
        ''' Null test for visible_yn.
        ''' </summary>
        Public Function Isvisible_ynNull() As Boolean
            Return Me.IsNull(Me.tableDataGridViewSettings.visible_ynColumn)
        End Function
        
        ''' <summary>
        ''' Null test for column_width.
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
        ''' Grid-settings row carried by the event.
        ''' </summary>
        Private eventRow As DataGridViewSettingsRow
        
        Private eventAction As Global.System.Data.DataRowAction
        
        ''' <summary>
        ''' Stores both values unchecked.
        ''' </summary>
        Public Sub New(ByVal row As DataGridViewSettingsRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        ''' <summary>
        ''' Typed row.
        ''' </summary>
        Public ReadOnly Property Row() As DataGridViewSettingsRow
            Get
                Return Me.eventRow
            End Get
        End Property
        
        ''' <summary>
        ''' The change kind.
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
        ''' Cached FuelConstants_CWDDataTable; a row holds one String key and five Double constants.
        ''' </summary>
        Private tableFuelConstants_CWD As FuelConstants_CWDDataTable
        
        ''' <summary>
        ''' Built only from the table's row builder.
        ''' </summary>
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            ' The cast fails for a builder of another table type.
            Me.tableFuelConstants_CWD = CType(Me.Table,FuelConstants_CWDDataTable)
        End Sub
        
        Public Property CWDFuConSt() As String
            Get
                ' String key of the constant set, read unguarded.
                Return CType(Me(Me.tableFuelConstants_CWD.CWDFuConStColumn),String)
            End Get
            Set
                Me(Me.tableFuelConstants_CWD.CWDFuConStColumn) = value
            End Set
        End Property
        
        Public Property SGTh1() As Double
            Get
                ' SGTh1 to SGTh5 are unguarded Doubles: a DBNull cell throws InvalidCastException.
                Return CType(Me(Me.tableFuelConstants_CWD.SGTh1Column),Double)
            End Get
            Set
                Me(Me.tableFuelConstants_CWD.SGTh1Column) = value
            End Set
        End Property
        
        Public Property SGTh2() As Double
            Get
                ' Unguarded Double read.
                Return CType(Me(Me.tableFuelConstants_CWD.SGTh2Column),Double)
            End Get
            Set
                Me(Me.tableFuelConstants_CWD.SGTh2Column) = value
            End Set
        End Property
        
        Public Property SGTh3() As Double
            Get
                ' Unguarded Double read.
                Return CType(Me(Me.tableFuelConstants_CWD.SGTh3Column),Double)
            End Get
            Set
                Me(Me.tableFuelConstants_CWD.SGTh3Column) = value
            End Set
        End Property
        
        Public Property SGTh4() As Double
            Get
                ' Unguarded Double read.
                Return CType(Me(Me.tableFuelConstants_CWD.SGTh4Column),Double)
            End Get
            Set
                Me(Me.tableFuelConstants_CWD.SGTh4Column) = value
            End Set
        End Property
        
        Public Property SGTh5() As Double
            Get
                ' Unguarded Double read; the setter boxes the value into the column like the
                ' others.
                Return CType(Me(Me.tableFuelConstants_CWD.SGTh5Column),Double)
            End Get
            Set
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
        ''' CWD constants row carried by the event.
        ''' </summary>
        Private eventRow As FuelConstants_CWDRow
        
        Private eventAction As Global.System.Data.DataRowAction
        
        ''' <summary>
        ''' Stores both values unchecked.
        ''' </summary>
        Public Sub New(ByVal row As FuelConstants_CWDRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        ''' <summary>
        ''' Typed row.
        ''' </summary>
        Public ReadOnly Property Row() As FuelConstants_CWDRow
            Get
                Return Me.eventRow
            End Get
        End Property
        
        ''' <summary>
        ''' The change kind.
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
        ''' Cached FuelConstants_ExpDLDataTable: one String key plus six Double values.
        ''' </summary>
        Private tableFuelConstants_ExpDL As FuelConstants_ExpDLDataTable
        
        ''' <summary>
        ''' Built only from the table's row builder.
        ''' </summary>
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            ' The cast fails for a builder of another table type.
            Me.tableFuelConstants_ExpDL = CType(Me.Table,FuelConstants_ExpDLDataTable)
        End Sub
        
        Public Property ExpDLFuConSt() As String
            Get
                ' String key, read unguarded.
                Return CType(Me(Me.tableFuelConstants_ExpDL.ExpDLFuConStColumn),String)
            End Get
            Set
                Me(Me.tableFuelConstants_ExpDL.ExpDLFuConStColumn) = value
            End Set
        End Property
        
        Public Property LittBD() As Double
            Get
                ' The BD Doubles in this row are all unguarded, so DBNull throws
                ' InvalidCastException.
                Return CType(Me(Me.tableFuelConstants_ExpDL.LittBDColumn),Double)
            End Get
            Set
                Me(Me.tableFuelConstants_ExpDL.LittBDColumn) = value
            End Set
        End Property
        
        Public Property LiveMossBD() As Double
            Get
                ' Unguarded Double read.
                Return CType(Me(Me.tableFuelConstants_ExpDL.LiveMossBDColumn),Double)
            End Get
            Set
                Me(Me.tableFuelConstants_ExpDL.LiveMossBDColumn) = value
            End Set
        End Property
        
        Public Property DeadMossBD() As Double
            Get
                ' Unguarded Double read.
                Return CType(Me(Me.tableFuelConstants_ExpDL.DeadMossBDColumn),Double)
            End Get
            Set
                Me(Me.tableFuelConstants_ExpDL.DeadMossBDColumn) = value
            End Set
        End Property
        
        Public Property UpperDuffBD() As Double
            Get
                ' Unguarded Double read.
                Return CType(Me(Me.tableFuelConstants_ExpDL.UpperDuffBDColumn),Double)
            End Get
            Set
                Me(Me.tableFuelConstants_ExpDL.UpperDuffBDColumn) = value
            End Set
        End Property
        
        Public Property LowerDuffBD() As Double
            Get
                ' Unguarded Double read.
                Return CType(Me(Me.tableFuelConstants_ExpDL.LowerDuffBDColumn),Double)
            End Get
            Set
                Me(Me.tableFuelConstants_ExpDL.LowerDuffBDColumn) = value
            End Set
        End Property
        
        Public Property LichenBD() As Double
            Get
                ' Unguarded Double read.
                Return CType(Me(Me.tableFuelConstants_ExpDL.LichenBDColumn),Double)
            End Get
            Set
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
        ''' ExpDL constants row carried by the event.
        ''' </summary>
        Private eventRow As FuelConstants_ExpDLRow
        
        Private eventAction As Global.System.Data.DataRowAction
        
        ''' <summary>
        ''' Stores both values unchecked.
        ''' </summary>
        Public Sub New(ByVal row As FuelConstants_ExpDLRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        ''' <summary>
        ''' Typed row.
        ''' </summary>
        Public ReadOnly Property Row() As FuelConstants_ExpDLRow
            Get
                Return Me.eventRow
            End Get
        End Property
        
        ''' <summary>
        ''' The change kind.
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
        ''' Cached FuelConstants_DLDataTable: a String key and two Doubles.
        ''' </summary>
        Private tableFuelConstants_DL As FuelConstants_DLDataTable
        
        ''' <summary>
        ''' Built only from the table's row builder.
        ''' </summary>
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            ' The cast fails for a builder of another table type.
            Me.tableFuelConstants_DL = CType(Me.Table,FuelConstants_DLDataTable)
        End Sub
        
        Public Property DLFuConSt() As String
            Get
                ' String key, read unguarded.
                Return CType(Me(Me.tableFuelConstants_DL.DLFuConStColumn),String)
            End Get
            Set
                Me(Me.tableFuelConstants_DL.DLFuConStColumn) = value
            End Set
        End Property
        
        Public Property LittBD() As Double
            Get
                ' Unguarded Double; same column name as in FuelConstants_ExpDL but a separate
                ' table.
                Return CType(Me(Me.tableFuelConstants_DL.LittBDColumn),Double)
            End Get
            Set
                Me(Me.tableFuelConstants_DL.LittBDColumn) = value
            End Set
        End Property
        
        Public Property DuffBD() As Double
            Get
                ' Unguarded Double read.
                Return CType(Me(Me.tableFuelConstants_DL.DuffBDColumn),Double)
            End Get
            Set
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
        ''' DL constants row carried by the event.
        ''' </summary>
        Private eventRow As FuelConstants_DLRow
        
        Private eventAction As Global.System.Data.DataRowAction
        
        ''' <summary>
        ''' Stores both values unchecked.
        ''' </summary>
        Public Sub New(ByVal row As FuelConstants_DLRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        ''' <summary>
        ''' Typed row.
        ''' </summary>
        Public ReadOnly Property Row() As FuelConstants_DLRow
            Get
                Return Me.eventRow
            End Get
        End Property
        
        ''' <summary>
        ''' The change kind.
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
        ''' Cached FuelConstants_FWDDataTable: a String key plus three groups of three Doubles,
        ''' suffixed 1, 10 and 100.
        ''' </summary>
        Private tableFuelConstants_FWD As FuelConstants_FWDDataTable
        
        ''' <summary>
        ''' Built only from the table's row builder.
        ''' </summary>
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            ' The cast fails for a builder of another table type.
            Me.tableFuelConstants_FWD = CType(Me.Table,FuelConstants_FWDDataTable)
        End Sub
        
        Public Property FWDFuConSt() As String
            Get
                ' String key, read unguarded.
                Return CType(Me(Me.tableFuelConstants_FWD.FWDFuConStColumn),String)
            End Get
            Set
                Me(Me.tableFuelConstants_FWD.FWDFuConStColumn) = value
            End Set
        End Property
        
        Public Property QMD1() As Double
            Get
                ' QMD1, QMD10 and QMD100 are unguarded Doubles.
                Return CType(Me(Me.tableFuelConstants_FWD.QMD1Column),Double)
            End Get
            Set
                Me(Me.tableFuelConstants_FWD.QMD1Column) = value
            End Set
        End Property
        
        Public Property QMD10() As Double
            Get
                ' Unguarded Double read.
                Return CType(Me(Me.tableFuelConstants_FWD.QMD10Column),Double)
            End Get
            Set
                Me(Me.tableFuelConstants_FWD.QMD10Column) = value
            End Set
        End Property
        
        Public Property QMD100() As Double
            Get
                ' Unguarded Double read.
                Return CType(Me(Me.tableFuelConstants_FWD.QMD100Column),Double)
            End Get
            Set
                Me(Me.tableFuelConstants_FWD.QMD100Column) = value
            End Set
        End Property
        
        Public Property NHC1() As Double
            Get
                ' NHC1, NHC10 and NHC100 follow the same unguarded pattern.
                Return CType(Me(Me.tableFuelConstants_FWD.NHC1Column),Double)
            End Get
            Set
                Me(Me.tableFuelConstants_FWD.NHC1Column) = value
            End Set
        End Property
        
        Public Property NHC10() As Double
            Get
                ' Unguarded Double read.
                Return CType(Me(Me.tableFuelConstants_FWD.NHC10Column),Double)
            End Get
            Set
                Me(Me.tableFuelConstants_FWD.NHC10Column) = value
            End Set
        End Property
        
        Public Property NHC100() As Double
            Get
                ' Unguarded Double read.
                Return CType(Me(Me.tableFuelConstants_FWD.NHC100Column),Double)
            End Get
            Set
                Me(Me.tableFuelConstants_FWD.NHC100Column) = value
            End Set
        End Property
        
        Public Property SG1() As Double
            Get
                ' SG1, SG10 and SG100 complete the three groups.
                Return CType(Me(Me.tableFuelConstants_FWD.SG1Column),Double)
            End Get
            Set
                Me(Me.tableFuelConstants_FWD.SG1Column) = value
            End Set
        End Property
        
        Public Property SG10() As Double
            Get
                ' Unguarded Double read.
                Return CType(Me(Me.tableFuelConstants_FWD.SG10Column),Double)
            End Get
            Set
                Me(Me.tableFuelConstants_FWD.SG10Column) = value
            End Set
        End Property
        
        Public Property SG100() As Double
            Get
                ' Unguarded Double read.
                Return CType(Me(Me.tableFuelConstants_FWD.SG100Column),Double)
            End Get
            Set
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
        ''' FWD constants row carried by the event.
        ''' </summary>
        Private eventRow As FuelConstants_FWDRow
        
        Private eventAction As Global.System.Data.DataRowAction
        
        ''' <summary>
        ''' Stores both values unchecked.
        ''' </summary>
        Public Sub New(ByVal row As FuelConstants_FWDRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        ''' <summary>
        ''' Typed row.
        ''' </summary>
        Public ReadOnly Property Row() As FuelConstants_FWDRow
            Get
                Return Me.eventRow
            End Get
        End Property
        
        ''' <summary>
        ''' The change kind.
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
        ''' Cached FuelConstants_VegDataTable: a String key and one Double.
        ''' </summary>
        Private tableFuelConstants_Veg As FuelConstants_VegDataTable
        
        ''' <summary>
        ''' Built only from the table's row builder.
        ''' </summary>
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            ' The cast fails for a builder of another table type.
            Me.tableFuelConstants_Veg = CType(Me.Table,FuelConstants_VegDataTable)
        End Sub
        
        Public Property VegFuCon() As String
            Get
                ' String key, read unguarded.
                Return CType(Me(Me.tableFuelConstants_Veg.VegFuConColumn),String)
            End Get
            Set
                Me(Me.tableFuelConstants_Veg.VegFuConColumn) = value
            End Set
        End Property
        
        Public Property VegBD() As Double
            Get
                ' Unguarded Double; DBNull throws InvalidCastException.
                Return CType(Me(Me.tableFuelConstants_Veg.VegBDColumn),Double)
            End Get
            Set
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
        ''' Veg constants row carried by the event.
        ''' </summary>
        Private eventRow As FuelConstants_VegRow
        
        Private eventAction As Global.System.Data.DataRowAction
        
        ''' <summary>
        ''' Stores both values unchecked.
        ''' </summary>
        Public Sub New(ByVal row As FuelConstants_VegRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        ''' <summary>
        ''' Typed row.
        ''' </summary>
        Public ReadOnly Property Row() As FuelConstants_VegRow
            Get
                Return Me.eventRow
            End Get
        End Property
        
        ''' <summary>
        ''' The change kind.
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
        ''' Cached LU_LifeCycleDataTable.
        ''' </summary>
        Private tableLU_LifeCycle As LU_LifeCycleDataTable
        
        ''' <summary>
        ''' Built only from the table's row builder.
        ''' </summary>
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            ' The cast fails for a builder of another table type.
            Me.tableLU_LifeCycle = CType(Me.Table,LU_LifeCycleDataTable)
        End Sub
        
        Public Property LU_LifeCycle_GUID() As System.Guid
            Get
                ' Unguarded key read.
                Return CType(Me(Me.tableLU_LifeCycle.LU_LifeCycle_GUIDColumn),System.Guid)
            End Get
            Set
                Me(Me.tableLU_LifeCycle.LU_LifeCycle_GUIDColumn) = value
            End Set
        End Property
        
        Public Property LU_LifeCycle_Name() As String
            Get
                ' Unguarded String: a DBNull name throws InvalidCastException.
                Return CType(Me(Me.tableLU_LifeCycle.LU_LifeCycle_NameColumn),String)
            End Get
            Set
                Me(Me.tableLU_LifeCycle.LU_LifeCycle_NameColumn) = value
            End Set
        End Property
        
        Public Property LU_LifeCycle_Descritpion() As String
            Get
                ' Unguarded String read; the column name LU_LifeCycle_DescritpionColumn is spelled
                ' this way and must be used as written.
                Return CType(Me(Me.tableLU_LifeCycle.LU_LifeCycle_DescritpionColumn),String)
            End Get
            Set
                Me(Me.tableLU_LifeCycle.LU_LifeCycle_DescritpionColumn) = value
            End Set
        End Property
    End Class
    
    '''<summary>
    '''Row event argument class
    '''</summary>
    Public Class LU_LifeCycleRowChangeEvent
        Inherits Global.System.EventArgs
        
        ''' <summary>
        ''' Life-cycle row carried by the event.
        ''' </summary>
        Private eventRow As LU_LifeCycleRow
        
        Private eventAction As Global.System.Data.DataRowAction
        
        ''' <summary>
        ''' Stores both values unchecked.
        ''' </summary>
        Public Sub New(ByVal row As LU_LifeCycleRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        ''' <summary>
        ''' Typed row.
        ''' </summary>
        Public ReadOnly Property Row() As LU_LifeCycleRow
            Get
                Return Me.eventRow
            End Get
        End Property
        
        ''' <summary>
        ''' The change kind.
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
    Partial Public Class LU_MacroPlot_TypeRow
        Inherits Global.System.Data.DataRow
        
        ''' <summary>
        ''' Cached LU_MacroPlot_TypeDataTable.
        ''' </summary>
        Private tableLU_MacroPlot_Type As LU_MacroPlot_TypeDataTable
        
        ''' <summary>
        ''' Built only from the table's row builder.
        ''' </summary>
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            ' The cast fails for a builder of another table type.
            Me.tableLU_MacroPlot_Type = CType(Me.Table,LU_MacroPlot_TypeDataTable)
        End Sub
        
        Public Property LU_MacroPlotType_GUID() As System.Guid
            Get
                ' Unguarded key read.
                Return CType(Me(Me.tableLU_MacroPlot_Type.LU_MacroPlotType_GUIDColumn),System.Guid)
            End Get
            Set
                Me(Me.tableLU_MacroPlot_Type.LU_MacroPlotType_GUIDColumn) = value
            End Set
        End Property
        
        Public Property LU_MacroPlotType_Name() As String
            Get
                ' Unguarded name read.
                Return CType(Me(Me.tableLU_MacroPlot_Type.LU_MacroPlotType_NameColumn),String)
            End Get
            Set
                Me(Me.tableLU_MacroPlot_Type.LU_MacroPlotType_NameColumn) = value
            End Set
        End Property
        
        Public Property LU_MacroPLotType_Description() As String
            Get
                Try 
                    ' Guarded read; note the capital L in LU_MacroPLotType_DescriptionColumn,
                    ' which differs from the other two columns of this table.
                    Return CType(Me(Me.tableLU_MacroPlot_Type.LU_MacroPLotType_DescriptionColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'LU_MacroPLotType_Description' in table 'LU_MacroPlot_Type' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableLU_MacroPlot_Type.LU_MacroPLotType_DescriptionColumn) = value
            End Set
        End Property
    End Class
    
    '''<summary>
    '''Row event argument class
    '''</summary>
    Public Class LU_MacroPlot_TypeRowChangeEvent
        Inherits Global.System.EventArgs
        
        ''' <summary>
        ''' Macro-plot-type row carried by the event.
        ''' </summary>
        Private eventRow As LU_MacroPlot_TypeRow
        
        Private eventAction As Global.System.Data.DataRowAction
        
        ''' <summary>
        ''' Stores both values unchecked.
        ''' </summary>
        Public Sub New(ByVal row As LU_MacroPlot_TypeRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        ''' <summary>
        ''' Typed row.
        ''' </summary>
        Public ReadOnly Property Row() As LU_MacroPlot_TypeRow
            Get
                Return Me.eventRow
            End Get
        End Property
        
        ''' <summary>
        ''' The change kind.
        ''' </summary>
        Public ReadOnly Property Action() As Global.System.Data.DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class
    
    Partial Public Class LU_ShapeRow
        
        ''' <summary>
        ''' Caches the table, cast to LU_ShapeDataTable, in tableLU_Shape; the cast fails for a
        ''' builder of another table type.
        ''' </summary>
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableLU_Shape = CType(Me.Table,LU_ShapeDataTable)
        End Sub
    End Class
    
    '''<summary>
    '''Row event argument class
    '''</summary>
    Public Class LU_ShapeRowChangeEvent
        Inherits Global.System.EventArgs
        
        ''' <summary>
        ''' Shape row carried by the event.
        ''' </summary>
        Private eventRow As LU_ShapeRow
        
        Private eventAction As Global.System.Data.DataRowAction
        
        ''' <summary>
        ''' Stores both values unchecked.
        ''' </summary>
        Public Sub New(ByVal row As LU_ShapeRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        ''' <summary>
        ''' Typed row.
        ''' </summary>
        Public ReadOnly Property Row() As LU_ShapeRow
            Get
                Return Me.eventRow
            End Get
        End Property
        
        ''' <summary>
        ''' The change kind.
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
    Public Class MasterSpecies_LastModifiedRowChangeEvent
        Inherits Global.System.EventArgs
        
        ''' <summary>
        ''' MasterSpecies_LastModified row carried by the event.
        ''' </summary>
        Private eventRow As MasterSpecies_LastModifiedRow
        
        Private eventAction As Global.System.Data.DataRowAction
        
        ''' <summary>
        ''' Stores both values unchecked.
        ''' </summary>
        Public Sub New(ByVal row As MasterSpecies_LastModifiedRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        ''' <summary>
        ''' Typed row.
        ''' </summary>
        Public ReadOnly Property Row() As MasterSpecies_LastModifiedRow
            Get
                Return Me.eventRow
            End Get
        End Property
        
        ''' <summary>
        ''' The change kind.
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
    Public Class SettingsRowChangeEvent
        Inherits Global.System.EventArgs
        
        ''' <summary>
        ''' Settings row carried by the event.
        ''' </summary>
        Private eventRow As SettingsRow
        
        Private eventAction As Global.System.Data.DataRowAction
        
        ''' <summary>
        ''' Stores both values unchecked.
        ''' </summary>
        Public Sub New(ByVal row As SettingsRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        ''' <summary>
        ''' Typed row.
        ''' </summary>
        Public ReadOnly Property Row() As SettingsRow
            Get
                Return Me.eventRow
            End Get
        End Property
        
        ''' <summary>
        ''' The change kind.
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
        ''' Method-version row carried by the event.
        ''' </summary>
        Private eventRow As MethodVersionRow
        
        Private eventAction As Global.System.Data.DataRowAction
        
        ''' <summary>
        ''' Stores both values unchecked.
        ''' </summary>
        Public Sub New(ByVal row As MethodVersionRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        ''' <summary>
        ''' Typed row.
        ''' </summary>
        Public ReadOnly Property Row() As MethodVersionRow
            Get
                Return Me.eventRow
            End Get
        End Property
        
        ''' <summary>
        ''' The change kind.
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
        ''' MM_Method_Reference link row carried by the event.
        ''' </summary>
        Private eventRow As MM_Method_ReferenceRow
        
        Private eventAction As Global.System.Data.DataRowAction
        
        ''' <summary>
        ''' Stores both values unchecked.
        ''' </summary>
        Public Sub New(ByVal row As MM_Method_ReferenceRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        ''' <summary>
        ''' Typed row.
        ''' </summary>
        Public ReadOnly Property Row() As MM_Method_ReferenceRow
            Get
                Return Me.eventRow
            End Get
        End Property
        
        ''' <summary>
        ''' The change kind.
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
        ''' MM_Organization_Method link row carried by the event;
        ''' OrganizationRow.GetMM_Organization_MethodRows returns rows of this type.
        ''' </summary>
        Private eventRow As MM_Organization_MethodRow
        
        Private eventAction As Global.System.Data.DataRowAction
        
        ''' <summary>
        ''' Stores both values unchecked.
        ''' </summary>
        Public Sub New(ByVal row As MM_Organization_MethodRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        ''' <summary>
        ''' Typed row.
        ''' </summary>
        Public ReadOnly Property Row() As MM_Organization_MethodRow
            Get
                Return Me.eventRow
            End Get
        End Property
        
        ''' <summary>
        ''' The change kind.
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
        ''' MM_Protocol_Method link row carried by the event.
        ''' </summary>
        Private eventRow As MM_Protocol_MethodRow
        
        Private eventAction As Global.System.Data.DataRowAction
        
        ''' <summary>
        ''' Stores both values unchecked.
        ''' </summary>
        Public Sub New(ByVal row As MM_Protocol_MethodRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        ''' <summary>
        ''' Typed row.
        ''' </summary>
        Public ReadOnly Property Row() As MM_Protocol_MethodRow
            Get
                Return Me.eventRow
            End Get
        End Property
        
        ''' <summary>
        ''' The change kind.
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
        ''' Method row carried by the event.
        ''' </summary>
        Private eventRow As MethodRow
        
        Private eventAction As Global.System.Data.DataRowAction
        
        ''' <summary>
        ''' Stores both values unchecked.
        ''' </summary>
        Public Sub New(ByVal row As MethodRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        ''' <summary>
        ''' Typed row.
        ''' </summary>
        Public ReadOnly Property Row() As MethodRow
            Get
                Return Me.eventRow
            End Get
        End Property
        
        ''' <summary>
        ''' The change kind.
        ''' </summary>
        Public ReadOnly Property Action() As Global.System.Data.DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class
    
    Partial Public Class SampleAttributeRow
        
        ''' <summary>
        ''' Clears DecimalPlaces to DBNull; the sample-attribute columns here come in test-and-clear
        ''' pairs.
        ''' </summary>
        Public Sub SetSampleAtt_DecimalPlacesNull()
            Me(Me.tableSampleAttribute.SampleAtt_DecimalPlacesColumn) = Global.System.Convert.DBNull
        End Sub
        
        ''' <summary>
        ''' Null test for Calculation.
        ''' </summary>
        Public Function IsSampleAtt_CalculationNull() As Boolean
            Return Me.IsNull(Me.tableSampleAttribute.SampleAtt_CalculationColumn)
        End Function
        
        ''' <summary>
        ''' Clears Calculation.
        ''' </summary>
        Public Sub SetSampleAtt_CalculationNull()
            Me(Me.tableSampleAttribute.SampleAtt_CalculationColumn) = Global.System.Convert.DBNull
        End Sub
        
        ''' <summary>
        ''' Null test for the default value.
        ''' </summary>
        Public Function IsSampleAtt_Value_DefaultNull() As Boolean
            Return Me.IsNull(Me.tableSampleAttribute.SampleAtt_Value_DefaultColumn)
        End Function
        
        ''' <summary>
        ''' Clears the default value.
        ''' </summary>
        Public Sub SetSampleAtt_Value_DefaultNull()
            Me(Me.tableSampleAttribute.SampleAtt_Value_DefaultColumn) = Global.System.Convert.DBNull
        End Sub
        
        ''' <summary>
        ''' Null test for the minimum value.
        ''' </summary>
        Public Function IsSampleAtt_Value_MinimumNull() As Boolean
            Return Me.IsNull(Me.tableSampleAttribute.SampleAtt_Value_MinimumColumn)
        End Function
        
        ''' <summary>
        ''' Clears the minimum value.
        ''' </summary>
        Public Sub SetSampleAtt_Value_MinimumNull()
            Me(Me.tableSampleAttribute.SampleAtt_Value_MinimumColumn) = Global.System.Convert.DBNull
        End Sub
        
        ''' <summary>
        ''' Null test for the value length.
        ''' </summary>
        Public Function IsSampleAtt_Value_LengthNull() As Boolean
            Return Me.IsNull(Me.tableSampleAttribute.SampleAtt_Value_LengthColumn)
        End Function
        
        ''' <summary>
        ''' Clears the value length.
        ''' </summary>
        Public Sub SetSampleAtt_Value_LengthNull()
            Me(Me.tableSampleAttribute.SampleAtt_Value_LengthColumn) = Global.System.Convert.DBNull
        End Sub
        
        ''' <summary>
        ''' Null test for DisplayLength.
        ''' </summary>
        Public Function IsSampleAtt_DisplayLengthNull() As Boolean
            Return Me.IsNull(Me.tableSampleAttribute.SampleAtt_DisplayLengthColumn)
        End Function
        
        ''' <summary>
        ''' Clears DisplayLength.
        ''' </summary>
        Public Sub SetSampleAtt_DisplayLengthNull()
            Me(Me.tableSampleAttribute.SampleAtt_DisplayLengthColumn) = Global.System.Convert.DBNull
        End Sub
        
        ''' <summary>
        ''' Null test for Description.
        ''' </summary>
        Public Function IsSampleAtt_DescriptionNull() As Boolean
            Return Me.IsNull(Me.tableSampleAttribute.SampleAtt_DescriptionColumn)
        End Function
        
        ''' <summary>
        ''' Clears Description.
        ''' </summary>
        Public Sub SetSampleAtt_DescriptionNull()
            Me(Me.tableSampleAttribute.SampleAtt_DescriptionColumn) = Global.System.Convert.DBNull
        End Sub
        
        ''' <summary>
        ''' Null test for SampleAtt_ID.
        ''' </summary>
        Public Function IsSampleAtt_IDNull() As Boolean
            Return Me.IsNull(Me.tableSampleAttribute.SampleAtt_IDColumn)
        End Function
        
        ''' <summary>
        ''' Clears SampleAtt_ID to DBNull.
        ''' </summary>
        Public Sub SetSampleAtt_IDNull()
            Me(Me.tableSampleAttribute.SampleAtt_IDColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Row event argument class
    '''</summary>
    Public Class SampleAttributeRowChangeEvent
        Inherits Global.System.EventArgs
        
        ''' <summary>
        ''' Sample-attribute row carried by the event.
        ''' </summary>
        Private eventRow As SampleAttributeRow
        
        Private eventAction As Global.System.Data.DataRowAction
        
        ''' <summary>
        ''' Stores both values unchecked.
        ''' </summary>
        Public Sub New(ByVal row As SampleAttributeRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        ''' <summary>
        ''' Typed row.
        ''' </summary>
        Public ReadOnly Property Row() As SampleAttributeRow
            Get
                Return Me.eventRow
            End Get
        End Property
        
        ''' <summary>
        ''' The change kind.
        ''' </summary>
        Public ReadOnly Property Action() As Global.System.Data.DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class
    
    Partial Public Class MethodAttributeRow
        
        ''' <summary>
        ''' Caches the table, cast to MethodAttributeDataTable, in tableMethodAttribute; this cached
        ''' table serves all the accessors below.
        ''' </summary>
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            ' The cast fails for a builder of another table type.
            Me.tableMethodAttribute = CType(Me.Table,MethodAttributeDataTable)
        End Sub
        
        Public Property MethodAtt_GUID() As System.Guid
            Get
                ' Unguarded key read.
                Return CType(Me(Me.tableMethodAttribute.MethodAtt_GUIDColumn),System.Guid)
            End Get
            Set
                Me(Me.tableMethodAttribute.MethodAtt_GUIDColumn) = value
            End Set
        End Property
        
        Public Property MethodAtt_Method_GUID() As System.Guid
            Get
                ' Owning method's Guid, unguarded.
                Return CType(Me(Me.tableMethodAttribute.MethodAtt_Method_GUIDColumn),System.Guid)
            End Get
            Set
                Me(Me.tableMethodAttribute.MethodAtt_Method_GUIDColumn) = value
            End Set
        End Property
        
        Public Property MethodAtt_FieldName() As String
            Get
                Try 
                    ' Guarded read of the field name; DBNull throws StrongTypingException naming
                    ' 'MethodAtt_FieldName'.
                    Return CType(Me(Me.tableMethodAttribute.MethodAtt_FieldNameColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'MethodAtt_FieldName' in table 'MethodAttribute' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableMethodAttribute.MethodAtt_FieldNameColumn) = value
            End Set
        End Property
        
        Public Property MethodAtt_Caption() As String
            Get
                Try 
                    ' Guarded caption read; IsMethodAtt_CaptionNull tests it.
                    Return CType(Me(Me.tableMethodAttribute.MethodAtt_CaptionColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'MethodAtt_Caption' in table 'MethodAttribute' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableMethodAttribute.MethodAtt_CaptionColumn) = value
            End Set
        End Property
        
        Public Property MethodAtt_Order() As Double
            Get
                Try 
                    ' Guarded Double order; a stored 1.5 returns 1.5.
                    Return CType(Me(Me.tableMethodAttribute.MethodAtt_OrderColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'MethodAtt_Order' in table 'MethodAttribute' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableMethodAttribute.MethodAtt_OrderColumn) = value
            End Set
        End Property
        
        Public Property MethodAtt_Unit_GUID() As System.Guid
            Get
                ' Unit Guid, read unguarded, so every attribute row is expected to carry one.
                Return CType(Me(Me.tableMethodAttribute.MethodAtt_Unit_GUIDColumn),System.Guid)
            End Get
            Set
                Me(Me.tableMethodAttribute.MethodAtt_Unit_GUIDColumn) = value
            End Set
        End Property
        
        Public Property MethodAtt_DataType_GUID() As System.Guid
            Get
                ' Data-type Guid, read unguarded.
                Return CType(Me(Me.tableMethodAttribute.MethodAtt_DataType_GUIDColumn),System.Guid)
            End Get
            Set
                Me(Me.tableMethodAttribute.MethodAtt_DataType_GUIDColumn) = value
            End Set
        End Property
        
        Public Property MethodAtt_DecimalPlaces() As Integer
            Get
                Try 
                    ' Guarded Integer read of the decimal places.
                    Return CType(Me(Me.tableMethodAttribute.MethodAtt_DecimalPlacesColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'MethodAtt_DecimalPlaces' in table 'MethodAttribute' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableMethodAttribute.MethodAtt_DecimalPlacesColumn) = value
            End Set
        End Property
        
        Public Property MethodAtt_Calculation() As String
            Get
                Try 
                    ' Guarded read of the calculation text.
                    Return CType(Me(Me.tableMethodAttribute.MethodAtt_CalculationColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'MethodAtt_Calculation' in table 'MethodAttribute' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableMethodAttribute.MethodAtt_CalculationColumn) = value
            End Set
        End Property
        
        Public Property MethodAtt_Rolldown() As Boolean
            Get
                ' Unguarded Boolean read.
                Return CType(Me(Me.tableMethodAttribute.MethodAtt_RolldownColumn),Boolean)
            End Get
            Set
                Me(Me.tableMethodAttribute.MethodAtt_RolldownColumn) = value
            End Set
        End Property
        
        Public Property MethodAtt_Value_Default() As String
            Get
                Try 
                    ' Default, minimum and maximum are held as Strings whatever the data type, so
                    ' "10" and "10.0" are different stored values; each is read guarded.
                    Return CType(Me(Me.tableMethodAttribute.MethodAtt_Value_DefaultColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'MethodAtt_Value_Default' in table 'MethodAttribute' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableMethodAttribute.MethodAtt_Value_DefaultColumn) = value
            End Set
        End Property
        
        Public Property MethodAtt_Value_Minimum() As String
            Get
                Try 
                    ' Guarded read of the minimum value.
                    Return CType(Me(Me.tableMethodAttribute.MethodAtt_Value_MinimumColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'MethodAtt_Value_Minimum' in table 'MethodAttribute' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableMethodAttribute.MethodAtt_Value_MinimumColumn) = value
            End Set
        End Property
        
        Public Property MethodAtt_Value_Maximum() As String
            Get
                Try 
                    ' Guarded read of the maximum value.
                    Return CType(Me(Me.tableMethodAttribute.MethodAtt_Value_MaximumColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'MethodAtt_Value_Maximum' in table 'MethodAttribute' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableMethodAttribute.MethodAtt_Value_MaximumColumn) = value
            End Set
        End Property
        
        Public Property MethodAtt_Value_Length() As Integer
            Get
                Try 
                    ' Guarded Integer read of the value length.
                    Return CType(Me(Me.tableMethodAttribute.MethodAtt_Value_LengthColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'MethodAtt_Value_Length' in table 'MethodAttribute' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableMethodAttribute.MethodAtt_Value_LengthColumn) = value
            End Set
        End Property
        
        Public Property MethodAtt_DisplayLength() As Integer
            Get
                Try 
                    ' Guarded Integer read of the display length.
                    Return CType(Me(Me.tableMethodAttribute.MethodAtt_DisplayLengthColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'MethodAtt_DisplayLength' in table 'MethodAttribute' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableMethodAttribute.MethodAtt_DisplayLengthColumn) = value
            End Set
        End Property
        
        Public Property MethodAtt_AllowNull() As Boolean
            Get
                ' Unguarded Boolean read.
                Return CType(Me(Me.tableMethodAttribute.MethodAtt_AllowNullColumn),Boolean)
            End Get
            Set
                Me(Me.tableMethodAttribute.MethodAtt_AllowNullColumn) = value
            End Set
        End Property
        
        Public Property MethodAtt_Visible() As Boolean
            Get
                ' Unguarded Boolean read.
                Return CType(Me(Me.tableMethodAttribute.MethodAtt_VisibleColumn),Boolean)
            End Get
            Set
                Me(Me.tableMethodAttribute.MethodAtt_VisibleColumn) = value
            End Set
        End Property
        
        Public Property MethodAtt_Description() As String
            Get
                Try 
                    ' Guarded description read.
                    Return CType(Me(Me.tableMethodAttribute.MethodAtt_DescriptionColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'MethodAtt_Description' in table 'MethodAttribute' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableMethodAttribute.MethodAtt_DescriptionColumn) = value
            End Set
        End Property
        
        Public Property MethodAtt_DataLevel_GUID() As System.Guid
            Get
                ' Data-level Guid, read unguarded.
                Return CType(Me(Me.tableMethodAttribute.MethodAtt_DataLevel_GUIDColumn),System.Guid)
            End Get
            Set
                Me(Me.tableMethodAttribute.MethodAtt_DataLevel_GUIDColumn) = value
            End Set
        End Property
        
        Public Property MethodAtt_LimitToList() As Boolean
            Get
                ' Unguarded Boolean read.
                Return CType(Me(Me.tableMethodAttribute.MethodAtt_LimitToListColumn),Boolean)
            End Get
            Set
                Me(Me.tableMethodAttribute.MethodAtt_LimitToListColumn) = value
            End Set
        End Property
        
        Public Property MethodAtt_Method_ID() As Integer
            Get
                ' Unguarded Integer method ID; DBNull throws InvalidCastException.
                Return CType(Me(Me.tableMethodAttribute.MethodAtt_Method_IDColumn),Integer)
            End Get
            Set
                Me(Me.tableMethodAttribute.MethodAtt_Method_IDColumn) = value
            End Set
        End Property
        
        Public Property MethodAtt_ID() As Integer
            Get
                Try 
                    ' Guarded Integer read of the attribute's own ID, unlike the unguarded
                    ' MethodAtt_Method_ID above.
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
        ''' Null test for Caption.
        ''' </summary>
        Public Function IsMethodAtt_CaptionNull() As Boolean
            Return Me.IsNull(Me.tableMethodAttribute.MethodAtt_CaptionColumn)
        End Function
        
        ''' <summary>
        ''' Null test for Calculation.
        ''' </summary>
        Public Function IsMethodAtt_CalculationNull() As Boolean
            Return Me.IsNull(Me.tableMethodAttribute.MethodAtt_CalculationColumn)
        End Function
        
        ''' <summary>
        ''' Null test for the default value.
        ''' </summary>
        Public Function IsMethodAtt_Value_DefaultNull() As Boolean
            Return Me.IsNull(Me.tableMethodAttribute.MethodAtt_Value_DefaultColumn)
        End Function
        
        ''' <summary>
        ''' Null test for the minimum value.
        ''' </summary>
        Public Function IsMethodAtt_Value_MinimumNull() As Boolean
            Return Me.IsNull(Me.tableMethodAttribute.MethodAtt_Value_MinimumColumn)
        End Function
        
        ''' <summary>
        ''' Null test for the maximum value.
        ''' </summary>
        Public Function IsMethodAtt_Value_MaximumNull() As Boolean
            Return Me.IsNull(Me.tableMethodAttribute.MethodAtt_Value_MaximumColumn)
        End Function
        
        ''' <summary>
        ''' Null test for the value length.
        ''' </summary>
        Public Function IsMethodAtt_Value_LengthNull() As Boolean
            Return Me.IsNull(Me.tableMethodAttribute.MethodAtt_Value_LengthColumn)
        End Function
        
        ''' <summary>
        ''' Null test for Description.
        ''' </summary>
        Public Function IsMethodAtt_DescriptionNull() As Boolean
            Return Me.IsNull(Me.tableMethodAttribute.MethodAtt_DescriptionColumn)
        End Function
    End Class
    
    '''<summary>
    '''Row event argument class
    '''</summary>
    Public Class MethodAttributeRowChangeEvent
        Inherits Global.System.EventArgs
        
        ''' <summary>
        ''' Method-attribute row carried by the event.
        ''' </summary>
        Private eventRow As MethodAttributeRow
        
        Private eventAction As Global.System.Data.DataRowAction
        
        ''' <summary>
        ''' Stores both values unchecked.
        ''' </summary>
        Public Sub New(ByVal row As MethodAttributeRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        ''' <summary>
        ''' Typed row.
        ''' </summary>
        Public ReadOnly Property Row() As MethodAttributeRow
            Get
                Return Me.eventRow
            End Get
        End Property
        
        ''' <summary>
        ''' The change kind.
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
    Public Class AttributeRowRowChangeEvent
        Inherits Global.System.EventArgs
        
        ''' <summary>
        ''' AttributeRow row carried by the event; AttributeDataRow.AttributeRowRow resolves to this
        ''' row type.
        ''' </summary>
        Private eventRow As AttributeRowRow
        
        Private eventAction As Global.System.Data.DataRowAction
        
        ''' <summary>
        ''' Stores both values unchecked.
        ''' </summary>
        Public Sub New(ByVal row As AttributeRowRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        ''' <summary>
        ''' Typed row.
        ''' </summary>
        Public ReadOnly Property Row() As AttributeRowRow
            Get
                Return Me.eventRow
            End Get
        End Property
        
        ''' <summary>
        ''' The change kind.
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
    Public Class SampleRowRowChangeEvent
        Inherits Global.System.EventArgs
        
        ''' <summary>
        ''' SampleRow row carried by the event.
        ''' </summary>
        Private eventRow As SampleRowRow
        
        Private eventAction As Global.System.Data.DataRowAction
        
        ''' <summary>
        ''' Stores both values unchecked.
        ''' </summary>
        Public Sub New(ByVal row As SampleRowRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        ''' <summary>
        ''' Typed row.
        ''' </summary>
        Public ReadOnly Property Row() As SampleRowRow
            Get
                Return Me.eventRow
            End Get
        End Property
        
        ''' <summary>
        ''' The change kind.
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
    Public Class SampleDataRowChangeEvent
        Inherits Global.System.EventArgs
        
        ''' <summary>
        ''' SampleData row carried by the event; SampleEventRow.GetSampleDataRows returns rows of
        ''' this type.
        ''' </summary>
        Private eventRow As SampleDataRow
        
        Private eventAction As Global.System.Data.DataRowAction
        
        ''' <summary>
        ''' Stores both values unchecked.
        ''' </summary>
        Public Sub New(ByVal row As SampleDataRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        ''' <summary>
        ''' Typed row.
        ''' </summary>
        Public ReadOnly Property Row() As SampleDataRow
            Get
                Return Me.eventRow
            End Get
        End Property
        
        ''' <summary>
        ''' The change kind.
        ''' </summary>
        Public ReadOnly Property Action() As Global.System.Data.DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class
    
    Partial Public Class AttributeDataRow
        
        Public Property AttributeData_Value() As String
            Get
                Try 
                    ' The value is held as a String whatever the attribute, and read guarded, so
                    ' an empty cell throws StrongTypingException naming 'AttributeData_Value'.
                    Return CType(Me(Me.tableAttributeData.AttributeData_ValueColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'AttributeData_Value' in table 'AttributeData' is DBNull.", e)
                End Try
            End Get
            Set
                ' Stores the text through the indexer, which marks the row Modified.
                Me(Me.tableAttributeData.AttributeData_ValueColumn) = value
            End Set
        End Property
        
        Public Property SampleRowRow() As SampleRowRow
            Get
                ' Sample row of this value through the relation named SampleRow_AttributeData, or
                ' Nothing when there is no match.
                Return CType(Me.GetParentRow(Me.Table.ParentRelations("SampleRow_AttributeData")),SampleRowRow)
            End Get
            Set
                ' Copies the sample row's key into this row's foreign-key columns.
                Me.SetParentRow(value, Me.Table.ParentRelations("SampleRow_AttributeData"))
            End Set
        End Property
        
        Public Property AttributeRowRow() As AttributeRowRow
            Get
                ' Attribute row of this value through AttributeRow_AttributeData. With
                ' SampleRowRow it locates the value as one sample-by-attribute cell.
                Return CType(Me.GetParentRow(Me.Table.ParentRelations("AttributeRow_AttributeData")),AttributeRowRow)
            End Get
            Set
                ' Copies the attribute row's key into this row; Nothing clears it to DBNull.
                Me.SetParentRow(value, Me.Table.ParentRelations("AttributeRow_AttributeData"))
            End Set
        End Property
    End Class
    
    '''<summary>
    '''Row event argument class
    '''</summary>
    Public Class AttributeDataRowChangeEvent
        Inherits Global.System.EventArgs
        
        ''' <summary>
        ''' Attribute-data row carried by the event.
        ''' </summary>
        Private eventRow As AttributeDataRow
        
        Private eventAction As Global.System.Data.DataRowAction
        
        ''' <summary>
        ''' Stores both values unchecked.
        ''' </summary>
        Public Sub New(ByVal row As AttributeDataRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        ''' <summary>
        ''' Typed row.
        ''' </summary>
        Public ReadOnly Property Row() As AttributeDataRow
            Get
                Return Me.eventRow
            End Get
        End Property
        
        ''' <summary>
        ''' The change kind.
        ''' </summary>
        Public ReadOnly Property Action() As Global.System.Data.DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class
End Class
