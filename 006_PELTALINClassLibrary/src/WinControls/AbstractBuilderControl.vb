Imports PELTALIN.ErrorModule
Imports PELTALIN.DataAccessModule.Transactions

Namespace WinControls
''' <summary>
''' Base editor control that the detail panes host. It does for a control what
''' WinForms.Abstract_Builder does for a dialog: a save point is taken over the editor's DataSet
''' (and the tables added with AddDataTable), HasChanges measures from it, saving moves it and
''' cancelling reverts to it. Descendants override EndEdit, CurrentEditRow, Save_Changes and
''' Delete_Records, because the base versions throw NotImplementedException.
''' </summary>
Public Class AbstractBuilderControl
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' The detail panes pass their own access level by its integer value.
    ''' </summary>
    Public Enum UserAccessLevel As Integer
        FullControl = 0
        Administrator = 0
        Manager = 1
        Reader = 3
        None = 4
    End Enum

    ''' <summary>
    ''' Raised after the changes were reverted to the save point.
    ''' </summary>
    Public Event CancelChanges(ByVal sender As Object)

    Private _Transaction As SaveStates
    Private _Key As StateKey

    ''' <summary>
    ''' Run once after each save a builder (pane or dialog) completes; the program records there
    ''' when the database was last modified.
    ''' </summary>
    Public Shared Property AfterSave As Action

    ''' <summary>
    ''' The name of the edited element in the prompts ("Project Unit", "Sample Event", ...).
    ''' </summary>
    Protected _ElementTypeName As String = "record"

    ''' <summary>
    ''' Leaves the save point unset, so HasChanges is False.
    ''' </summary>
    Public Sub New()
        MyBase.New()
    End Sub

    ''' <summary>
    ''' With a Nothing dataset, no save point is taken.
    ''' </summary>
    Public Sub New(ByVal CurrentDataset As DataSet)
        MyBase.New()
        If Not CurrentDataset Is Nothing Then
            _Transaction = New SaveStates(CurrentDataset)
            ' This save point marks the state that HasChanges compares against and that
            ' cancelling reverts to.
            _Key = _Transaction.SetSavePoint
        End If
    End Sub

    Private Sub AbstractBuilderControl_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed
        '
        'REMOVE THE SAVE POINT
        '
        Try
            If Not _Transaction Is Nothing Then _Transaction.Dispose()
            _Transaction = Nothing
        Catch ex As Exception
            ExceptionHandling.LogExceptionInFunction(ex, False)
        End Try
    End Sub

#Region "   Methods to override"

    Public Overridable ReadOnly Property CurrentEditRow() As DataRow
        Get
            Throw New NotImplementedException
        End Get
    End Property

    ''' <summary>
    ''' Returns True only when the records were saved; a descendant calls SetNewSavePoint after a
    ''' successful save.
    ''' </summary>
    Public Overridable Function Save_Changes() As Boolean
        Throw New NotImplementedException
    End Function

    Public Overridable Function Delete_Records() As Boolean
        Throw New NotImplementedException
    End Function

    Protected Overridable Sub EndEdit()
        '
        'THIS METHOD MUST BE OVERRIDDEN BY A DESCENDANT CLASS AND
        'IT MUST TURN EDITING OFF FOR THE APPROPRIATE OBJECT.
        '
        Throw New NotImplementedException
    End Sub

    ''' <summary>
    ''' Refreshes what is not bound to the data after the changes were reverted.
    ''' </summary>
    Protected Overridable Sub UpdateUnboundControls()
    End Sub

    ''' <summary>
    ''' True when anything was taped after the save point.
    ''' </summary>
    Public Overridable Function HasChanges() As Boolean
        Try
            If _Transaction Is Nothing Then Return False
            Return _Transaction.HasChanges(_Key)
        Catch ex As Exception
            ExceptionHandling.LogExceptionInFunction(ex, False)
        End Try
    End Function

    ''' <summary>
    ''' True allows the editor to be left. With unsaved changes the user saves (Yes), discards (No)
    ''' or stays (Cancel), as when Abstract_Builder closes. On an exception it returns False.
    ''' </summary>
    Public Overridable Function VerifyClose(ByVal _UserAccessLevel As UserAccessLevel) As Boolean
        Try
            EndEdit()
            If Not HasChanges() Then Return True
            Select Case MessageBox.Show("Would you like to save changes to this " & _ElementTypeName & "?", _
                    "Unsaved Changes", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Warning)
                Case DialogResult.Yes
                    If Not Save_Changes() Then Return False
                    AfterSave?.Invoke()
                    Return True
                Case DialogResult.No
                    Cancel_Changes_Without_Dialog()
                    Return True
                Case Else
                    Return False
            End Select
        Catch ex As Exception
            ExceptionHandling.LogExceptionInFunction(ex, False)
        End Try
    End Function

#End Region

#Region "   Save points"

    ''' <summary>
    ''' Tables that are not in the DataSet given to the constructor (a method's attribute tables);
    ''' their state when added counts as saved.
    ''' </summary>
    Protected Sub AddDataTable(ByVal table As DataTable)
        Try
            If _Transaction Is Nothing Then
                _Transaction = New SaveStates(New DataSet)
                _Key = _Transaction.SetSavePoint
            End If
            _Transaction.AddDataTable(table)
        Catch ex As Exception
            ExceptionHandling.LogExceptionInFunction(ex, False)
        End Try
    End Sub

    ''' <summary>
    ''' Makes the current state the saved one, after a save.
    ''' </summary>
    Public Sub SetNewSavePoint()
        Try
            If _Transaction Is Nothing Then Exit Sub
            _Transaction.RemoveSavePoint(_Key)
            _Key = _Transaction.SetSavePoint
        Catch ex As Exception
            ExceptionHandling.LogExceptionInFunction(ex, False)
        End Try
    End Sub

    ''' <summary>
    ''' Asks before reverting the unsaved changes. True when they were reverted or there were none.
    ''' </summary>
    Public Function Cancel_Changes() As Boolean
        Try
            EndEdit()
            If Not HasChanges() Then Return True
            If MessageBox.Show("Do you want to discard the changes to this " & _ElementTypeName & "?", _
                    "Cancel Changes", MessageBoxButtons.YesNo, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button2) <> DialogResult.Yes Then
                Return False
            End If
            Cancel_Changes_Without_Dialog()
            Return True
        Catch ex As Exception
            ExceptionHandling.LogExceptionInFunction(ex, False)
        End Try
    End Function

    ''' <summary>
    ''' Reverts to the save point without asking, then raises CancelChanges.
    ''' </summary>
    Public Sub Cancel_Changes_Without_Dialog()
        Try
            If _Transaction Is Nothing Then Exit Sub
            _Transaction.Undo(_Key)
            UpdateUnboundControls()
            RaiseEvent CancelChanges(Me)
        Catch ex As Exception
            ExceptionHandling.LogExceptionInFunction(ex, False)
        End Try
    End Sub

    ''' <summary>
    ''' Taping goes on again after Pause.
    ''' </summary>
    Public Sub Start()
        If Not _Transaction Is Nothing Then _Transaction.Start()
    End Sub

    ''' <summary>
    ''' Changes made while paused (for example by a save) are not counted or reverted.
    ''' </summary>
    Public Sub Pause()
        If Not _Transaction Is Nothing Then _Transaction.Pause()
    End Sub

#End Region

End Class
End Namespace
