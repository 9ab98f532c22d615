Imports PELTALIN.Utilities.DataViewTools
Imports PELTALIN.ClassLibrary.WinForms
Imports System.Windows.Forms
Imports System.ComponentModel
Imports PELTALIN.ErrorModule.ExceptionHandling
Imports PELTALIN.DataAccessModule
Imports PELTALIN.DataAccessModule.PELTALINDataAccess

Namespace WinControls.RegistrationUnit
Public Class RegistrationUnit_Builder
    Inherits Abstract_Builder

#Region " Class level variables "

    ''' <summary>
    ''' The one record this form edits; the binding source is filtered to its GUID, so the controls
    ''' show only this row.
    ''' </summary>
    Private _RegistrationUnitRow As PELTALINDataSet.RegistrationUnitRow
    Private _RegistrationUnitTable As PELTALINDataSet.RegistrationUnitDataTable
    Private _RegistrationUnitDataSet As DataSet
    Private _RegistrationUnitConnectionString As String

#End Region

#Region " New "

    Public Sub New(ByVal RegistrationUnitDataSet As DataSet, ByVal RegistrationUnitConnectionString As String)
        MyBase.New(RegistrationUnitDataSet, My.Application.gbl_CurrentSolutionName)

        InitializeComponent()

        ' These steps run in order: bindings are added first, then the AddingNew handler
        ' sets _RegistrationUnitRow that the filter line reads.
        Try
            'Set the table
            Me._RegistrationUnitTable = _
               CType(RegistrationUnitDataSet.Tables("RegistrationUnit"), _
                     PELTALINDataSet.RegistrationUnitDataTable)

            'Set the data set and the connection string
            Me._RegistrationUnitDataSet = RegistrationUnitDataSet
            Me._RegistrationUnitConnectionString = RegistrationUnitConnectionString

            'Bind the registration unit table to the form controls
            SetRegistrationUnitBindingSources()

            'Add the first row
            RegistrationUnitBindingSource_AddingNew(RegistrationUnitBindingSource, New System.ComponentModel.AddingNewEventArgs) ' the handler adds the row; Mono's AddNew refuses a handed-back row

            'Set the filter string so that only the current record will be edited
            Me.RegistrationUnitBindingSource.Filter = _
                     GetFilterStringByGuid(Me._RegistrationUnitTable.RegistrationUnit_GUIDColumn.ColumnName, Me._RegistrationUnitRow.RegistrationUnit_GUID)

            ShowErrors()
        Catch ex As Exception
            LogExceptionInFormNew(ex, False)
        End Try

    End Sub

    ''' <summary>
    ''' Table and data set come from the row itself, so RegistrationUnitDataSet reaches only the
    ''' base constructor.
    ''' </summary>
    Public Sub New(ByVal RegistrationUnitDataSet As DataSet, ByVal RegistrationUnitRow As PELTALINDataSet.RegistrationUnitRow, ByVal RegistrationUnitConnectionString As String)
        MyBase.New(RegistrationUnitDataSet, My.Application.gbl_CurrentSolutionName)

        InitializeComponent()
        Try
            'Set the table
            Me._RegistrationUnitTable = CType(RegistrationUnitRow.Table, PELTALINDataSet.RegistrationUnitDataTable)

            'Set the data set and the connection string
            Me._RegistrationUnitDataSet = RegistrationUnitRow.Table.DataSet
            Me._RegistrationUnitConnectionString = RegistrationUnitConnectionString

            'Bind the registration unit table to the form controls
            SetRegistrationUnitBindingSources()

            'Set row
            Me._RegistrationUnitRow = RegistrationUnitRow

            'Check that the row was set
            If RegistrationUnitRow Is Nothing Then
                ' Throwing here skips the filter and ShowErrors below.
                Throw New Exception("The Monitoring Status you are attempting to edit does not exist in the database you are connected to.")
            End If

            'Set the filter string so that only the current record will be edited
            Me.RegistrationUnitBindingSource.Filter = _
               GetFilterStringByGuid(Me._RegistrationUnitTable.RegistrationUnit_GUIDColumn.ColumnName(), Me._RegistrationUnitRow.RegistrationUnit_GUID)
            ' Shows errors already stored on the row when the form opens.
            ShowErrors()
        Catch ex As Exception
            LogExceptionInFormNew(ex, False)
        End Try
    End Sub

