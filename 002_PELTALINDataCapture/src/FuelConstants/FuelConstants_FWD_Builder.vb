' Lets the user edit sets of fine woody debris fuel constants kept in the FuelConstants_FWD table
' of the application's current data set. The constructor finds the row keyed "Default" and shows
' its nine values in labels. It then binds the grid to the table through a binding source whose
' filter hides that row. New grid rows get a generated unique name and start from the Default
' values. EndEdit must run before Save_Records, because Save_Records checks the failure flag that
' EndEdit sets.
Option Explicit On
Option Strict On
Imports PELTALIN.ErrorModule.ExceptionHandling
Namespace FuelConstants
Public Class FuelConstants_FWD_Builder
    Inherits PELTALIN.ClassLibrary.WinForms.Abstract_Builder

    ''' <summary>
    ''' The row keyed "Default", or Nothing when the table has none. It is looked up once in the
    ''' constructor and used both for the labels and to seed new grid rows.
    ''' </summary>
    Private _DefaultRow As DataAccessModule.PELTALINDataAccess.PELTALINDataSet.FuelConstants_FWDRow
    ''' <summary>
    ''' Set only after UpdateFuelConstantsFWD reports success. Nothing here sets it back to False,
    ''' so once True it stays True for the life of the form.
    ''' </summary>
    Private _changesSaved As Boolean = False
    ''' <summary>
    ''' Cleared at the start of every EndEdit call and set when committing the binding source
    ''' throws. Save_Records refuses to save while it is True.
    ''' </summary>
    Private _endEditFailed As Boolean = False

    Public Sub New()
        ' The base builder gets the current data set and solution name before the designer
        ' controls are created.
        MyBase.New(My.Application.CurrentPELTALINDataInstance.DataSet, My.Application.gbl_CurrentSolutionName)
        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        Try
            ' Add any initialization after the InitializeComponent() call.
            _DefaultRow = My.Application.CurrentPELTALINDataInstance.DataSet.FuelConstants_FWD.FindByFWDFuConSt("Default")
            ' Without a Default row the labels show "NaN", and DefaultValuesNeeded seeds new rows
            ' with zeros instead.
            If _DefaultRow Is Nothing Then
                lblQMD1Display.Text = "NaN"
                lblQMD10Display.Text = "NaN"
                lblQMD100Display.Text = "NaN"
                lblNHC1Display.Text = "NaN"
                lblNHC10Display.Text = "NaN"
                lblNHC100Display.Text = "NaN"
                lblSG1Display.Text = "NaN"
                lblSG10Display.Text = "NaN"
                lblSG100Display.Text = "NaN"
            Else
                lblQMD1Display.Text = _DefaultRow.QMD1.ToString
                lblQMD10Display.Text = _DefaultRow.QMD10.ToString
                lblQMD100Display.Text = _DefaultRow.QMD100.ToString
                lblNHC1Display.Text = _DefaultRow.NHC1.ToString
                lblNHC10Display.Text = _DefaultRow.NHC10.ToString
                lblNHC100Display.Text = _DefaultRow.NHC100.ToString
                lblSG1Display.Text = _DefaultRow.SG1.ToString
                lblSG10Display.Text = _DefaultRow.SG10.ToString
                lblSG100Display.Text = _DefaultRow.SG100.ToString
            End If
            ' Binding runs after the labels are filled. A failure in either step is logged instead
            ' of thrown, so the form can still be built.
            SetFuelConstants_FWD_BindingSources()
        Catch ex As Exception
            LogExceptionInFormNew(ex, False)
        End Try
    End Sub

    ''' <summary>
    ''' Runs when the user enters the grid's new-row line. It fills in the set name and all nine
    ''' constants before any typing, so a new row never starts with empty cells.
    ''' </summary>
    Private Sub dtgFuelConstants_FWD_DefaultValuesNeeded(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowEventArgs) Handles dtgFuelConstants_FWD.DefaultValuesNeeded
        Try

            With My.Application.CurrentPELTALINDataInstance.DataSet.FuelConstants_FWD
                ' The number starts at Rows.Count, which includes the hidden Default row, and is
                ' raised until the name is not already in use: with Default plus two custom sets the
                ' new name is NewConstants_3 when that name is free.
                Dim suffix As Integer = .Rows.Count
                ' FindByFWDFuConSt returns Nothing when no row has that key, which ends the loop
                ' on the first free suffix.
                Do While .FindByFWDFuConSt("NewConstants_" & suffix.ToString) IsNot Nothing
                    suffix += 1
                Loop
                e.Row.Cells(.FWDFuConStColumn.ColumnName).Value = "NewConstants_" & suffix.ToString

                ' A new set starts as a copy of the Default values, which the user can then
                ' change.
                If Not _DefaultRow Is Nothing Then
                    e.Row.Cells(.QMD1Column.ColumnName).Value = _DefaultRow.QMD1
                    e.Row.Cells(.QMD10Column.ColumnName).Value = _DefaultRow.QMD10
                    e.Row.Cells(.QMD100Column.ColumnName).Value = _DefaultRow.QMD100
                    e.Row.Cells(.NHC1Column.ColumnName).Value = _DefaultRow.NHC1
                    e.Row.Cells(.NHC10Column.ColumnName).Value = _DefaultRow.NHC10
                    e.Row.Cells(.NHC100Column.ColumnName).Value = _DefaultRow.NHC100
                    e.Row.Cells(.SG1Column.ColumnName).Value = _DefaultRow.SG1
                    e.Row.Cells(.SG10Column.ColumnName).Value = _DefaultRow.SG10
                    e.Row.Cells(.SG100Column.ColumnName).Value = _DefaultRow.SG100
                Else
                    e.Row.Cells(.QMD1Column.ColumnName).Value = 0
                    e.Row.Cells(.QMD10Column.ColumnName).Value = 0
                    e.Row.Cells(.QMD100Column.ColumnName).Value = 0
                    e.Row.Cells(.NHC1Column.ColumnName).Value = 0
                    e.Row.Cells(.NHC10Column.ColumnName).Value = 0
                    e.Row.Cells(.NHC100Column.ColumnName).Value = 0
                    e.Row.Cells(.SG1Column.ColumnName).Value = 0
                    e.Row.Cells(.SG10Column.ColumnName).Value = 0
                    e.Row.Cells(.SG100Column.ColumnName).Value = 0
                End If
            End With
        Catch ex As Exception
            LogExceptionInHandler(ex, False)
        End Try

    End Sub

    ''' <summary>
    ''' Rethrowing e.Exception lets the Catch clauses choose a message by exception type. A repeated
    ''' set name breaks the name key and gives a ConstraintException, and non-numeric text gives a
    ''' FormatException. Any other error is only logged.
    ''' </summary>
    Private Sub dtgFuelConstants_FWD_DataError(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewDataErrorEventArgs) Handles dtgFuelConstants_FWD.DataError

        Try
            Throw e.Exception
        Catch cex As ConstraintException
            MsgBox("FWD Fuel Constant Set Names Must Be Unique." & Space(5), MsgBoxStyle.Exclamation, "Fuel Constant Error")
        Catch fex As FormatException
            MsgBox("FWD Fuel Constants Must Be Numeric Values." & Space(5), MsgBoxStyle.Exclamation, "Fuel Constant Error")
        Catch nnax As NoNullAllowedException
            MsgBox("Null Values Not Allowed For FWD Fuel Constants." & Space(5), MsgBoxStyle.Exclamation, "Fuel Constant Error")
        Catch ex As Exception
            LogExceptionInHandler(ex, False) : Return
        End Try

    End Sub

    Private Sub SetFuelConstants_FWD_BindingSources()
        Try
            FuelConstants_FWD_BindingSource.DataMember = My.Application.CurrentPELTALINDataInstance.DataSet.FuelConstants_FWD.TableName
            FuelConstants_FWD_BindingSource.DataSource = My.Application.CurrentPELTALINDataInstance.DataSet
            ' Only the row named exactly 'Default' is hidden. The table still holds that row, so
            ' Rows.Count in DefaultValuesNeeded counts it and the user cannot edit or delete it
            ' through the grid.
            FuelConstants_FWD_BindingSource.Filter = "NOT (" & My.Application.CurrentPELTALINDataInstance.DataSet.FuelConstants_FWD.FWDFuConStColumn.ColumnName & " = 'Default')"
            dtgFuelConstants_FWD.DataSource = FuelConstants_FWD_BindingSource
            ' Mono cannot size AllCells columns while binding adds them (again when the handle is made), so the mode is set on Load.
            AddHandler Me.Load, Sub() dtgFuelConstants_FWD.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.AllCells

        Catch ex As Exception
            LogExceptionInFunction(ex, False)
        End Try
    End Sub

    ''' <summary>
    ''' Pushes the grid's pending edit into the table. The flag is cleared first, so an earlier
    ''' failure does not block saving once a later commit succeeds.
    ''' </summary>
    Protected Overrides Sub EndEdit()
        Try
            _endEditFailed = False
            FuelConstants_FWD_BindingSource.EndEdit()
        Catch ex As Exception
            _endEditFailed = True
            LogExceptionInFunction(ex, False)
        End Try

    End Sub

    Protected Overrides Function Save_Records() As Boolean
        Try
            ' A pending row that could not be committed blocks the save.
            If _endEditFailed Then
                MessageBox.Show("The form has errors." & System.Environment.NewLine & _
                                  "Changes cannot be saved until all the errors on the form have been resolved.", _
                                  "Fuel Constants | Fine Woody Debris has Errors", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Return False
            End If

            ' GetChanges returns Nothing when no rows were added, changed or deleted. With no
            ' changes the code skips to Return True and never calls the update.
            If Not My.Application.CurrentPELTALINDataInstance.DataSet.FuelConstants_FWD.GetChanges() Is Nothing AndAlso _
                        My.Application.CurrentPELTALINDataInstance.DataSet.FuelConstants_FWD.GetChanges.Rows.Count > 0 Then

                ' HasErrors is True when any row in the table carries an error, including rows
                ' hidden by the filter.
                If My.Application.CurrentPELTALINDataInstance.DataSet.FuelConstants_FWD.HasErrors Then
                    MessageBox.Show("The form has errors." & System.Environment.NewLine & _
                                      "Changes cannot be saved until all the errors on the form have been resolved.", _
                                      "Fuel Constants | Fine Woody Debris has Errors", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Return False
                Else
                    ' The update result decides the outcome. Success marks the changes saved.
                    ' Failure shows the same warning as a form error and returns False.
                    If My.Application.CurrentPELTALINDataInstance.UpdateFuelConstantsFWD() Then
                        _changesSaved = True
                        Return True
                    Else
                        MessageBox.Show("The form has errors." & System.Environment.NewLine & _
                         "Changes cannot be saved until all the errors on the form have been resolved.", _
                         "Fuel Constants | Fine Woody Debris has Errors", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        Return False
                    End If
                End If
            End If
            Return True
        Catch ex As Exception
            ' After the error is logged the function ends without a Return, so the caller gets
            ' False, the Boolean default.
            LogExceptionInFunction(ex, False)
        End Try
    End Function

    Protected Overrides Function GetChangesString() As String
        Try
            ' The text is fixed and does not say which constants changed.
            GetChangesString = "You have made changes to Fuel Constants | Fine Woody Debris."
        Catch ex As Exception
            LogExceptionInFunction(ex, False)
        End Try
    End Function

    ''' <summary>
    ''' Tells callers whether any save from this form reached a successful update. It stays True
    ''' even if later edits are left unsaved.
    ''' </summary>
    Public ReadOnly Property ChangesSaved() As Boolean
        Get
            Return _changesSaved
        End Get
    End Property

End Class
End Namespace
