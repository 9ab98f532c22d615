' Provides an editor for one monitoring status row that belongs to a project unit. It either
' creates a new row under a given project unit or edits an existing one. Both constructors bind
' the text and combo controls to a binding source over the shared dataset's MonitoringStatus
' table, then filter that source to the single row by its GUID. Column errors stored on the row,
' and binding errors reported by the source, are shown through an error provider. Before saving,
' the name is rebuilt from prefix, base and suffix, and pending edits are pushed into the row. The
' save is then refused while the row has errors or the name is empty.
Namespace WinControls.MonitoringStatus
    ''' <summary>
    ''' Overrides EndEdit, GetChangesString and Save_Records from a base that is constructed with
    ''' the current dataset and the solution name.
    ''' </summary>
    Public Class MonitoringStatus_Builder

#Region "Properties and Globals"

        ''' <summary>
        ''' Row being created or edited. It is set either by the AddingNew handler or by the editing
        ''' constructor, and ShowErrors and Save_Records read it directly.
        ''' </summary>
        Private _MonitoringStatusRow As DataAccessModule.PELTALINDataAccess.PELTALINDataSet.MonitoringStatusRow
        Public ReadOnly Property MonitoringStatusRow() As DataAccessModule.PELTALINDataAccess.PELTALINDataSet.MonitoringStatusRow
            Get
                ' Hands out the row only while it still belongs to a table and is not deleted, so
                ' callers get Nothing rather than a row whose current values can no longer be
                ' read.
                If _MonitoringStatusRow IsNot Nothing AndAlso Not _MonitoringStatusRow.RowState = DataRowState.Deleted AndAlso Not _MonitoringStatusRow.RowState = DataRowState.Detached Then
                    Return _MonitoringStatusRow
                Else
                    Return Nothing
                End If
            End Get
        End Property

        ''' <summary>
        ''' Parent project unit, which supplies the new row's foreign key, its order position and
        ''' the unit name shown in txtProjectUnit.
        ''' </summary>
        Private _ProjectUnitRow As DataAccessModule.PELTALINDataAccess.PELTALINDataSet.ProjectUnitRow

#End Region

