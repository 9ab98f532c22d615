' Edits the vegetation fuel constants table of the application's shared data set in a grid. The
' row keyed "Default" is hidden from view, but its VegBD value is shown in a label and used as the
' starting VegBD for new rows. The constructor loads that row and binds the grid. The grid's
' handlers fill in values for new rows and turn data errors into messages. EndEdit commits the
' pending grid row and records any failure in a flag, which Save_Records checks before it sends
' table changes through the data instance's update call.
Imports PELTALIN.ErrorModule
Imports PELTALIN.DataAccessModule
Imports PELTALIN.DataAccessModule.PELTALINDataAccess.PELTALINDataSet
Imports System.Data.SqlServerCe
Imports System.Data

Namespace FuelConstants

Public Class FuelConstants_Veg_Builder

#Region "Fields and Objects"

    ''' <summary>
    ''' Row whose key is "Default"; it stays Nothing when the table has none, in which case the
    ''' label shows "NaN" and new rows get VegBD 0.
    ''' </summary>
    Private _DefaultRow As FuelConstants_VegRow
    ''' <summary>
    ''' Set only after a successful update in Save_Records and never cleared, so it reports whether
    ''' any save from this form succeeded.
    ''' </summary>
    Private _changesSaved As Boolean = False
    ''' <summary>
    ''' Holds the result of the most recent EndEdit call and is read by Save_Records; every EndEdit
    ''' resets it first.
    ''' </summary>
    Private _endEditFailed As Boolean = False

#End Region '\\ Fields and Objects

#Region " Constructors "
    Public Sub New()
        MyBase.New(My.Application.CurrentPELTALINDataInstance.DataSet, My.Application.gbl_CurrentSolutionName)

        'This method call is required by the Windows Form Designer.
        InitializeComponent()

        Try
            ' The typed FindBy lookup on the key column returns Nothing instead of throwing when
            ' the key is absent, and the check below relies on that.
            _DefaultRow = My.Application.CurrentPELTALINDataInstance.DataSet.FuelConstants_Veg.FindByVegFuCon("Default")
            If (Not (_DefaultRow) Is Nothing) Then
                lblVegBDDisplay.Text = _DefaultRow.VegBD.ToString
            Else
                lblVegBDDisplay.Text = "NaN"
            End If

            'Add any initialization after the InitializeComponent() call.

            ' Now that the form has been initialized, the DataGridView can be
            ' bound to tables.
            SetFuelConstants_Veg_BindingSources()
        Catch ex As Exception
            ' A failure here, including one during binding, is only logged; the constructor
            ' finishes without rethrowing.
            ExceptionHandling.LogExceptionInFormNew(ex, False)
        End Try
    End Sub
#End Region '\\ Constructors

#Region "Methods"

#Region "Event Handlers"
    Private Sub dtgFuelConstants_Veg_DefaultValuesNeeded(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowEventArgs) Handles dtgFuelConstants_Veg.DefaultValuesNeeded
        Try
            With My.Application.CurrentPELTALINDataInstance.DataSet.FuelConstants_Veg
                ' The suffix starts at the table's row count, which includes the hidden Default row,
                ' and is raised until the name is not already in use. For example, Default plus 3
                ' rows gives "NewConstant_4" when that name is free.
                Dim suffix As Integer = .Rows.Count
                Do While Not .FindByVegFuCon("NewConstant_" & CType(suffix, String)) Is Nothing
                    suffix += 1
                Loop
                e.Row.Cells(.VegFuConColumn.ColumnName).Value = "NewConstant_" & CType(suffix, String)

                ' New rows copy the Default row's VegBD, and 0 is used when no Default row was
                ' found.
                If Not _DefaultRow Is Nothing Then
                    e.Row.Cells(.VegBDColumn.ColumnName).Value = _DefaultRow.VegBD
                Else
                    e.Row.Cells(.VegBDColumn.ColumnName).Value = 0
                End If

            End With
        Catch ex As Exception
            ExceptionHandling.LogExceptionInHandler(ex, False)
        End Try
    End Sub

    Private Sub dtgFuelConstants_Veg_DataError(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewDataErrorEventArgs) Handles dtgFuelConstants_Veg.DataError
        Try

            ' Rethrowing the grid's exception lets the Catch clauses below pick a message by
            ' exception type; because e.ThrowException is left False, the grid treats the error as
            ' handled.
            Throw e.Exception

        Catch ex As System.Data.ConstraintException
            ' Raised when an edited name matches an existing key, since the key column must be
            ' unique.
            MsgBox("Vegetation Fuel Constant Names Must Be Unique.     ", MsgBoxStyle.Exclamation, "Fuel Constant Error")

        Catch ex As System.FormatException
            MsgBox("Vegetation Fuel Constants Must Be Numeric Values.     ", MsgBoxStyle.Exclamation, "Fuel Constant Error")

        Catch ex As System.Data.NoNullAllowedException
            MsgBox("Null Values Not Allowed For Vegetation Fuel Constants.     ", MsgBoxStyle.Exclamation, "Fuel Constant Error")

        Catch ex As Exception

            ExceptionHandling.LogExceptionInHandler(ex, False)

        End Try

    End Sub