#End Region

#Region " Binding source Adding New "

    ''' <summary>
    ''' Called by the first constructor. The row goes into the table before it is handed
    ''' back as e.NewObject, so the table already holds it when the constructor sets the filter.
    ''' </summary>
    Private Sub RegistrationUnitBindingSource_AddingNew(ByVal sender As Object, _
              ByVal e As System.ComponentModel.AddingNewEventArgs) _
                Handles RegistrationUnitBindingSource.AddingNew
        Try
            'Create a new row
            Me._RegistrationUnitRow = _
               Me._RegistrationUnitTable.NewRegistrationUnitRow()

            'Set values on the new row
            Me._RegistrationUnitRow.RegistrationUnit_GUID = Guid.NewGuid()
            ' The count is read before the row is added, so a table holding 3 rows gives
            ' "AdministrativeUnit4".
            Me._RegistrationUnitRow.RegistrationUnit_Name = "AdministrativeUnit" & (Me._RegistrationUnitTable.Rows.Count + 1).ToString

            'Insert the row into the table
            Me._RegistrationUnitTable.AddRegistrationUnitRow(Me._RegistrationUnitRow)

            'Set the new object to the new row
            e.NewObject = Me._RegistrationUnitRow
        Catch ex As Exception
            LogExceptionInHandler(ex, False)
        End Try
    End Sub

#End Region

#Region " Binding Complete "

    ''' <summary>
    ''' Bindings are created with formatting enabled, so this fires after each value transfer. An
    ''' empty ErrorText clears the icon for that control.
    ''' </summary>
    Private Sub RegistrationUnitBindingSource_BindingComplete(ByVal sender As Object, _
             ByVal e As System.Windows.Forms.BindingCompleteEventArgs) _
               Handles RegistrationUnitBindingSource.BindingComplete
        Try
            'Show error if one exists
            Me.RegistrationUnitErrorProvider.SetError(e.Binding.Control, e.ErrorText)
        Catch ex As Exception
            LogExceptionInHandler(ex, False)
        End Try
    End Sub

#End Region

#Region " Set Binding sources "

    ''' <summary>
    ''' Adds bindings each time it runs, so it must run only once per form.
    ''' </summary>
    Private Sub SetRegistrationUnitBindingSources()
        Try
            'Set the data member of the root level binding source to the 
            'registration unit table.
            Me.RegistrationUnitBindingSource.DataMember = Me._RegistrationUnitTable.TableName()

            'Set the data source of the root level binding source to the 
            'DataSet that holds the registration unit table.
            Me.RegistrationUnitBindingSource.DataSource = Me._RegistrationUnitTable.DataSet

            Dim RegistrationUnit As PELTALINDataSet.RegistrationUnitDataTable = Me._RegistrationUnitTable

            'Bind the "Name" text box
            Me.txtName.DataBindings.Add(New Binding("Text", _
               RegistrationUnitBindingSource, RegistrationUnit.RegistrationUnit_NameColumn.ColumnName(), True))

            'Bind the "Comment" text box
            Me.txtComment.DataBindings.Add(New Binding("Text", _
               RegistrationUnitBindingSource, RegistrationUnit.RegistrationUnit_CommentColumn.ColumnName(), True))

            'Bind the "UserVariable1" text box
            Me.txtUV1.DataBindings.Add(New Binding("Text", _
               RegistrationUnitBindingSource, RegistrationUnit.RegistrationUnit_UV1Column.ColumnName(), True))

            'Bind the "UserVariable2" text box
            Me.txtUV2.DataBindings.Add(New Binding("Text", _
               RegistrationUnitBindingSource, RegistrationUnit.RegistrationUnit_UV2Column.ColumnName(), True))

            'Bind the "UserVariable3" text box
            Me.txtUV3.DataBindings.Add(New Binding("Text", _
               RegistrationUnitBindingSource, RegistrationUnit.RegistrationUnit_UV3Column.ColumnName(), True))
        Catch ex As Exception
            LogExceptionInFunction(ex, False)
        End Try
    End Sub

#End Region

#Region " Show Errors "

    Private Sub ShowErrors()
        Try
            Dim TheTable As PELTALINDataSet.RegistrationUnitDataTable = _
               Me._RegistrationUnitTable

            'Loop through the columns that have errors
            For Each TheColumn As DataColumn In Me._RegistrationUnitRow.GetColumnsInError()
                'See what column has the error
                Select Case TheColumn.ColumnName
                    ' The GUID column has no control on the form, so errors on it are not shown.
                    Case TheTable.RegistrationUnit_GUIDColumn.ColumnName
                    Case TheTable.RegistrationUnit_NameColumn.ColumnName
                        RegistrationUnitErrorProvider.SetError(txtName, _
                           Me._RegistrationUnitRow.GetColumnError(TheColumn))
                    Case TheTable.RegistrationUnit_CommentColumn.ColumnName
                        RegistrationUnitErrorProvider.SetError(txtComment, _
                           Me._RegistrationUnitRow.GetColumnError(TheColumn))
                    Case TheTable.RegistrationUnit_UV1Column.ColumnName
                        RegistrationUnitErrorProvider.SetError(txtUV1, _
                           Me._RegistrationUnitRow.GetColumnError(TheColumn))
                    Case TheTable.RegistrationUnit_UV2Column.ColumnName
                        RegistrationUnitErrorProvider.SetError(txtUV2, _
                           Me._RegistrationUnitRow.GetColumnError(TheColumn))
                    Case TheTable.RegistrationUnit_UV3Column.ColumnName
                        RegistrationUnitErrorProvider.SetError(txtUV3, _
                           Me._RegistrationUnitRow.GetColumnError(TheColumn))
                End Select
            Next
        Catch ex As Exception
            LogExceptionInFunction(ex, False)
        End Try
    End Sub

#End Region

#Region " End Edit "

    ''' <summary>
    ''' Pushes pending text box values into the row so HasChanges and HasErrors see them.
    ''' </summary>
    Protected Overrides Sub EndEdit()
        Try
            Me.RegistrationUnitBindingSource.EndEdit()
        Catch ex As Exception
            LogExceptionInFunction(ex, False)
        End Try
    End Sub

