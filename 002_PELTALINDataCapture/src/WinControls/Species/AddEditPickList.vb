' Dialog for creating a new species pick list row or editing an existing one in the application's
' shared in-memory data set. The parameterless constructor gets a fresh row from the binding
' source's AddingNew handler, which adds the row to the table at once. The other constructor takes
' an existing row and opens an edit on it. On load, five text boxes are bound directly to that
' row. Saving ends the edit and pushes species changes through the data instance; any other close
' either deletes the new row or cancels the pending edit.
Imports PELTALIN.ErrorModule.ExceptionHandling

Namespace WinControls.Species
Public Class AddEditPickList
    Dim _PickListRowToModify As DataAccessModule.PELTALINDataAccess.PELTALINDataSet.SpeciesPickListRow 'Values will be loaded from and saved to the control
    ''' <summary>
    ''' True when the dialog created its own row. This decides whether an abandoned dialog deletes
    ''' the row or cancels the edit.
    ''' </summary>
    Dim _IsNewRow As Boolean
    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.
        _IsNewRow = True
        ' AddNew raises AddingNew, whose handler below creates the row and stores it in
        ' _PickListRowToModify. This means the row exists before Load binds the controls to it.
        Me.SpeciesPickListBindingSource.AddNew()

        SetSpeciesPickListBindingSources()
        ' Cancel is the default result, so FormClosed treats any close that does not come through
        ' a successful save as abandoned.
        Me.DialogResult = Windows.Forms.DialogResult.Cancel

    End Sub


    Public Sub New(ByVal PickListRowToModify As DataAccessModule.PELTALINDataAccess.PELTALINDataSet.SpeciesPickListRow)

        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.
        _IsNewRow = False
        SetSpeciesPickListBindingSources()
        _PickListRowToModify = PickListRowToModify
        ' BeginEdit keeps the row's original values so CancelEdit can restore them if the dialog
        ' is abandoned; EndEdit on save commits them.
        _PickListRowToModify.BeginEdit()
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub

    Private Sub AddEditPickList_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            BindControls()
        Catch ex As Exception
            LogExceptionInHandler(ex, False)
        End Try
    End Sub

    Private Sub btnSaveAndClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSaveAndClose.Click
        Try
            ' An empty name is rejected before the edit is ended, so the row stays editable and
            ' the dialog stays open.
            If txtName.Text = "" Then
                MessageBox.Show("Please provide a name for the new picklist", "Error", MessageBoxButtons.OK, _
                                MessageBoxIcon.Error)
            Else
                _PickListRowToModify.EndEdit()
                ' DialogResult becomes OK only after the data instance reports a successful
                ' update, which keeps FormClosed from undoing the saved row.
                If Me.Save_Changes() Then
                    Me.DialogResult = Windows.Forms.DialogResult.OK
                    Me.Close()
                Else
                    MessageBox.Show("The form has errors." & Environment.NewLine & _
                                    "Save cannot be committed until all the errors on the form have been resolved.", _
                                    "Macro Plot has Errors" _
                                    , MessageBoxButtons.OK, MessageBoxIcon.Warning)
                End If
            End If

        Catch ex As Exception
            LogExceptionInHandler(ex, False)
        End Try
    End Sub

    Private Sub BindControls()
        Dim st As DataAccessModule.PELTALINDataAccess.PELTALINDataSet.SpeciesPickListDataTable
        Try
            ' The table is read only for its column names, so the bindings follow the typed column
            ' definitions.
            st = My.Application.CurrentPELTALINDataInstance.DataSet.SpeciesPickList


            ' Each binding uses the column name as its data member with formatting enabled, so
            ' typing into the box writes into the matching field of the row.
            Me.txtName.DataBindings.Add(New Windows.Forms.Binding("Text", _
                                                                  _PickListRowToModify _
                                                                  , st.SpeciesPickList_NameColumn.ColumnName _
                                                                  , True))
            Me.txtDescribe.DataBindings.Add(New Windows.Forms.Binding("Text", _
                                                                  _PickListRowToModify _
                                                                  , st.SpeciesPickList_DescribeColumn.ColumnName _
                                                                  , True))
            Me.txtUV1.DataBindings.Add(New Windows.Forms.Binding("Text", _
                                                              _PickListRowToModify _
                                                              , st.SpeciesPickList_UV1Column.ColumnName _
                                                              , True))

            Me.txtUV2.DataBindings.Add(New Windows.Forms.Binding("Text", _
                                                              _PickListRowToModify _
                                                              , st.SpeciesPickList_UV2Column.ColumnName _
                                                              , True))


            Me.txtUV3.DataBindings.Add(New Windows.Forms.Binding("Text", _
                                                              _PickListRowToModify _
                                                             , st.SpeciesPickList_UV3Column.ColumnName _
                                                             , True))

            st = Nothing
        Catch ex As Exception
            LogExceptionInFunction(ex, False)
        End Try
    End Sub