#End Region '\\ Event Handlers

    Private Sub SetFuelConstants_Veg_BindingSources()
        Try
            Me.FuelConstants_Veg_BindingSource.DataMember = My.Application.CurrentPELTALINDataInstance.DataSet.FuelConstants_Veg.TableName
            Me.FuelConstants_Veg_BindingSource.DataSource = My.Application.CurrentPELTALINDataInstance.DataSet
            ' The filter only hides the Default row from the grid; the row stays in the table, so
            ' it still counts in the row count and name search used for new names.
            Me.FuelConstants_Veg_BindingSource.Filter = "NOT (" & My.Application.CurrentPELTALINDataInstance.DataSet.FuelConstants_Veg.VegFuConColumn.ColumnName & " = 'Default')"
            Me.dtgFuelConstants_Veg.DataSource = FuelConstants_Veg_BindingSource
            ' Mono cannot size AllCells columns while binding adds them (again when the handle is made), so the mode is set on Load.
            AddHandler Me.Load, Sub() dtgFuelConstants_Veg.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.AllCells

        Catch ex As Exception

            ExceptionHandling.LogExceptionInFunction(ex, False)

        End Try
    End Sub

    Protected Overloads Overrides Sub EndEdit()
        Try
            _endEditFailed = False
            ' Commits the grid's current row to the table; any exception raised here sets the flag
            ' that makes Save_Records refuse to save.
            FuelConstants_Veg_BindingSource.EndEdit()
        Catch ex As Exception
            _endEditFailed = True
            ExceptionHandling.LogExceptionInFunction(ex, False)
        End Try
    End Sub

    Protected Overrides Function Save_Records() As Boolean
        Try
            ' A pending row that could not be committed blocks the save.
            If _endEditFailed Then
                MessageBox.Show("The form has errors." & System.Environment.NewLine() & "Changes cannot be saved until all the errors on the form have been resolved.", "Fuel Constants | Vegetation has Errors", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Return False
            End If

            ' GetChanges returns Nothing when the table has no added, modified or deleted rows, so
            ' it is tested before its rows are counted; with no changes the method returns True
            ' without calling the update.
            If Not My.Application.CurrentPELTALINDataInstance.DataSet.FuelConstants_Veg.GetChanges Is Nothing AndAlso My.Application.CurrentPELTALINDataInstance.DataSet.FuelConstants_Veg.GetChanges.Rows.Count > 0 Then
                If My.Application.CurrentPELTALINDataInstance.DataSet.FuelConstants_Veg.HasErrors Then
                    MessageBox.Show("The form has errors." & System.Environment.NewLine() & "Changes cannot be saved until all the errors on the form have been resolved.", "Fuel Constants | Vegetation has Errors", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Return False
                Else
                    ' A False result from the update shows the same warning as a row error and
                    ' blocks the save.
                    If My.Application.CurrentPELTALINDataInstance.UpdateFuelConstantsVeg Then
                        _changesSaved = True
                        Return True

                    Else

                        MessageBox.Show("The form has errors." & System.Environment.NewLine() & "Changes cannot be saved until all the errors on the form have been resolved.", "Fuel Constants | Vegetation has Errors", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        Return False
                    End If
                End If
            Else
                Return True
            End If

        Catch ex As Exception
            ' After logging, the function ends without a Return and so yields False, which reads
            ' as a failed save.
            ExceptionHandling.LogExceptionInFunction(ex, False)
        End Try
    End Function

    Protected Overrides Function GetChangesString() As String
        Try
            Return "You have made changes to Fuel Constants | Vegetation."
        Catch ex As Exception
            ExceptionHandling.LogExceptionInFunction(ex, False)
        End Try
    End Function

#End Region '\\ Methods

#Region "Properties"
    Public ReadOnly Property ChangesSaved() As Boolean
        Get
            Return _changesSaved
        End Get
    End Property

#End Region '\\ Properties

End Class

End Namespace
