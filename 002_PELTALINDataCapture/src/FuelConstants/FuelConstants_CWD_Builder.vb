' Edits the coarse woody debris fuel constant sets through a grid bound to that table in the
' shared data set. The constructor looks up the row keyed "Default", shows its five values in
' labels, and binds the grid through a filter that hides that row. New grid rows get a free
' "NewConstants_N" name and start from the Default values, or from zeros when there is no Default
' row. EndEdit records whether committing the pending edit failed, and Save_Records checks that
' flag before sending table changes through the data instance, so the flag only describes the
' current edit if EndEdit ran first.
Imports PELTALIN.DataAccessModule.PELTALINDataAccess.PELTALINDataSet
Imports PELTALIN.ErrorModule.ExceptionHandling

Namespace FuelConstants
Public Class FuelConstants_CWD_Builder
    Inherits PELTALIN.ClassLibrary.WinForms.Abstract_Builder

    ''' <summary>
    ''' Row keyed "Default", or Nothing when the table has none; it supplies both the label values
    ''' and the starting values of new rows.
    ''' </summary>
    Private _DefaultRow As FuelConstants_CWDRow
    ''' <summary>
    ''' Set only after a successful update and never cleared here; exposed through ChangesSaved.
    ''' </summary>
    Private _changesSaved As Boolean = False
    ''' <summary>
    ''' Cleared at the start of each EndEdit call and set when committing the binding source throws.
    ''' </summary>
    Private _endEditFailed As Boolean = False


    Public Sub New()
        MyBase.New(My.Application.CurrentPELTALINDataInstance.DataSet, My.Application.gbl_CurrentSolutionName)

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Try
            ' The typed key lookup returns Nothing when no row has this key, which selects the
            ' "NaN" branch below.
            _DefaultRow = My.Application.CurrentPELTALINDataInstance.DataSet.FuelConstants_CWD.FindByCWDFuConSt("Default")

            If (_DefaultRow) Is Nothing Then
                lblSGTh1Display.Text = "NaN"
                lblSGTh2Display.Text = "NaN"
                lblSGTh3Display.Text = "NaN"
                lblSGTh4Display.Text = "NaN"
                lblSGTh5Display.Text = "NaN"
            Else
                lblSGTh1Display.Text = _DefaultRow.SGTh1.ToString
                lblSGTh2Display.Text = _DefaultRow.SGTh2.ToString
                lblSGTh3Display.Text = _DefaultRow.SGTh3.ToString
                lblSGTh4Display.Text = _DefaultRow.SGTh4.ToString
                lblSGTh5Display.Text = _DefaultRow.SGTh5.ToString
            End If

            ' Binding runs after the labels are filled; an exception anywhere in this block is
            ' logged and construction still finishes, possibly with the grid unbound.
            SetFuelConstants_CWD_BindingSources()
        Catch ex As Exception
            LogExceptionInFormNew(ex, False)
        End Try


    End Sub

    ''' <summary>
    ''' Runs when the user starts the grid's new row and fills the key cell and the five constant
    ''' cells before any typing.
    ''' </summary>
    Private Sub dtgFuelConstants_CWD_DefaultValuesNeeded(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowEventArgs) Handles dtgFuelConstants_CWD.DefaultValuesNeeded
        Try
            With My.Application.CurrentPELTALINDataInstance.DataSet.FuelConstants_CWD
                ' The suffix starts at the table's row count, which includes the hidden Default row,
                ' and is raised until the name is not already in use. With Default plus two sets,
                ' the new name is "NewConstants_3" when that name is free.
                Dim suffix As Integer = .Rows.Count
                Do While .FindByCWDFuConSt("NewConstants_" & suffix.ToString) IsNot Nothing
                    suffix += 1
                Loop
                e.Row.Cells(.CWDFuConStColumn.ColumnName).Value = "NewConstants_" & suffix.ToString
                ' Without a Default row the constants start at zero rather than staying empty.
                If Not _DefaultRow Is Nothing Then
                    e.Row.Cells(.SGTh1Column.ColumnName).Value = _DefaultRow.SGTh1
                    e.Row.Cells(.SGTh2Column.ColumnName).Value = _DefaultRow.SGTh2
                    e.Row.Cells(.SGTh3Column.ColumnName).Value = _DefaultRow.SGTh3
                    e.Row.Cells(.SGTh4Column.ColumnName).Value = _DefaultRow.SGTh4
                    e.Row.Cells(.SGTh5Column.ColumnName).Value = _DefaultRow.SGTh5
                Else
                    e.Row.Cells(.SGTh1Column.ColumnName).Value = 0
                    e.Row.Cells(.SGTh2Column.ColumnName).Value = 0
                    e.Row.Cells(.SGTh3Column.ColumnName).Value = 0
                    e.Row.Cells(.SGTh4Column.ColumnName).Value = 0
                    e.Row.Cells(.SGTh5Column.ColumnName).Value = 0
                End If
            End With
        Catch ex As Exception
            LogExceptionInHandler(ex, False)
        End Try

    End Sub

    Private Sub dtgFuelConstants_CWD_DataError(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewDataErrorEventArgs) Handles dtgFuelConstants_CWD.DataError

        Try
            ' Rethrowing the grid's exception lets the typed Catch clauses choose the message; a
            ' duplicate set name breaks the key constraint and arrives as ConstraintException,
            ' while any unlisted type is only logged.
            Throw e.Exception

        Catch ex As System.Data.ConstraintException
            MsgBox("CWD Fuel Constant Set Names Must Be Unique." & Space(5), MsgBoxStyle.Exclamation, "Fuel Constant Error")
        Catch ex As System.FormatException
            MsgBox("CWD Fuel Constants Must Be Numeric Values." & Space(5), MsgBoxStyle.Exclamation, "Fuel Constant Error")
        Catch ex As System.Data.NoNullAllowedException
            MsgBox("Null Values Not Allowed For CWD Fuel Constants." & Space(5), MsgBoxStyle.Exclamation, "Fuel Constant Error")
        Catch ex As Exception
            LogExceptionInHandler(ex, False)
        End Try

    End Sub

    Private Sub SetFuelConstants_CWD_BindingSources()
        Try
            FuelConstants_CWD_BindingSource.DataMember = My.Application.CurrentPELTALINDataInstance.DataSet.FuelConstants_CWD.TableName
            FuelConstants_CWD_BindingSource.DataSource = My.Application.CurrentPELTALINDataInstance.DataSet
            ' The filter hides the Default row from the grid, so it cannot be edited there, yet it
            ' stays in the table and is still counted by Rows.Count when naming new rows.
            FuelConstants_CWD_BindingSource.Filter = "NOT (" & My.Application.CurrentPELTALINDataInstance.DataSet.FuelConstants_CWD.CWDFuConStColumn.ColumnName & " = 'Default')"
            dtgFuelConstants_CWD.DataSource = FuelConstants_CWD_BindingSource
            ' Mono cannot size AllCells columns while binding adds them (again when the handle is made), so the mode is set on Load.
            AddHandler Me.Load, Sub() dtgFuelConstants_CWD.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.AllCells
        Catch ex As Exception
            LogExceptionInFunction(ex, False)
        End Try

    End Sub

    ''' <summary>
    ''' Commits the grid's pending row into the table; a constraint or format failure throws here
    ''' and is remembered for Save_Records.
    ''' </summary>
    Protected Overrides Sub EndEdit()
        Try
            _endEditFailed = False
            FuelConstants_CWD_BindingSource.EndEdit()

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
                                  "Fuel Constants | Coarse Woody Debris has Errors", _
                                  MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Return False
            End If

            ' GetChanges returns Nothing when no row is added, changed or deleted; in that case
            ' the method returns True without calling the update.
            If My.Application.CurrentPELTALINDataInstance.DataSet.FuelConstants_CWD.GetChanges() IsNot Nothing _
                    AndAlso My.Application.CurrentPELTALINDataInstance.DataSet.FuelConstants_CWD.GetChanges.Rows.Count > 0 Then

                If My.Application.CurrentPELTALINDataInstance.DataSet.FuelConstants_CWD.HasErrors Then
                    MessageBox.Show("The form has errors." & System.Environment.NewLine & _
                                      "Changes cannot be saved until all the errors on the form have been resolved.", _
                                      "Fuel Constants | Coarse Woody Debris has Errors", _
                                      MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Return False
                Else
                    ' A False result from the update falls through to the same error message below
                    ' and returns False.
                    If My.Application.CurrentPELTALINDataInstance.UpdateFuelConstantsCWD() Then
                        _changesSaved = True
                        Return True
                    End If
                End If

                MessageBox.Show("The form has errors." & System.Environment.NewLine & _
                                      "Changes cannot be saved until all the errors on the form have been resolved.", _
                                      "Fuel Constants | Coarse Woody Debris has Errors", _
                                      MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Return False

            Else
                Return True

            End If


        Catch ex As Exception
            ' After logging, the function reaches its end without a Return, so Visual Basic
            ' returns the default False.
            LogExceptionInFunction(ex, False)
        End Try

    End Function

    Protected Overrides Function GetChangesString() As String
        Try

            ' The text is fixed and does not depend on which rows changed; an exception here
            ' leaves the result as Nothing.
            Return "You have made changes to Fuel Constants | Coarse Woody Debris."
        Catch ex As Exception
            LogExceptionInFunction(ex, False)
        End Try

    End Function

    ''' <summary>
    ''' True once any save in this form's lifetime has succeeded, even if later edits are still
    ''' unsaved.
    ''' </summary>
    Public ReadOnly Property ChangesSaved() As Boolean
        Get

            Return _changesSaved
        End Get
    End Property

End Class
End Namespace