#Region "INITIALIZE WINDOWS CONTROLS IF A NEW PICKLIST IS ADDED"

    Private Sub SetSpeciesPickListBindingSources()
        ' Set the species list table
        'Responsible for linking in memory data source into the user interface
        Try


            ' Points the binding source at the SpeciesPickList table of the shared data set.
            ' Errors are logged and the form keeps running without the link.
            Me.SpeciesPickListBindingSource.DataMember = My.Application.CurrentPELTALINDataInstance.DataSet.SpeciesPickList.TableName
            Me.SpeciesPickListBindingSource.DataSource = My.Application.CurrentPELTALINDataInstance.DataSet
        Catch ex As Exception
            LogExceptionInFunction(ex, False)
            Return
        End Try
    End Sub
#End Region

    Private Sub SpeciesPickListBindingSource_AddingNew(ByVal sender As System.Object, ByVal e As System.ComponentModel.AddingNewEventArgs) Handles SpeciesPickListBindingSource.AddingNew

        Try


            ' The row comes from the table's own factory, so it has the table's schema. Every text
            ' field starts as an empty string and the key is a new GUID.
            _PickListRowToModify = My.Application.CurrentPELTALINDataInstance.DataSet.SpeciesPickList.NewSpeciesPickListRow

            _PickListRowToModify.SpeciesPickList_GUID = System.Guid.NewGuid
            _PickListRowToModify.SpeciesPickList_Name = ""
            _PickListRowToModify.SpeciesPickList_Describe = ""
            ' The owning registration unit is taken from the application-wide value current when
            ' the dialog opens.
            _PickListRowToModify.SpeciesPickList_RegistrationUnitGUID = My.Application.gbl_RegistrationUnitGUID
            _PickListRowToModify.SpeciesPickList_UV1 = ""
            _PickListRowToModify.SpeciesPickList_UV2 = ""
            _PickListRowToModify.SpeciesPickList_UV3 = ""

            ' The row joins the table at once, before any save, so a cancelled new list must be
            ' deleted again when the dialog closes without saving.
            My.Application.CurrentPELTALINDataInstance.DataSet.SpeciesPickList.AddSpeciesPickListRow(_PickListRowToModify)
            ' Handing the row back through NewObject makes the binding source use this row instead
            ' of building its own.
            e.NewObject = _PickListRowToModify
        Catch ex As Exception
            LogExceptionInHandler(ex, False)
        End Try

    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Try
            If _IsNewRow = True Then
                ' Deleting a row that was only added removes it from the table entirely. Existing
                ' rows have their edits discarded.
                _PickListRowToModify.Delete()
            Else
                _PickListRowToModify.CancelEdit()
            End If

        Catch ex As Exception
            LogExceptionInHandler(ex, False)
        End Try
    End Sub

    Private Sub AddEditPickList_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        Try
            ' Runs on every close. Only a dialog that did not end with OK, and that has a row, is
            ' rolled back.
            If Me.DialogResult <> Windows.Forms.DialogResult.OK AndAlso _PickListRowToModify IsNot Nothing Then
                If _IsNewRow Then
                    ' After the Cancel button deletes an added row, that row is detached, and this
                    ' check stops a second Delete when the form then closes. Closing by any other
                    ' route still removes the unsaved row here.
                    If _PickListRowToModify.RowState <> DataRowState.Detached Then _PickListRowToModify.Delete()
                Else
                    _PickListRowToModify.CancelEdit()
                End If
            End If
        Catch ex As Exception
            LogExceptionInHandler(ex, False)
        End Try
    End Sub

    Public ReadOnly Property GetPickListRow() As DataAccessModule.PELTALINDataAccess.PELTALINDataSet.SpeciesPickListRow
        Get
            Try
                ' Callers read this after an OK result to get the created or edited row.
                Return _PickListRowToModify
            Catch ex As Exception
                LogExceptionInFunction(ex, False)
            End Try
        End Get

    End Property

    Public Function Save_Changes() As Boolean


        Try


            ' Success depends entirely on UpdateLocalSpecies. If it throws, the exception is
            ' logged and the function falls through, returning False by Visual Basic's default.
            If My.Application.CurrentPELTALINDataInstance.UpdateLocalSpecies Then
                Return True
            Else
                Return False
            End If

        Catch ex As Exception
            LogExceptionInFunction(ex, False)
        End Try

    End Function

End Class
End Namespace
