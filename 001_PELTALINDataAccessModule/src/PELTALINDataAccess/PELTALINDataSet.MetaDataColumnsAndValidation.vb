' Keeps per-column error text on MetaData rows in step with edits by clearing stale errors
' whenever a column value changes or a row is committed. The ColumnChanging handler matches the
' changed column's name against the typed column properties and calls one validation routine per
' column; every routine currently does the same thing, removing any error text on that cell. The
' MetaDataRowChanged handler re-runs that same dispatch for every column of a committed row, so a
' whole-row change clears errors the same way a single edit does. Exceptions are logged and
' swallowed at each level, so validation never blocks an edit.
Imports PELTALIN.ErrorModule.ExceptionHandling

Namespace PELTALINDataAccess


Partial Public Class PELTALINDataSet
    Inherits Global.System.Data.DataSet

#Region "MetaDataTable"

    Partial Public Class MetaDataDataTable
        Inherits Global.System.Data.TypedTableBase(Of MetaDataRow)


        ''' <summary>
        ''' Runs before a proposed value is stored, and is also called directly by the row-changed
        ''' handler with synthetic arguments. Branches are tried in order by column name, so a
        ''' column with no branch (MetaData_Original_GUID, for example) passes through with its
        ''' error text untouched.
        ''' </summary>
        Private Sub MetaDataDataTable_ColumnChanging(ByVal sender As System.Object, ByVal e As System.Data.DataColumnChangeEventArgs) Handles Me.ColumnChanging
            Try
                ' Matching is by ColumnName string rather than by DataColumn reference, so the
                ' synthetic arguments built in the row-changed handler route exactly like real
                ' ColumnChanging events.
                Dim s As String = e.Column.ColumnName

                ' Each comparison dereferences a cached column field; if that field has not been
                ' assigned yet, the NullReferenceException lands in the Catch below and is logged
                ' instead of aborting the edit.
                If s = Me.MetaData_GUIDColumn.ColumnName Then
                    MetaData_GUIDValidation(sender, e)

                ElseIf s = Me.MetaData_ProjectUnit_GUIDColumn.ColumnName Then
                    MetaData_ProjectUnit_GUIDValidation(sender, e)

                ElseIf s = Me.MetaData_CodeColumn.ColumnName Then
                    MetaData_CodeValidation(sender, e)

                ElseIf s = Me.MetaData_NameColumn.ColumnName Then
                    MetaData_NameValidation(sender, e)

                ElseIf s = Me.MetaData_BurnPrescribeColumn.ColumnName Then
                    MetaData_BurnPrescribeValidation(sender, e)

                ElseIf s = Me.MetaData_ManageObjColumn.ColumnName Then
                    MetaData_ManageObjValidation(sender, e)

                ElseIf s = Me.MetaData_MonitoringObjColumn.ColumnName Then
                    MetaData_MonitoringObjValidation(sender, e)

                ElseIf s = Me.MetaData_ObjVarColumn.ColumnName Then
                    MetaData_ObjVarValidation(sender, e)

                ElseIf s = Me.MetaData_PysDescColumn.ColumnName Then
                    MetaData_PysDescValidation(sender, e)

                ElseIf s = Me.MetaData_BioDescColumn.ColumnName Then
                    MetaData_BioDescValidation(sender, e)

                ElseIf s = Me.MetaData_RejectCriteriaColumn.ColumnName Then
                    MetaData_RejectCriteriaValidation(sender, e)

                ElseIf s = Me.MetaData_FieldInstColumn.ColumnName Then
                    MetaData_FieldInstValidation(sender, e)

                ElseIf s = Me.MetaData_DateColumn.ColumnName Then
                    MetaData_DateValidation(sender, e)

                ElseIf s = Me.MetaData_HyperlinkDocsColumn.ColumnName Then
                    MetaData_HyperlinkDocsValidation(sender, e)

                ElseIf s = Me.MetaData_CommentColumn.ColumnName Then
                    MetaData_CommentValidation(sender, e)

                ElseIf s = Me.MetaData_lockColumn.ColumnName Then
                    ' Example: editing the lock column on a row whose lock cell carries error text
                    ' reaches this branch, the validation clears the text, and the row no longer
                    ' reports that cell as an error.
                    MetaData_lockValidation(sender, e)

                End If
            Catch ex As Exception
                ' Swallowing here means a failure in any validation can never cancel or roll back
                ' the column change that triggered it.
                LogExceptionInHandler(ex, False)
            End Try
        End Sub

        ''' <summary>
        ''' Replays column validation for the whole row after a commit, so errors are cleared for
        ''' columns set in bulk (for example through ItemArray or a fill) that may not have passed
        ''' through a per-column edit.
        ''' </summary>
        Private Sub MetaDataDataTable_MetaDataRowChanged(ByVal sender As System.Object, ByVal e As PELTALINDataSet.MetaDataRowChangeEvent) Handles Me.MetaDataRowChanged
            Try
                ' Between BeginInit and EndInit the table reports IsInitialized as False, so rows
                ' touched during construction or loading are not validated here.
                If Not Me.IsInitialized Then Exit Sub
                ' Rollback is skipped so rejected changes do not re-run validation, and Deleted or
                ' Detached rows are skipped because reading their current values through
                ' e.Row(col) would throw. The three tests are combined with non-short-circuit And,
                ' so all of them are evaluated every time.
                If e.Action <> DataRowAction.Rollback And
                    e.Row.RowState <> DataRowState.Deleted And
                    e.Row.RowState <> DataRowState.Detached Then
                    ' One synthetic call per column of the row's table; with the sixteen
                    ' dispatched columns plus MetaData_Original_GUID, seventeen calls are made and
                    ' the last falls through the If chain without action.
                    For Each col As DataColumn In e.Row.Table.Columns
                        ' The handler is invoked as a plain method, not through the ColumnChanging
                        ' event, so other ColumnChanging subscribers never see these replays; the
                        ' row's current value is passed as the proposed value.
                        MetaDataDataTable_ColumnChanging(sender, New DataColumnChangeEventArgs(e.Row, col, e.Row(col)))
                    Next
                End If
            Catch ex As Exception
                LogExceptionInHandler(ex, False)
            End Try
        End Sub

        ''' <summary>
        ''' Per-column validation hook; sender is not read, only the row and column in e, and the
        ''' proposed value is never inspected, so any value is accepted.
        ''' </summary>
        Private Sub MetaData_GUIDValidation(ByVal sender As Object, ByVal e As DataColumnChangeEventArgs)
            Try
                ' VB string comparison treats Nothing and an empty string as equal, so this is
                ' true only when the cell carries non-empty error text; SetColumnError is then
                ' skipped for cells that are already clear.
                If e.Row.GetColumnError(e.Column) <> Nothing Then
                    ' Clearing the cell error lets the row's HasErrors fall back to False once no
                    ' other column error and no row error remain.
                    e.Row.SetColumnError(e.Column, Nothing)
                End If
            Catch ex As Exception
                ' Validation failures are logged through the function-level logger, unlike the
                ' dispatcher, which uses the handler-level one; both receive False as the second
                ' argument.
                LogExceptionInFunction(ex, False)
            End Try
        End Sub

        ''' <summary>
        ''' Same clear-on-change rule as the GUID column, applied to the project-unit reference
        ''' column.
        ''' </summary>
        Private Sub MetaData_ProjectUnit_GUIDValidation(ByVal sender As Object, ByVal e As DataColumnChangeEventArgs)
            Try
                If e.Row.GetColumnError(e.Column) <> Nothing Then
                    e.Row.SetColumnError(e.Column, Nothing)
                End If
            Catch ex As Exception
                LogExceptionInFunction(ex, False)
            End Try
        End Sub

        Private Sub MetaData_CodeValidation(ByVal sender As Object, ByVal e As DataColumnChangeEventArgs)
            Try
                If e.Row.GetColumnError(e.Column) <> Nothing Then
                    e.Row.SetColumnError(e.Column, Nothing)
                End If
            Catch ex As Exception
                LogExceptionInFunction(ex, False)
            End Try
        End Sub

        Private Sub MetaData_NameValidation(ByVal sender As Object, ByVal e As DataColumnChangeEventArgs)
            Try
                If e.Row.GetColumnError(e.Column) <> Nothing Then
                    e.Row.SetColumnError(e.Column, Nothing)
                End If
            Catch ex As Exception
                LogExceptionInFunction(ex, False)
            End Try
        End Sub

        ''' <summary>
        ''' Each routine is kept separate even though the bodies match, so a rule for one column can
        ''' be added here without touching the dispatcher.
        ''' </summary>
        Private Sub MetaData_BurnPrescribeValidation(ByVal sender As Object, ByVal e As DataColumnChangeEventArgs)
            Try
                If e.Row.GetColumnError(e.Column) <> Nothing Then
                    e.Row.SetColumnError(e.Column, Nothing)
                End If
            Catch ex As Exception
                LogExceptionInFunction(ex, False)
            End Try
        End Sub

        Private Sub MetaData_ManageObjValidation(ByVal sender As Object, ByVal e As DataColumnChangeEventArgs)
            Try
                If e.Row.GetColumnError(e.Column) <> Nothing Then
                    e.Row.SetColumnError(e.Column, Nothing)
                End If
            Catch ex As Exception
                LogExceptionInFunction(ex, False)
            End Try
        End Sub

        Private Sub MetaData_MonitoringObjValidation(ByVal sender As Object, ByVal e As DataColumnChangeEventArgs)
            Try
                If e.Row.GetColumnError(e.Column) <> Nothing Then
                    e.Row.SetColumnError(e.Column, Nothing)
                End If
            Catch ex As Exception
                LogExceptionInFunction(ex, False)
            End Try
        End Sub

        ''' <summary>
        ''' Any rule added to one of these routines will also run for every committed row, because
        ''' the row-changed handler replays every column through the dispatcher.
        ''' </summary>
        Private Sub MetaData_ObjVarValidation(ByVal sender As Object, ByVal e As DataColumnChangeEventArgs)
            Try
                If e.Row.GetColumnError(e.Column) <> Nothing Then
                    e.Row.SetColumnError(e.Column, Nothing)
                End If
            Catch ex As Exception
                LogExceptionInFunction(ex, False)
            End Try
        End Sub

        Private Sub MetaData_PysDescValidation(ByVal sender As Object, ByVal e As DataColumnChangeEventArgs)
            Try
                If e.Row.GetColumnError(e.Column) <> Nothing Then
                    e.Row.SetColumnError(e.Column, Nothing)
                End If
            Catch ex As Exception
                LogExceptionInFunction(ex, False)
            End Try
        End Sub

        Private Sub MetaData_BioDescValidation(ByVal sender As Object, ByVal e As DataColumnChangeEventArgs)
            Try
                If e.Row.GetColumnError(e.Column) <> Nothing Then
                    e.Row.SetColumnError(e.Column, Nothing)
                End If
            Catch ex As Exception
                LogExceptionInFunction(ex, False)
            End Try
        End Sub

        Private Sub MetaData_RejectCriteriaValidation(ByVal sender As Object, ByVal e As DataColumnChangeEventArgs)
            Try
                If e.Row.GetColumnError(e.Column) <> Nothing Then
                    e.Row.SetColumnError(e.Column, Nothing)
                End If
            Catch ex As Exception
                LogExceptionInFunction(ex, False)
            End Try
        End Sub

        Private Sub MetaData_FieldInstValidation(ByVal sender As Object, ByVal e As DataColumnChangeEventArgs)
            Try
                If e.Row.GetColumnError(e.Column) <> Nothing Then
                    e.Row.SetColumnError(e.Column, Nothing)
                End If
            Catch ex As Exception
                LogExceptionInFunction(ex, False)
            End Try
        End Sub

        ''' <summary>
        ''' Only error text is touched here; the date value itself is not parsed or range-checked.
        ''' </summary>
        Private Sub MetaData_DateValidation(ByVal sender As Object, ByVal e As DataColumnChangeEventArgs)
            Try
                If e.Row.GetColumnError(e.Column) <> Nothing Then
                    e.Row.SetColumnError(e.Column, Nothing)
                End If
            Catch ex As Exception
                LogExceptionInFunction(ex, False)
            End Try
        End Sub

        Private Sub MetaData_HyperlinkDocsValidation(ByVal sender As Object, ByVal e As DataColumnChangeEventArgs)
            Try
                If e.Row.GetColumnError(e.Column) <> Nothing Then
                    e.Row.SetColumnError(e.Column, Nothing)
                End If
            Catch ex As Exception
                LogExceptionInFunction(ex, False)
            End Try
        End Sub

        Private Sub MetaData_CommentValidation(ByVal sender As Object, ByVal e As DataColumnChangeEventArgs)
            Try
                If e.Row.GetColumnError(e.Column) <> Nothing Then
                    e.Row.SetColumnError(e.Column, Nothing)
                End If
            Catch ex As Exception
                LogExceptionInFunction(ex, False)
            End Try
        End Sub

        ''' <summary>
        ''' The last branch of the dispatcher; like the others, it clears error text and leaves the
        ''' proposed value unchanged.
        ''' </summary>
        Private Sub MetaData_lockValidation(ByVal sender As Object, ByVal e As DataColumnChangeEventArgs)
            Try
                If e.Row.GetColumnError(e.Column) <> Nothing Then
                    e.Row.SetColumnError(e.Column, Nothing)
                End If
            Catch ex As Exception
                LogExceptionInFunction(ex, False)
            End Try
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub New()
            ' Builds the standalone table named MetaData, wrapping setup in BeginInit and EndInit
            ' so that IsInitialized stays False while the table is being set up.
            MyBase.New
            Me.TableName = "MetaData"
            Me.BeginInit
            Me.InitClass
            ' After EndInit, IsInitialized becomes True and the row-changed handler starts
            ' replaying validation.
            Me.EndInit
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Friend Sub New(ByVal table As Global.System.Data.DataTable)
            ' Copies settings from an existing table; table.DataSet is dereferenced
            ' unconditionally, so the source table must belong to a DataSet.
            MyBase.New
            Me.TableName = table.TableName
            ' CaseSensitive, Locale and Namespace are copied only when they differ from the source
            ' DataSet's values, so matching settings keep following whichever DataSet this table
            ' later joins.
            If (table.CaseSensitive <> table.DataSet.CaseSensitive) Then
                Me.CaseSensitive = table.CaseSensitive
            End If
            ' Locales are compared through their ToString names rather than by object reference.
            If (table.Locale.ToString <> table.DataSet.Locale.ToString) Then
                Me.Locale = table.Locale
            End If
            If (table.Namespace <> table.DataSet.Namespace) Then
                Me.Namespace = table.Namespace
            End If
            ' Prefix and MinimumCapacity are copied unconditionally, with no comparison against
            ' the DataSet.
            Me.Prefix = table.Prefix
            Me.MinimumCapacity = table.MinimumCapacity
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Sub New(ByVal info As Global.System.Runtime.Serialization.SerializationInfo, ByVal context As Global.System.Runtime.Serialization.StreamingContext)
            ' The base class restores the table's contents from the serialized data first, and
            ' InitVars then runs against the restored table.
            MyBase.New(info, context)
            Me.InitVars
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property MetaData_GUIDColumn() As Global.System.Data.DataColumn
            Get
                ' Each column property returns a cached field rather than looking the column up by
                ' name, so the dispatcher's comparisons depend on these fields being assigned.
                Return Me.columnMetaData_GUID
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property MetaData_ProjectUnit_GUIDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnMetaData_ProjectUnit_GUID
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property MetaData_CodeColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnMetaData_Code
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property MetaData_NameColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnMetaData_Name
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property MetaData_BurnPrescribeColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnMetaData_BurnPrescribe
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property MetaData_ManageObjColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnMetaData_ManageObj
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property MetaData_MonitoringObjColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnMetaData_MonitoringObj
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property MetaData_ObjVarColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnMetaData_ObjVar
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property MetaData_PysDescColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnMetaData_PysDesc
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property MetaData_BioDescColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnMetaData_BioDesc
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property MetaData_RejectCriteriaColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnMetaData_RejectCriteria
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property MetaData_FieldInstColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnMetaData_FieldInst
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property MetaData_DateColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnMetaData_Date
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property MetaData_CommentColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnMetaData_Comment
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property MetaData_HyperlinkDocsColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnMetaData_HyperlinkDocs
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property MetaData_lockColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnMetaData_lock
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property MetaData_Original_GUIDColumn() As Global.System.Data.DataColumn
            Get
                ' This column has no branch in the ColumnChanging dispatcher, so edits to it never
                ' clear its error text.
                Return Me.columnMetaData_Original_GUID
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
         Global.System.ComponentModel.Browsable(False)>  _
        Public ReadOnly Property Count() As Integer
            Get
                ' Counts every row held in the Rows collection, including rows marked Deleted, so
                ' it can exceed the number of rows that are visible to readers.
                Return Me.Rows.Count
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Default ReadOnly Property Item(ByVal index As Integer) As MetaDataRow
            Get
                ' Indexes the Rows collection directly and casts the result to the typed row; an
                ' out-of-range index throws rather than returning Nothing.
                Return CType(Me.Rows(index), MetaDataRow)
            End Get
        End Property

        ''' <summary>
        ''' Typed counterpart of RowChanging; nothing in this class subscribes to it.
        ''' </summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event MetaDataRowChanging As MetaDataRowChangeEventHandler

        ''' <summary>
        ''' This class subscribes to its own event through Handles Me.MetaDataRowChanged, so every
        ''' time this event is raised, column validation is replayed for the row.
        ''' </summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event MetaDataRowChanged As MetaDataRowChangeEventHandler

        ''' <summary>
        ''' Typed counterpart of RowDeleting; deleted rows are also excluded from the replay in the
        ''' row-changed handler.
        ''' </summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event MetaDataRowDeleting As MetaDataRowChangeEventHandler

    End Class

#End Region

End Class

End Namespace
