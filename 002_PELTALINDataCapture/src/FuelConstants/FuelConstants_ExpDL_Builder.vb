Imports PELTALIN.DataAccessModule.PELTALINDataAccess.PELTALINData
Namespace FuelConstants

Public Class FuelConstants_ExpDL_Builder
    Inherits PELTALIN.ClassLibrary.WinForms.Abstract_Builder

    ''' <summary>
    ''' This is the "Default" row, found once in the constructor. It may be Nothing.
    ''' </summary>
    Private _DefaultRow As PELTALIN.DataAccessModule.PELTALINDataAccess.PELTALINDataSet.FuelConstants_ExpDLRow

#Region "Instructors"
    Public Sub New()
        ' This call is required by the Windows Form Designer.
        MyBase.New(My.Application.CurrentPELTALINDataInstance.DataSet, My.Application.gbl_CurrentSolutionName)
        InitializeComponent()

        Try
            ' Add default row data values to the lable holders
            ' Locate the required row to extract the data from
            _DefaultRow = My.Application.CurrentPELTALINDataInstance.DataSet.FuelConstants_ExpDL.FindByExpDLFuConSt("Default")
            ' Without a "Default" row, the labels show NaN and new grid rows start at zero
            ' instead.
            If _DefaultRow Is Nothing Then
                ' Couldn't find specific row, so put NaN in default values
                lblLittBDDisplay.Text = "NaN"
                lblLiveMossBDDisplay.Text = "NaN"
                lblDeadMossBDDisplay.Text = "NaN"
                lblUpperDuffBDDisplay.Text = "NaN"
                lblLowerDuffBDDisplay.Text = "NaN"
                lblLichenBDDisplay.Text = "NaN"


            Else
                ' Found the row, populate the boxes.
                lblLittBDDisplay.Text = _DefaultRow.LittBD.ToString
                lblLiveMossBDDisplay.Text = _DefaultRow.LiveMossBD.ToString
                lblDeadMossBDDisplay.Text = _DefaultRow.DeadMossBD.ToString
                lblUpperDuffBDDisplay.Text = _DefaultRow.UpperDuffBD.ToString
                lblLowerDuffBDDisplay.Text = _DefaultRow.LowerDuffBD.ToString
                lblLichenBDDisplay.Text = _DefaultRow.LichenBD.ToString

            End If
            ' Initialize BindingSource
            SetFuelConstants_ExpDL_BindingSources()

        Catch ex As Exception
            ' If anything above throws, the rest of this block is skipped, possibly including the
            ' binding setup, and the form opens with an empty grid.
            PELTALIN.ErrorModule.ExceptionHandling.LogExceptionInFormNew(ex, False)
        End Try

    End Sub

#End Region

#Region "Data Access Code"

    ''' <summary>
    ''' Private Sub dtgFuelConstants_ExpDL_DefaultValuesNeeded
    ''' Populate default values for each column in the datagrid row
    ''' that is being added.
    ''' </summary>
    Private Sub dtgFuelConstants_ExpDL_DefaultValuesNeeded(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewRowEventArgs) Handles dtgFuelConstants_ExpDL.DefaultValuesNeeded
        Try
            With My.Application.CurrentPELTALINDataInstance.DataSet.FuelConstants_ExpDL

                ' The number starts at the row count, which includes the hidden "Default" row, and
                ' is raised until the name is not already in use: a table holding Default plus two
                ' sets yields "NewConstant_3" when that name is free.
                Dim suffix As Integer = .Rows.Count
                Do While .FindByExpDLFuConSt("NewConstant_" + suffix.ToString) IsNot Nothing
                    suffix += 1
                Loop
                e.Row.Cells(.ExpDLFuConStColumn.ColumnName).Value = "NewConstant_" + suffix.ToString

                ' _DefaultRow is Nothing when the table had no "Default" row at construction. New
                ' rows then start at zero.
                If _DefaultRow Is Nothing = False Then

                    e.Row.Cells(.LittBDColumn.ColumnName).Value = _DefaultRow.LittBD
                    e.Row.Cells(.LiveMossBDColumn.ColumnName).Value = _DefaultRow.LiveMossBD
                    e.Row.Cells(.DeadMossBDColumn.ColumnName).Value = _DefaultRow.DeadMossBD
                    e.Row.Cells(.UpperDuffBDColumn.ColumnName).Value = _DefaultRow.UpperDuffBD
                    e.Row.Cells(.LowerDuffBDColumn.ColumnName).Value = _DefaultRow.LowerDuffBD
                    e.Row.Cells(.LichenBDColumn.ColumnName).Value = _DefaultRow.LichenBD
                Else
                    e.Row.Cells(.LittBDColumn.ColumnName).Value = 0
                    e.Row.Cells(.LiveMossBDColumn.ColumnName).Value = 0
                    e.Row.Cells(.DeadMossBDColumn.ColumnName).Value = 0
                    e.Row.Cells(.UpperDuffBDColumn.ColumnName).Value = 0
                    e.Row.Cells(.LowerDuffBDColumn.ColumnName).Value = 0
                    e.Row.Cells(.LichenBDColumn.ColumnName).Value = 0

                End If

            End With
        Catch ex As Exception
            PELTALIN.ErrorModule.ExceptionHandling.LogExceptionInHandler(ex, False)

        End Try

    End Sub

    ''' <summary>
    ''' Private Sub dtgFuelConstants_ExpDL_DataError
    ''' Catch errors that are thrown by the dataset object's 
    ''' respective form and show a user-friendly venue that explains
    ''' the problem.
    ''' </summary>
    Private Sub dtgFuelConstants_ExpDL_DataError(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewDataErrorEventArgs) Handles dtgFuelConstants_ExpDL.DataError
        Try
            ' Rethrowing lets the Catch clauses below sort the error by type. Handling this event
            ' also replaces the grid's own error dialog.
            Throw e.Exception
        Catch ex As System.Data.ConstraintException

            MsgBox("Expanded Duff/Litter Fuel Constant Set Names Must Be Unique.     ", MsgBoxStyle.Exclamation, "Fuel Constant Error")

        Catch ex1 As System.FormatException

            MsgBox("Expanded Duff/Litter Fuel Constants Must Be Numeric Values.     ", MsgBoxStyle.Exclamation, "Fuel Constant Error")

        Catch ex2 As System.Data.NoNullAllowedException

            MsgBox("Null Values Not Allowed For Expanded Duff/Litter Fuel Constants.     ", MsgBoxStyle.Exclamation, "Fuel Constant Error")

        Catch ex3 As Exception

            PELTALIN.ErrorModule.ExceptionHandling.LogExceptionInHandler(ex3, False)
        End Try

    End Sub
    ''' <summary>
    ''' Private Sub SetFuelConstants_ExpDL_BindingSources
    ''' Populate the binding source container for the 
    ''' FuelConstants_ExpDL table
    ''' </summary>
    Private Sub SetFuelConstants_ExpDL_BindingSources()
        Try
            With My.Application.CurrentPELTALINDataInstance

                Me.FuelConstants_ExpDL_BindingSource.DataMember = .DataSet.FuelConstants_ExpDL.TableName
                Me.FuelConstants_ExpDL_BindingSource.DataSource = .DataSet
                'Suppress the "Default" fuel constant value in the list.
                Me.FuelConstants_ExpDL_BindingSource.Filter = "NOT (" & .DataSet.FuelConstants_ExpDL.ExpDLFuConStColumn.ColumnName & " = 'Default')"
                Me.dtgFuelConstants_ExpDL.DataSource = Me.FuelConstants_ExpDL_BindingSource
                ' Mono cannot size AllCells columns while binding adds them (again when the handle is made), so the mode is set on Load.
                AddHandler Me.Load, Sub() dtgFuelConstants_ExpDL.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.AllCells

            End With

        Catch ex As Exception
            PELTALIN.ErrorModule.ExceptionHandling.LogExceptionInFunction(ex, False)

        End Try

    End Sub

    Protected Overrides Sub EndEdit()
        Try
            _endEditFailed = False
            ' This pushes any edit still open in the grid into the DataTable, where GetChanges can
            ' see it.
            Me.FuelConstants_ExpDL_BindingSource.EndEdit()

        Catch ex As Exception
            _endEditFailed = True
            PELTALIN.ErrorModule.ExceptionHandling.LogExceptionInFunction(ex, False)

        End Try
    End Sub
    Protected Overrides Function Save_Records() As Boolean

        Try
            ' A pending row that could not be committed blocks the save.
            If _endEditFailed Then
                MessageBox.Show("The form has errors." + Environment.NewLine + _
                 "Changes cannot be saved until all the errors on the form have been resolved.", "Fuel Constants | Exp DL has Errors", _
                 MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Return False
            End If

            'Check if the data table needs to be updated.
            If My.Application.CurrentPELTALINDataInstance.DataSet.FuelConstants_ExpDL.GetChanges Is Nothing = False Then

                ' GetChanges returns Nothing when nothing changed, so both checks are needed
                ' before reading Rows.
                If My.Application.CurrentPELTALINDataInstance.DataSet.FuelConstants_ExpDL.GetChanges.Rows.Count > 0 Then
                    ' Rows that still carry errors block the whole save.
                    If My.Application.CurrentPELTALINDataInstance.DataSet.FuelConstants_ExpDL.HasErrors = True Then
                        MessageBox.Show("The form has errors." + Environment.NewLine + _
                         "Changes cannot be saved until all the errors on the form have been resolved.", "Fuel Constants | Exp DL has Errors", _
                         MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        Return False

                    End If
                    'Set the changes saved flag to true if the save succeeds
                    If My.Application.CurrentPELTALINDataInstance.UpdateFuelConstantsExpDL() Then
                        ' ChangesSaved turns true only after a successful update, never on the
                        ' no-change path.
                        _changesSaved = True
                        Return True
                    Else
                        MessageBox.Show("The form has errors." + Environment.NewLine + _
                           "Changes cannot be saved until all the errors on the form have been resolved.", "Fuel Constants | Exp DL has Errors", _
                           MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        Return False

                    End If

                End If


            End If
            ' With no pending changes this reports success, but _changesSaved stays False.
            Return True

        Catch ex As Exception
            ' After a logged exception the function ends without a Return, so the caller gets
            ' False.
            PELTALIN.ErrorModule.ExceptionHandling.LogExceptionInFunction(ex, False)

        End Try
    End Function
    Protected Overrides Function GetChangesString() As String
        Try
            Return "You have made changes to Fuel Constants | Exp DL."

        Catch ex As Exception
            PELTALIN.ErrorModule.ExceptionHandling.LogExceptionInFunction(ex, False)

        End Try
    End Function
    Private _changesSaved As Boolean = False
    Private _endEditFailed As Boolean = False
    Public ReadOnly Property ChangesSaved() As Boolean
        Get
            Return _changesSaved
        End Get
    End Property

#End Region

 
End Class
End Namespace
