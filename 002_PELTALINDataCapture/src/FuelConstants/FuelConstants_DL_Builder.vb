' Provides an editing grid for named duff and litter fuel constant sets held in the application's
' shared data set. A filtered binding source keeps the set named "Default" out of the grid, while
' that set's LittBD and DuffBD values appear in two labels and seed each new row. Grid errors are
' sorted by exception type into user messages. EndEdit commits the pending grid row and records
' whether that failed, and Save_Records reads that flag, so EndEdit must run first for the flag to
' describe the current edit. A successful save writes the table back and sets the flag exposed by
' ChangesSaved.
Imports PELTALIN.ClassLibrary.WinForms
Imports PELTALIN.ClassLibrary.Constants_Helper
Imports PELTALIN.ErrorModule
Imports PELTALIN.DataAccessModule.PELTALINDataAccess.PELTALINDataSet
Imports System
Imports System.Data
Imports System.Windows.Forms

Namespace FuelConstants
Public Class FuelConstants_DL_Builder
    Inherits Abstract_Builder

    Sub New()
        ' The base builder receives the same data set and solution name that the rest of this form
        ' reads through My.Application.
        MyBase.New(My.Application.CurrentPELTALINDataInstance.DataSet, My.Application.gbl_CurrentSolutionName)

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

        Try
            ' FindByDLFuConSt looks the row up by its key value, so Nothing here means no set
            ' named "Default" exists.
            _DefaultRow = My.Application.CurrentPELTALINDataInstance.DataSet.FuelConstants_DL.FindByDLFuConSt("Default")


            If _DefaultRow Is Nothing Then

                ' Without a default row the labels show "NaN", and new grid rows start at zero
                ' instead.
                lblLittBDDisplay.Text = "NaN"
                lblDuffBDDisplay.Text = "NaN"

            Else
                lblLittBDDisplay.Text = _DefaultRow.LittBD.ToString()
                lblDuffBDDisplay.Text = _DefaultRow.DuffBD.ToString()

            End If

            Call SetFuelConstants_DL_BindingSources()

        Catch ex As Exception
            ' Errors here are logged, leaving the form open with whatever labels and binding were
            ' set before the failure.
            ExceptionHandling.LogExceptionInFormNew(ex, False)
        End Try

    End Sub