#Region "Constructors and Initializing"
        ''' <summary>
        ''' Creates a new monitoring status under the given project unit. Bindings are attached
        ''' first, then the row is built and added to the table, and only then is the filter set,
        ''' because the filter needs the new row's GUID. Any exception, including a missing project
        ''' unit, is logged rather than raised, so the constructor still completes.
        ''' </summary>
        Public Sub New(ByVal ProjectUnitRow As DataAccessModule.PELTALINDataAccess.PELTALINDataSet.ProjectUnitRow)
            MyBase.New(My.Application.CurrentPELTALINDataInstance.DataSet, My.Application.gbl_CurrentSolutionName)
            Me.InitializeComponent()
            Try
                If ProjectUnitRow Is Nothing Then Throw New Exception("You can only create Monitoring Statuses as children of Project Units.")
                _ProjectUnitRow = ProjectUnitRow
                txtProjectUnit.Text = _ProjectUnitRow.ProjectUnit_Name
                SetMonitoringStatusBindingSources()
                MonitoringStatusBindingSource_AddingNew(MonitoringStatusBindingSource, New System.ComponentModel.AddingNewEventArgs) ' the handler adds the row; Mono's AddNew refuses a handed-back row
                ' Narrows the binding source to the one row with this GUID, so the bound controls
                ' show and edit that row rather than the table's first row.
                MonitoringStatusBindingSource.Filter = _
                    Utilities.DataViewTools.GetFilterStringByGuid( _
                    My.Application.CurrentPELTALINDataInstance.DataSet.MonitoringStatus.MonitoringStatus_GUIDColumn.ColumnName, _
                    _MonitoringStatusRow.MonitoringStatus_GUID)
                ShowErrors()
            Catch ex As Exception
                ErrorModule.ExceptionHandling.LogExceptionInFormNew(ex, False)
            End Try
        End Sub

        ''' <summary>
        ''' Opens an existing row for editing; the parent project unit is taken from the row's
        ''' relation instead of being passed in. A Nothing row raises an exception that is logged,
        ''' and the filter is left unset.
        ''' </summary>
        Public Sub New(ByVal MonitoringStatusRow As DataAccessModule.PELTALINDataAccess.PELTALINDataSet.MonitoringStatusRow)
            MyBase.New(My.Application.CurrentPELTALINDataInstance.DataSet, My.Application.gbl_CurrentSolutionName)
            Me.InitializeComponent()
            Try
                SetMonitoringStatusBindingSources()
                If MonitoringStatusRow Is Nothing Then
                    Throw New Exception("The Monitoring Status you are attempting to edit does not exist in the database you are connected to.")
                Else
                    _MonitoringStatusRow = MonitoringStatusRow
                    _ProjectUnitRow = _MonitoringStatusRow.ProjectUnitRow
                    txtProjectUnit.Text = _ProjectUnitRow.ProjectUnit_Name
                    MonitoringStatusBindingSource.Filter = _
                        Utilities.DataViewTools.GetFilterStringByGuid( _
                        My.Application.CurrentPELTALINDataInstance.DataSet.MonitoringStatus.MonitoringStatus_GUIDColumn.ColumnName, _
                        _MonitoringStatusRow.MonitoringStatus_GUID)
                    ShowErrors()
                End If
            Catch ex As Exception
                ErrorModule.ExceptionHandling.LogExceptionInFormNew(ex, False)
            End Try
        End Sub

        ''' <summary>
        ''' Builds the new row and appends it to the MonitoringStatus table; the creating
        ''' constructor calls it directly rather than going through the binding source. The GUID is
        ''' generated here and the original GUID starts as a copy of it.
        ''' </summary>
        Private Sub MonitoringStatusBindingSource_AddingNew(ByVal sender As Object, ByVal e As System.ComponentModel.AddingNewEventArgs) Handles MonitoringStatusBindingSource.AddingNew
            Try
                _MonitoringStatusRow = My.Application.CurrentPELTALINDataInstance.DataSet.MonitoringStatus.NewMonitoringStatusRow
                _MonitoringStatusRow.MonitoringStatus_GUID = System.Guid.NewGuid
                _MonitoringStatusRow.MonitoringStatus_Original_GUID = _MonitoringStatusRow.MonitoringStatus_GUID
                _MonitoringStatusRow.MonitoringStatus_ProjectUnit_GUID = _ProjectUnitRow.ProjectUnit_GUID
                ' Orders are read before the new row is added below, so the new row is not
                ' counted among the children. The last child's order is used, not the largest.
                ' With children ordered 0, 1, 2 the new row gets 3; with no children it gets 0.
                If _ProjectUnitRow.GetMonitoringStatusRows.Length > 0 Then
                    Dim rowLast As DataRow
                    rowLast = _ProjectUnitRow.GetMonitoringStatusRows(_ProjectUnitRow.GetMonitoringStatusRows.Length - 1)
                    _MonitoringStatusRow.MonitoringStatus_Order = CType(rowLast("MonitoringStatus_Order"), Integer) + 1
                Else
                    _MonitoringStatusRow.MonitoringStatus_Order = 0
                End If
                ' The row must be in the table before the constructor sets the filter, since a
                ' filter can only match rows the table already holds.
                My.Application.CurrentPELTALINDataInstance.DataSet.MonitoringStatus.AddMonitoringStatusRow(_MonitoringStatusRow)
                ' Hands the row back through the event args, so a binding source that raised this
                ' event itself would use this row instead of creating its own.
                e.NewObject = _MonitoringStatusRow
            Catch ex As Exception
                ErrorModule.ExceptionHandling.LogExceptionInHandler(ex, False)
            End Try
        End Sub

        ''' <summary>
        ''' Shows a binding's conversion error beside its control. An empty ErrorText clears that
        ''' control's icon, so a corrected value removes the stale error.
        ''' </summary>
        Private Sub MonitoringStatusBindingSource_BindingComplete(ByVal sender As Object, ByVal e As System.Windows.Forms.BindingCompleteEventArgs) Handles MonitoringStatusBindingSource.BindingComplete
            Try
                'This handles errors that can come back for each form control.
                'Actual rule violations are handled via the MonitoringStatusRow.HasErrors property
                'and monitoring status column GetColumnsInError
                MonitoringStatusErrorProvider.SetError(e.Binding.Control, e.ErrorText)
            Catch ex As Exception
                ErrorModule.ExceptionHandling.LogExceptionInHandler(ex, False)
            End Try
        End Sub

        Private Sub SetMonitoringStatusBindingSources()
            Try
                'Set datasource for binding
                MonitoringStatusBindingSource.DataMember = My.Application.CurrentPELTALINDataInstance.DataSet.MonitoringStatus.TableName
                MonitoringStatusBindingSource.DataSource = My.Application.CurrentPELTALINDataInstance.DataSet

                ' Each binding ties one control's Text to one column with formatting enabled. The
                ' GUID, parent GUID and order columns have no control and are set only in code.
                ' Because txtName is bound, writing its Text in code reaches the name column on
                ' EndEdit.
                With My.Application.CurrentPELTALINDataInstance.DataSet.MonitoringStatus
                    txtName.DataBindings.Add(New Binding("Text", _
                        MonitoringStatusBindingSource, _
                        .MonitoringStatus_NameColumn.ColumnName, True))
                    cboPrefix.DataBindings.Add(New Binding("Text", _
                        MonitoringStatusBindingSource, _
                        .MonitoringStatus_PrefixColumn.ColumnName, True))
                    cboBase.DataBindings.Add(New Binding("Text", _
                        MonitoringStatusBindingSource, _
                        .MonitoringStatus_BaseColumn.ColumnName, True))
                    cboSuffix.DataBindings.Add(New Binding("Text", _
                        MonitoringStatusBindingSource, _
                        .MonitoringStatus_SuffixColumn.ColumnName, True))
                    txtComment.DataBindings.Add(New Binding("Text", _
                        MonitoringStatusBindingSource, _
                        .MonitoringStatus_CommentColumn.ColumnName, True))
                    txtUV1.DataBindings.Add(New Binding("Text", _
                        MonitoringStatusBindingSource, _
                        .MonitoringStatus_UV1Column.ColumnName, True))
                    txtUV2.DataBindings.Add(New Binding("Text", _
                        MonitoringStatusBindingSource, _
                        .MonitoringStatus_UV2Column.ColumnName, True))
                    txtUV3.DataBindings.Add(New Binding("Text", _
                        MonitoringStatusBindingSource, _
                        .MonitoringStatus_UV3Column.ColumnName, True))
                End With

            Catch ex As Exception
                ErrorModule.ExceptionHandling.LogExceptionInFunction(ex, False)
            End Try
        End Sub

        ''' <summary>
        ''' Copies the row's stored column errors onto the matching controls. In VB only the first
        ''' matching Case runs, so the GUID case with its empty body does nothing, just like the
        ''' Continue For cases for parent GUID and order. Columns with no Case, such as the name
        ''' column, get no icon but still make HasErrors true.
        ''' </summary>
        Private Sub ShowErrors()
            Try
                Dim errorColumn As System.Data.DataColumn
                With My.Application.CurrentPELTALINDataInstance.DataSet.MonitoringStatus
                    For Each errorColumn In _MonitoringStatusRow.GetColumnsInError
                        Select Case errorColumn.ColumnName
                            Case .MonitoringStatus_GUIDColumn.ColumnName
                            Case .MonitoringStatus_ProjectUnit_GUIDColumn.ColumnName
                                Continue For
                            Case .MonitoringStatus_PrefixColumn.ColumnName
                                MonitoringStatusErrorProvider.SetError(cboPrefix, _MonitoringStatusRow.GetColumnError(errorColumn))
                            Case .MonitoringStatus_BaseColumn.ColumnName
                                MonitoringStatusErrorProvider.SetError(cboBase, _MonitoringStatusRow.GetColumnError(errorColumn))
                            Case .MonitoringStatus_SuffixColumn.ColumnName
                                MonitoringStatusErrorProvider.SetError(cboSuffix, _MonitoringStatusRow.GetColumnError(errorColumn))
                            Case .MonitoringStatus_OrderColumn.ColumnName
                                Continue For
                            Case .MonitoringStatus_CommentColumn.ColumnName
                                MonitoringStatusErrorProvider.SetError(txtComment, _MonitoringStatusRow.GetColumnError(errorColumn))
                            Case .MonitoringStatus_UV1Column.ColumnName
                                MonitoringStatusErrorProvider.SetError(txtUV1, _MonitoringStatusRow.GetColumnError(errorColumn))
                            Case .MonitoringStatus_UV2Column.ColumnName
                                MonitoringStatusErrorProvider.SetError(txtUV2, _MonitoringStatusRow.GetColumnError(errorColumn))
                            Case .MonitoringStatus_UV3Column.ColumnName
                                MonitoringStatusErrorProvider.SetError(txtUV3, _MonitoringStatusRow.GetColumnError(errorColumn))
                        End Select
                    Next
                End With
            Catch ex As Exception
                ErrorModule.ExceptionHandling.LogExceptionInFunction(ex, False)
            End Try
        End Sub

        ''' <summary>
        ''' Pushes pending control values into the row so that HasErrors and the name check in
        ''' Save_Records see the current input.
        ''' </summary>
        Protected Overrides Sub EndEdit()
            Try
                MonitoringStatusBindingSource.EndEdit()
            Catch ex As Exception
                ErrorModule.ExceptionHandling.LogExceptionInFunction(ex, False)
            End Try
        End Sub