#End Region

#Region " Get Changes String "

    Protected Overrides Function GetChangesString() As String
        Try
            ' If this path throws, the function returns Nothing.
            Return "You have made changes to this administrative unit."
        Catch ex As Exception
            LogExceptionInFunction(ex, False)
        End Try
    End Function

#End Region

#Region " Save Records "

    ''' <summary>
    ''' True when nothing has changed or the update succeeds. False when the row has errors or the
    ''' update fails.
    ''' </summary>
    Protected Overrides Function Save_Records() As Boolean
        Try
            'Handles End Editing the Binding Source
            EndEdit()

            'Get any errors
            ShowErrors()

            'Attempt to save
            If Me._RegistrationUnitTable.DataSet.HasChanges() Then
                'See if this row has errors
                If Me._RegistrationUnitRow.HasErrors() Then
                    'Notify the user that there are problems
                    MessageBox.Show("The form has errors." & System.Environment.NewLine & _
                       "Save cannot be committed until all the errors on the form have been resolved.", _
                       "Registration Unit has Errors", _
                       MessageBoxButtons.OK, _
                       MessageBoxIcon.Exclamation)

                    ' Errors on this row block the save even though other changes in the data set
                    ' may be pending.
                    Return False
                Else
                    ' The whole table goes with the connection string given at construction.
                    If My.Application.CurrentPELTALINDataInstance.UpdateRegistrationUnit(_RegistrationUnitTable, _RegistrationUnitConnectionString) Then
                        Return True
                    Else
                        'Notify the user that there are problems
                        MessageBox.Show("The form has errors." & System.Environment.NewLine & _
                           "Save cannot be committed until all the errors on the form have been resolved.", _
                           "Administrative Unit has Errors", _
                           MessageBoxButtons.OK, _
                           MessageBoxIcon.Exclamation)

                        Return False
                    End If
                End If
            Else

                ' No pending changes in the data set counts as a successful save.
                Return True
            End If
        Catch ex As Exception
            ' After logging, the function returns the default False.
            LogExceptionInFunction(ex, False)
        End Try
    End Function

#End Region

#Region " Properties "

    ''' <summary>
    ''' Nothing if construction failed before the row was set.
    ''' </summary>
    Public ReadOnly Property RegistrationUnitRow() As PELTALINDataSet.RegistrationUnitRow
        Get
            Return _RegistrationUnitRow
        End Get
    End Property

#End Region

End Class
End Namespace