#Region "Fields"


    ''' <summary>
    ''' Holds the hidden "Default" set, or Nothing when the table lacks one; this form only reads it
    ''' and never edits it.
    ''' </summary>
    Private _DefaultRow As FuelConstants_DLRow
    ''' <summary>
    ''' Set only after a successful write to the data store, and never cleared afterwards.
    ''' </summary>
    Private _changesSaved As Boolean = False
    ''' <summary>
    ''' Set by EndEdit when committing the grid's current row threw, and cleared at the start of
    ''' each EndEdit attempt.
    ''' </summary>
    Private _endEditFailed As Boolean = False

#End Region

#Region "Control Event Handlers"

    ''' <summary>
    ''' Fills the new grid row with a unique name and the default set's constants before the user
    ''' edits it.
    ''' </summary>
    Private Sub dtgFuelConstants_DL_DefaultValuesNeeded(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowEventArgs) Handles dtgFuelConstants_DL.DefaultValuesNeeded

        Try

            'access the table object and the needed columns
            Dim table As FuelConstants_DLDataTable = My.Application.CurrentPELTALINDataInstance.DataSet.FuelConstants_DL
            ' New rows are named from the table's row count, which includes the hidden Default
            ' row; with 3 rows the name starts at NewConstants_3 and counts up until the name
            ' does not match an existing set.
            Dim colName As String = table.DLFuConStColumn.ColumnName
            Dim colLittB As String = table.LittBDColumn.ColumnName
            Dim colDuffBD As String = table.DuffBDColumn.ColumnName
            'give the name column a default value
            Dim nameIndex As Integer = table.Rows.Count
            ' For example, with 3 rows and NewConstants_3 already taken, the loop tries
            ' NewConstants_4 and stops there if that name is free.
            Do While table.FindByDLFuConSt("NewConstants_" & nameIndex.ToString()) IsNot Nothing
                nameIndex += 1
            Loop
            e.Row.Cells(colName).Value = "NewConstants_" & nameIndex.ToString()

            If _DefaultRow IsNot Nothing Then
                e.Row.Cells(colLittB).Value = _DefaultRow.LittBD
                e.Row.Cells(colDuffBD).Value = _DefaultRow.DuffBD

            Else
                e.Row.Cells(colLittB).Value = 0
                e.Row.Cells(colDuffBD).Value = 0

            End If

            table = Nothing

        Catch ex As Exception
            ExceptionHandling.LogExceptionInHandler(ex, False)
        End Try
    End Sub

    ''' <summary>
    ''' Rethrowing the grid's exception lets the Catch clauses pick the message by exception type;
    ''' any other type is logged.
    ''' </summary>
    Private Sub dtgFuelConstants_DL_DataError(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewDataErrorEventArgs) Handles dtgFuelConstants_DL.DataError

        Try
            Throw e.Exception
        Catch ex As ConstraintException
            ' The name column is the table's key, so a duplicate name raises ConstraintException.
            MsgBox("Duff/Litter Fuel Constant Set Names Must Be Unique.     ", MsgBoxStyle.Exclamation, "Fuel Constant Error")
        Catch ex As FormatException
            ' Raised when typed text cannot be parsed into a numeric column.
            MsgBox("Duff/Litter Fuel Constants Must Be Numeric Values.     ", MsgBoxStyle.Exclamation, "Fuel Constant Error")
        Catch ex As NoNullAllowedException
            MsgBox("Null Values Not Allowed For Duff/Litter Fuel Constants.     ", MsgBoxStyle.Exclamation, "Fuel Constant Error")
        Catch ex As Exception
            ExceptionHandling.LogExceptionInHandler(ex, False)
        End Try
    End Sub
#End Region

#Region "Functions & classes"


    Private Sub SetFuelConstants_DL_BindingSources()

        Try
            FuelConstants_DL_BindingSource.DataMember = My.Application.CurrentPELTALINDataInstance.DataSet.FuelConstants_DL.TableName
            FuelConstants_DL_BindingSource.DataSource = My.Application.CurrentPELTALINDataInstance.DataSet
            ' Filters the view only; the Default row stays in the table, where FindByDLFuConSt and
            ' the default-values handler still reach it.
            FuelConstants_DL_BindingSource.Filter = "NOT (" & My.Application.CurrentPELTALINDataInstance.DataSet.FuelConstants_DL.DLFuConStColumn.ColumnName & " = 'Default')"
            dtgFuelConstants_DL.DataSource = FuelConstants_DL_BindingSource
            ' Mono cannot size AllCells columns while binding adds them (again when the handle is made), so the mode is set on Load.
            AddHandler Me.Load, Sub() dtgFuelConstants_DL.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.AllCells

        Catch ex As Exception
            ExceptionHandling.LogExceptionInFunction(ex, False)
        End Try
    End Sub

    ''' <summary>
    ''' Commits any row the grid is still editing into the table, so the change checks in
    ''' Save_Records can see it.
    ''' </summary>
    Protected Overrides Sub EndEdit()
        Try
            _endEditFailed = False
            FuelConstants_DL_BindingSource.EndEdit()


        Catch ex As Exception
            _endEditFailed = True
            ExceptionHandling.LogExceptionInFunction(ex, False)

        End Try
    End Sub

    ''' <summary>
    ''' Returns True when there is nothing to save or the write succeeds, and False when errors
    ''' block the save; after an exception it falls through and returns the Boolean default, False.
    ''' </summary>
    Protected Overrides Function Save_Records() As Boolean
        Try
            ' A pending row that could not be committed blocks the save.
            If _endEditFailed Then
                MessageBox.Show("The form has errors." & System.Environment.NewLine & _
                                "Changes cannot be saved until all the errors on the form have been resolved.", _
                                "Fuel Constants | Duff Litter has Errors", _
                                MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Return False
            End If

            'Check for pending changes and errors in the table before saving
            If My.Application.CurrentPELTALINDataInstance.DataSet.FuelConstants_DL.GetChanges Is Nothing = False AndAlso _
                My.Application.CurrentPELTALINDataInstance.DataSet.FuelConstants_DL.GetChanges.Rows.Count > 0 Then

                ' HasErrors is true when any row carries a row error, which stops the write before
                ' it reaches the data store.
                If My.Application.CurrentPELTALINDataInstance.DataSet.FuelConstants_DL.HasErrors = True Then
                    MessageBox.Show("The form has errors." & System.Environment.NewLine & _
                                    "Changes cannot be saved until all the errors on the form have been resolved.", _
                                    "Fuel Constants | Duff Litter has Errors", _
                                    MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Return False
                Else
                    'Save the changes
                    If My.Application.CurrentPELTALINDataInstance.UpdateFuelConstantsDL Then
                        _changesSaved = True
                        Return True

                    Else
                        MessageBox.Show("The form has errors." & System.Environment.NewLine & _
                                        "Changes cannot be saved until all the errors on the form have been resolved.", _
                                        "Fuel Constants | Duff Litter has Errors", _
                                        MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        Return False

                    End If
                End If
            Else
                ' No pending changes counts as a successful save.
                Return True
            End If


        Catch ex As Exception
            ExceptionHandling.LogExceptionInFunction(ex, False)

        End Try
    End Function

    ''' <summary>
    ''' Returns a fixed description of this form's unsaved changes, whatever was actually changed.
    ''' </summary>
    Protected Overrides Function GetChangesString() As String
        Try
            Return "You have made changes to Fuel Constants | Duff Litter."

        Catch ex As Exception
            ExceptionHandling.LogExceptionInFunction(ex, False)
        End Try
    End Function

#End Region

#Region "Properties"

    ''' <summary>
    ''' Reports whether this form has written its changes to the data store at least once.
    ''' </summary>
    Public ReadOnly Property ChangesSaved() As Boolean
        Get
            Return _changesSaved
        End Get
    End Property

#End Region

End Class
End Namespace
