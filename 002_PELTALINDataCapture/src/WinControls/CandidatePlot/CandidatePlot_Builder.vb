Imports System.Windows.Forms
Imports PELTALIN.DataAccessModule

Namespace WinControls.CandidatePlot
''' <summary>
''' This is the builder form for one CandidatePlot row under a ProjectUnit row. There are three ways
''' in: a new row under a project unit, an existing row by GUID, or an existing row object.
''' </summary>
Public Class CandidatePlot_Builder

    Private _CandidatePlotRow As PELTALINDataAccess.PELTALINDataSet.CandidatePlotRow
    Private _ProjectUnitRow As PELTALINDataAccess.PELTALINDataSet.ProjectUnitRow
    ''' <summary>
    ''' Shared by the KeyDown and KeyPress handlers of all three coordinate boxes.
    ''' </summary>
    Private _NonNumberEntered As Boolean = False

    Public Sub New(ByVal ProjectUnitRow As PELTALINDataAccess.PELTALINDataSet.ProjectUnitRow)

        ' Every constructor passes the current dataset and "Data Capture" to the base builder.
        MyBase.New(My.Application.CurrentPELTALINDataInstance.DataSet, "Data Capture")

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        Try

            ' Add any initialization after the InitializeComponent() call.
            If (ProjectUnitRow Is Nothing) = True Then
                ' This is thrown inside the Try, so it is handled by the Catch below like any
                ' other failure.
                Throw New Exception("You can only create Candidate Plots as children of Project Units.")
            End If

            Me._ProjectUnitRow = ProjectUnitRow

            'Add a new row.
            CandidatePlotBindingSource_AddingNew(CandidatePlotBindingSource, New System.ComponentModel.AddingNewEventArgs) ' the handler adds the row; Mono's AddNew refuses a handed-back row

            ' _CandidatePlotRow is only assigned inside the AddingNew handler during the AddNew
            ' call above. The filter on the next line depends on that assignment.
            Call SetCandidatePlotBindingSources()

            ' The filter matches on this row's GUID, so the binding source shows only this one
            ' plot.
            Me.CandidatePlotBindingSource.Filter = Utilities.DataViewTools.GetFilterStringByGuid(My.Application.CurrentPELTALINDataInstance.DataSet.CandidatePlot.CandidatePlot_GUIDColumn.ColumnName, _CandidatePlotRow.CandidatePlot_GUID)
            Me.CandidatePlotBindingSource.EndEdit() ' Mono binds the new row in edit, and a name typed into it is then shown and stored blank

            Call ShowErrors()

        Catch ex As Exception
            ErrorModule.ExceptionHandling.LogExceptionInFormNew(ex, False)
        End Try

    End Sub

    ''' <summary>
    ''' No filter is applied here, unlike the other two constructors. The note below gives the
    ''' reason.
    ''' </summary>
    Public Sub New(ByVal ProjectUnitRow As PELTALINDataAccess.PELTALINDataSet.ProjectUnitRow, ByVal CandidatePlotGUID As Guid)

        MyBase.New(My.Application.CurrentPELTALINDataInstance.DataSet, "Data Capture")

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        Try

            Me._ProjectUnitRow = ProjectUnitRow
            Me._CandidatePlotRow = My.Application.CurrentPELTALINDataInstance.DataSet.CandidatePlot.FindByCandidatePlot_GUID(CandidatePlotGUID)

            ' The GUID may not be in the loaded CandidatePlot table. In that case no bindings are
            ' set.
            If (Me._CandidatePlotRow Is Nothing) = True Then
                Throw New Exception("The Candidate Plot you are attempting to edit does not exist in the database you are connected to.")
            End If

            'NOTE: To better enforce this, I could add a filter to the binding source BUT when I do that the binding source 
            'will source itself from the data grid before getting set.  Then because of the filter, the data grid is blank
            'besides the fact that it is missing the correct data, I get an error.  I was fuddling around trying to figure out
            'how to easily disable this type of auto-sourcing when the binding sources are set when I decided
            'to settle with this functionality.

            Call SetCandidatePlotBindingSources()
            Call ShowErrors()

        Catch ex As Exception
            ErrorModule.ExceptionHandling.LogExceptionInFormNew(ex, False)
        End Try

    End Sub

    ''' <summary>
    ''' ProjectUnit_Row is stored without a null check, unlike in the first constructor.
    ''' </summary>
    Public Sub New(ByVal ProjectUnit_Row As PELTALINDataAccess.PELTALINDataSet.ProjectUnitRow, ByRef CandidatePlotRow As PELTALINDataAccess.PELTALINDataSet.CandidatePlotRow)

        MyBase.New(My.Application.CurrentPELTALINDataInstance.DataSet, "Data Capture")

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        Try

            Me._ProjectUnitRow = ProjectUnit_Row
            Me._CandidatePlotRow = CandidatePlotRow

            If (Me._CandidatePlotRow Is Nothing) = True Then
                Throw New Exception("The Candidate Plot you are attempting to edit does not exist in the database you are connected to.")
            End If

            ' The filter is set before the bindings are added, so the controls bind to the
            ' filtered view from the start.
            Me.CandidatePlotBindingSource.Filter = Utilities.DataViewTools.GetFilterStringByGuid(My.Application.CurrentPELTALINDataInstance.DataSet.CandidatePlot.CandidatePlot_GUIDColumn.ColumnName, _CandidatePlotRow.CandidatePlot_GUID)

            Call SetCandidatePlotBindingSources()
            Call ShowErrors()

        Catch ex As Exception
            ErrorModule.ExceptionHandling.LogExceptionInFormNew(ex, False)
        End Try

    End Sub

    ''' <summary>
    ''' AddNew raises this handler, and it is the only place a new row is built. It reads
    ''' _ProjectUnitRow, so that field must be set before AddNew is called. The row is added to the
    ''' table before it is handed back as e.NewObject, so it exists in the dataset even if the form
    ''' is later closed.
    ''' </summary>
    Private Sub CandidatePlotBindingSource_AddingNew(ByVal sender As Object, ByVal e As System.ComponentModel.AddingNewEventArgs) Handles CandidatePlotBindingSource.AddingNew

        Try

            'Create the new Candidate Plot row.
            Me._CandidatePlotRow = My.Application.CurrentPELTALINDataInstance.DataSet.CandidatePlot.NewCandidatePlotRow

            'Set default values for required columns other than the primary key.
            With Me._CandidatePlotRow
                .CandidatePlot_ProjectUnit_GUID = Me._ProjectUnitRow.ProjectUnit_GUID
                .CandidatePlot_GUID = System.Guid.NewGuid()
                ' A new plot's original GUID starts equal to its own GUID.
                .CandidatePlot_Original_GUID = .CandidatePlot_GUID
                .CandidatePlot_RegistrationUnitGUID = My.Application.gbl_RegistrationUnitGUID
                .CandidatePlot_CreateDate = Now()
                .CandidatePlot_Name = ""
                .CandidatePlot_Accept = False
                .CandidatePlot_Reject = False
                ' The coordinates start at 0, so the bound boxes show 0 rather than blank.
                .CandidatePlot_UTM_X = 0
                .CandidatePlot_UTM_Y = 0
            End With

            'Add the row back to the table.
            My.Application.CurrentPELTALINDataInstance.DataSet.CandidatePlot.AddCandidatePlotRow(Me._CandidatePlotRow)

            'Set the new object created by the next call.
            e.NewObject = Me._CandidatePlotRow

        Catch ex As Exception
            ErrorModule.ExceptionHandling.LogExceptionInHandler(ex, False)
        End Try

    End Sub

    Private Sub CandidatePlotBindingSource_BindingComplete(ByVal sender As Object, ByVal e As System.Windows.Forms.BindingCompleteEventArgs)
        Try
            Me.CandidatePlotErrorProvider.SetError(e.Binding.Control, e.ErrorText)
        Catch ex As Exception
            ErrorModule.ExceptionHandling.LogExceptionInHandler(ex, False)
        End Try
    End Sub

    ''' <summary>
    ''' KeyDown only decides whether the key is allowed and records that in _NonNumberEntered.
    ''' Numbers_KeyPress then discards the character. A minus is accepted only when the caret is at
    ''' position 0. A decimal point is accepted only if the text has none yet, so "12.5" followed by
    ''' "." is rejected.
    ''' </summary>
    Private Sub Decimals_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtUTM_X.KeyDown, txtUTM_Y.KeyDown

        Try

            ' The flag is reset on every key. A rejected key therefore never blocks the next one.
            _NonNumberEntered = False

            'Removed the check for a decimal in the first position because according to some documentation I found, 
            'a leading decimal is valid input.
            If CType(sender, Windows.Forms.TextBox).SelectionStart = 0 And (e.KeyCode = Keys.OemMinus Or e.KeyCode = Keys.Subtract) Then
                'It is okay to have a minus sign in the first position.
            Else
                'Determine whether the keystroke is a number from the top of the keyboard.
                If (e.KeyCode < Keys.D0 OrElse e.KeyCode > Keys.D9) OrElse e.Shift Then
                    'Determine whether the keystroke is a number from the keypad.
                    If e.KeyCode < Keys.NumPad0 OrElse e.KeyCode > Keys.NumPad9 Then
                        'Determine whether the keystroke is a backspace.
                        If e.KeyCode <> Keys.Back Then
                            'Determine whether the keystroke is a decimal (either two way on decimal key and for US keyboards too).
                            If (e.KeyCode = Keys.Decimal Or e.KeyCode = Keys.OemPeriod) And Not CType(sender, Windows.Forms.TextBox).Text Like ("*.*") Then
                                'Allow the decimal.
                            Else
                                'The pressed key was not a valid number or a backspace.
                                _NonNumberEntered = True
                            End If
                        End If
                    End If
                End If
            End If

        Catch ex As Exception
            ErrorModule.ExceptionHandling.LogExceptionInHandler(ex, False)
        End Try

    End Sub

    ''' <summary>
    ''' The zone accepts digits and backspace only, with no sign and no decimal point.
    ''' </summary>
    Private Sub Integer_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtUTM_Zone.KeyDown

        Try

            _NonNumberEntered = False

            'Determine whether the keystroke is a number from the top of the keyboard.
            If (e.KeyCode < Keys.D0 OrElse e.KeyCode > Keys.D9) OrElse e.Shift Then
                'Determine whether the keystroke is a number from the keypad.
                If e.KeyCode < Keys.NumPad0 OrElse e.KeyCode > Keys.NumPad9 Then
                    'Determine whether the keystroke is a backspace.
                    If e.KeyCode <> Keys.Back Then
                        'The pressed key was not a valid number or a backspace.
                        _NonNumberEntered = True
                    End If
                End If
            End If

        Catch ex As Exception
            ErrorModule.ExceptionHandling.LogExceptionInHandler(ex, False)
        End Try

    End Sub

    ''' <summary>
    ''' This runs after the KeyDown of the same key and uses the flag it set. Keys that produce no
    ''' character, such as the arrows or Delete, raise no KeyPress, so they still work even when
    ''' flagged.
    ''' </summary>
    Private Sub Numbers_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtUTM_X.KeyPress, txtUTM_Y.KeyPress, txtUTM_Zone.KeyPress


        Try
            If _NonNumberEntered = True Then
                e.Handled = True
            End If
        Catch ex As Exception
            ErrorModule.ExceptionHandling.LogExceptionInHandler(ex, False)
        End Try

    End Sub

    Private Sub SetCandidatePlotBindingSources()

        Try

            With Me
                'Set the field sources.
                .CandidatePlotBindingSource.DataMember = My.Application.CurrentPELTALINDataInstance.DataSet.CandidatePlot.TableName
                .CandidatePlotBindingSource.DataSource = My.Application.CurrentPELTALINDataInstance.DataSet

                With My.Application.CurrentPELTALINDataInstance.DataSet.CandidatePlot
                    ' formattingEnabled is True, so values are converted between the column type
                    ' and the control text in both directions.
                    Me.txtName.DataBindings.Add(New Binding("Text", Me.CandidatePlotBindingSource, .CandidatePlot_NameColumn.ColumnName, True))
                    Me.dtpCreateDate.DataBindings.Add(New Binding("Value", Me.CandidatePlotBindingSource, .CandidatePlot_CreateDateColumn.ColumnName, True))
                    Me.txtUTM_X.DataBindings.Add(New Binding("Text", Me.CandidatePlotBindingSource, .CandidatePlot_UTM_XColumn.ColumnName, True))
                    Me.txtUTM_Y.DataBindings.Add(New Binding("Text", Me.CandidatePlotBindingSource, .CandidatePlot_UTM_YColumn.ColumnName, True))
                    ' The zone box has a MaxLength of 50, and the northing box has 255.
                    Me.txtUTM_Zone.DataBindings.Add(New Binding("Text", Me.CandidatePlotBindingSource, .CandidatePlot_UTMzoneColumn.ColumnName, True))
                    Me.txtComments.DataBindings.Add(New Binding("Text", Me.CandidatePlotBindingSource, .CandidatePlot_CommentColumn.ColumnName, True))
                    Me.txtUV1.DataBindings.Add(New Binding("Text", Me.CandidatePlotBindingSource, .CandidatePlot_UV1Column.ColumnName, True))
                    Me.txtUV2.DataBindings.Add(New Binding("Text", Me.CandidatePlotBindingSource, .CandidatePlot_UV2Column.ColumnName, True))
                    Me.txtUV3.DataBindings.Add(New Binding("Text", Me.CandidatePlotBindingSource, .CandidatePlot_UV3Column.ColumnName, True))
                End With

            End With

        Catch ex As Exception
            ErrorModule.ExceptionHandling.LogExceptionInFunction(ex, False)
        End Try

    End Sub

    ''' <summary>
    ''' This needs _CandidatePlotRow to be set. If it is Nothing, the exception goes to the logger.
    ''' </summary>
    Private Sub ShowErrors()

        Try

            With My.Application.CurrentPELTALINDataInstance.DataSet.CandidatePlot

                ' Only columns that already carry an error on the row are visited. Columns without
                ' a matching control fall to Case Else and are not shown.
                For Each column As DataColumn In Me._CandidatePlotRow.GetColumnsInError

                    Select Case column.ColumnName

                        Case .CandidatePlot_CommentColumn.ColumnName
                            Me.CandidatePlotErrorProvider.SetError(txtComments, Me._CandidatePlotRow.GetColumnError(column))

                        Case .CandidatePlot_CreateDateColumn.ColumnName
                            Me.CandidatePlotErrorProvider.SetError(dtpCreateDate, Me._CandidatePlotRow.GetColumnError(column))

                        Case .CandidatePlot_NameColumn.ColumnName
                            Me.CandidatePlotErrorProvider.SetError(txtName, Me._CandidatePlotRow.GetColumnError(column))

                        Case .CandidatePlot_UV1Column.ColumnName
                            Me.CandidatePlotErrorProvider.SetError(txtUV1, Me._CandidatePlotRow.GetColumnError(column))

                        Case .CandidatePlot_UV2Column.ColumnName
                            Me.CandidatePlotErrorProvider.SetError(txtUV2, Me._CandidatePlotRow.GetColumnError(column))

                        Case .CandidatePlot_UV3Column.ColumnName
                            Me.CandidatePlotErrorProvider.SetError(txtUV3, Me._CandidatePlotRow.GetColumnError(column))

                        Case .CandidatePlot_UTM_XColumn.ColumnName
                            Me.CandidatePlotErrorProvider.SetError(txtUTM_X, Me._CandidatePlotRow.GetColumnError(column))

                        Case .CandidatePlot_UTM_YColumn.ColumnName
                            Me.CandidatePlotErrorProvider.SetError(txtUTM_Y, Me._CandidatePlotRow.GetColumnError(column))

                        Case .CandidatePlot_UTMzoneColumn.ColumnName
                            Me.CandidatePlotErrorProvider.SetError(txtUTM_Zone, Me._CandidatePlotRow.GetColumnError(column))

                        Case Else

                    End Select

                Next

            End With

        Catch ex As Exception
            ErrorModule.ExceptionHandling.LogExceptionInFunction(ex, False)
        End Try

    End Sub

    Protected Overrides Function GetChangesString() As String

        Try
            ' The base class gets this fixed text whatever was changed.
            Return "You have made changes to this candidate plot."
        Catch ex As Exception
            ErrorModule.ExceptionHandling.LogExceptionInFunction(ex, False)
        End Try

    End Function

    Protected Overrides Function Save_Records() As Boolean

        Try

            ' Pending control edits are pushed into the row first, so HasErrors sees the current
            ' values.
            EndEdit()
            ShowErrors()

            ' Returning False blocks the save. If an exception is logged, the function ends
            ' without a Return and yields False, which also blocks it.
            If Me._CandidatePlotRow.HasErrors = True Then
                MessageBox.Show("The form has errors." & System.Environment.NewLine & "Save cannot be committed until all the errors on the form have been resolved.", "Candidate Plot has Errors", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Return False
            Else
                Return True
            End If

        Catch ex As Exception
            ErrorModule.ExceptionHandling.LogExceptionInFunction(ex, False)
        End Try

    End Function

    Protected Overrides Sub EndEdit()

        Try
            ' This commits the current edit of the binding source into the underlying
            ' CandidatePlot row.
            Me.CandidatePlotBindingSource.EndEdit()
        Catch ex As Exception
            ErrorModule.ExceptionHandling.LogExceptionInFunction(ex, False)
        End Try

    End Sub

End Class
End Namespace