#End Region

#Region "Commit Changes and Intialization"

        ''' <summary>
        ''' Returns the same fixed message whatever was changed; if the body threw, the function
        ''' would fall through and return Nothing.
        ''' </summary>
        Protected Overrides Function GetChangesString() As String
            Try
                Return "You have made changes to this monitoring status."
            Catch ex As Exception
                ErrorModule.ExceptionHandling.LogExceptionInFunction(ex, False)
            End Try
        End Function

        ''' <summary>
        ''' Returns True only when the row has no column errors and the rebuilt name is not empty.
        ''' The name is rebuilt here because the KeyPress handlers run before each typed character
        ''' reaches the combo text. For prefix " MW ", base "12" and suffix "", the name becomes
        ''' "MW12". An exception is logged, and the function then returns its default of False.
        ''' </summary>
        Protected Overrides Function Save_Records() As Boolean
            Try
                txtName.Text = cboPrefix.Text.Trim & cboBase.Text.Trim & cboSuffix.Text.Trim
                ' EndEdit follows the name assignment so the new name reaches the row. ShowErrors
                ' follows EndEdit so the icons reflect the row's errors at save time.
                EndEdit()
                ShowErrors()
                If _MonitoringStatusRow.HasErrors Then
                    MessageBox.Show("The form has errors." & Environment.NewLine & "Save cannot be committed until all the errors on the form have been resolved.", "Monitoring Status has Errors", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Return False
                End If
                ' Checked on the control text: when all three parts are blank or only spaces, the
                ' trimmed concatenation is empty.
                If txtName.Text = String.Empty Then
                    MessageBox.Show("Name cannot be blank." & Environment.NewLine & "At least one of Prefix, Base, or Suffix must be specified.", "Monitoring Status Name cannot be blank", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Return False
                End If
                Return True
            Catch ex As Exception
                ErrorModule.ExceptionHandling.LogExceptionInFunction(ex, False)
            End Try
        End Function

        ''' <summary>
        ''' Keeps the name preview in step with the three parts. KeyPress fires before the typed
        ''' character is inserted, so the preview trails the latest keystroke, and Save_Records
        ''' rebuilds the name from the final text.
        ''' </summary>
        Private Sub cboPrefix_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cboPrefix.KeyPress
            txtName.Text = cboPrefix.Text.Trim & cboBase.Text.Trim & cboSuffix.Text.Trim
        End Sub

        ''' <summary>
        ''' Same rebuild as for the prefix, triggered by typing in the base.
        ''' </summary>
        Private Sub cboBase_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cboBase.KeyPress
            txtName.Text = cboPrefix.Text.Trim & cboBase.Text.Trim & cboSuffix.Text.Trim
        End Sub

        ''' <summary>
        ''' Same rebuild as for the prefix, triggered by typing in the suffix.
        ''' </summary>
        Private Sub cboSuffix_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cboSuffix.KeyPress
            txtName.Text = cboPrefix.Text.Trim & cboBase.Text.Trim & cboSuffix.Text.Trim
        End Sub

#End Region

    End Class
End Namespace
