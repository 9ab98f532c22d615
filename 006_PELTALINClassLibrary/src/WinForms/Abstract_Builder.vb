' Provides a base editing dialog that wraps a DataSet in a SaveStates transaction so the user's
' edits can be undone, redone, saved or abandoned. The constructor takes a save point. Each save
' button ends editing and calls the descendant's Save_Records; on success it drops the save point,
' and plain Save also takes a fresh one. FormClosing checks for changes against the save point
' and, if there are any, asks the user whether to save, discard or stay. Descendants must override
' Save_Records, GetChangesString and EndEdit, since the base versions throw.
Imports PELTALIN.ErrorModule
Imports PELTALIN.DataAccessModule
Imports PELTALIN.DataAccessModule.Private_Components
Imports PELTALIN.DataAccessModule.Transactions

Namespace WinForms
Public Class Abstract_Builder

    ''' <summary>
    ''' Result handed to the form's DialogResult when it closes. It stays Cancel unless a save
    ''' succeeds, so Save followed by Cancel still closes with OK.
    ''' </summary>
    Private _DialogResult As DialogResult = Windows.Forms.DialogResult.Cancel
    Private _Transaction As PELTALIN.DataAccessModule.Transactions.SaveStates
    ''' <summary>
    ''' Key of the current save point; undo and the change check are made against it, and plain Save
    ''' replaces it.
    ''' </summary>
    Private _Key As PELTALIN.DataAccessModule.Transactions.StateKey
    Private _SaveButton As Boolean = False
    Private _ShowSaveButton As Boolean = False
    Private _Application_Name As String

    ''' <summary>
    ''' Set only while VerifyClose undoes unsaved changes, so descendant code reacting to that undo
    ''' can tell it comes from closing rather than from the Undo button.
    ''' </summary>
    Protected _Closing As Boolean = False

    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub

    ''' <summary>
    ''' When CurrentDataset is Nothing, no transaction or save point is created and the application
    ''' name stays unset.
    ''' </summary>
    Public Sub New(ByVal CurrentDataset As DataSet, ByVal Application_Name As String)

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        If Not CurrentDataset Is Nothing Then
            _Transaction = New PELTALIN.DataAccessModule.Transactions.SaveStates(CurrentDataset)
            _Key = _Transaction.SetSavePoint
            _Application_Name = Application_Name
        End If

    End Sub

#Region "   Form level event handlers"

    Private Sub Abstract_Builder_FormClosed( _
            ByVal sender As Object, _
            ByVal e As System.Windows.Forms.FormClosedEventArgs) _
            Handles Me.FormClosed
        '
        'REMOVE THE SAVE POINT
        '
        Try
            _Transaction.Dispose()
        Catch ex As Exception
            ExceptionHandling.LogExceptionInFunction(ex, False)
        End Try

    End Sub

    Private Sub Abstract_Builder_Load( _
            ByVal sender As Object, _
            ByVal e As System.EventArgs) _
            Handles Me.Load
        '
        'CUSTOMIZE THE FORM APPEARANCE
        '
        Try
            ' Prefixes the caption with the application name, so "Inventory" and "Edit Site" give
            ' "Inventory | Edit Site".
            Me.Text = _Application_Name + " | " + Me.Text
            ' Sending both to the back of the z-order makes docking place them first, so they keep
            ' the form's outer edges ahead of the other docked controls.
            Me.pnlCommands.SendToBack()
            Me.StatusBar1.SendToBack()
        Catch ex As Exception
            ExceptionHandling.LogExceptionInFormLoad(ex, False)
        End Try

    End Sub

#End Region

#Region "   Button Click handlers"

    Private Sub btnSaveAndClose_Click( _
            ByVal sender As System.Object, _
            ByVal e As System.EventArgs) _
            Handles btnSaveAndClose.Click
        '
        'SAVE THE CHANGES, UNDO THE SAVE POINT, AND CLOSE THE FORM
        '
        Try
            ' Pending edits are committed first so Save_Records sees the values still held in the
            ' editing controls.
            EndEdit()
            ' If Save_Records returns False, nothing else happens and the form stays open with its
            ' save point intact.
            If Save_Records() Then
                ' The shared AfterSave delegate runs only when one is assigned; the
                ' null-conditional call skips it otherwise.
                WinControls.AbstractBuilderControl.AfterSave?.Invoke()
                _DialogResult = Windows.Forms.DialogResult.OK
                _Transaction.RemoveSavePoint(_Key)
                Me.Close()
            End If
        Catch ex As Exception
            ExceptionHandling.LogExceptionInHandler(ex, False)
        End Try

    End Sub

    Private Sub btnSave_Click( _
            ByVal sender As System.Object, _
            ByVal e As System.EventArgs) _
            Handles btnSave.Click
        '
        'SAVE THE CHANGES, UNDO THE SAVE POINT, AND SET THE NEW SAVE POINT
        '
        Try
            EndEdit()
            If Save_Records() Then
                WinControls.AbstractBuilderControl.AfterSave?.Invoke()
                _DialogResult = Windows.Forms.DialogResult.OK
                _Transaction.RemoveSavePoint(_Key)
                ' A fresh save point makes later undo and the close-time change check measure from
                ' the just-saved state rather than the opening state.
                _Key = _Transaction.SetSavePoint
            End If
        Catch ex As Exception
            ExceptionHandling.LogExceptionInHandler(ex, False)
        End Try

    End Sub

    Private Sub btnCancel_Click( _
            ByVal sender As System.Object, _
            ByVal e As System.EventArgs) _
            Handles btnCancel.Click
        '
        'CLOSE THE FORM
        '
        Try
            ' Closing goes through FormClosing, which decides whether unsaved changes must be
            ' confirmed first.
            Me.Close()
        Catch ex As Exception
            ExceptionHandling.LogExceptionInHandler(ex, False)
        End Try

    End Sub

#End Region

#Region "   Form level events"

    Private Sub Abstract_Builder_FormClosing( _
            ByVal sender As Object, _
            ByVal e As System.Windows.Forms.FormClosingEventArgs) _
            Handles Me.FormClosing
        '
        'END ANY EDITING IN PROCESS AND THEN CLOSE UP IF THERE ARE NO CHANGES
        '
        Try
            EndEdit()
            ' With no changes since the save point, the form closes at once with the stored
            ' result; otherwise VerifyClose may cancel the close.
            If Not _Transaction.HasChanges(_Key) Then
                DialogResult = _DialogResult
            Else
                If Not VerifyClose() Then
                    e.Cancel = True
                Else
                    DialogResult = _DialogResult
                End If
            End If
        Catch ex As Exception
            ExceptionHandling.LogExceptionInHandler(ex, False)
        End Try

    End Sub

    Private Sub btnUndo_Click( _
            ByVal sender As System.Object, _
            ByVal e As System.EventArgs) _
            Handles btnUndo.Click
        '
        'END ANY EDITING IN PROGRESS AND THEN UNDO THE LAST USER ACTION
        '
        Try
            EndEdit()
            _Transaction.Undo(_Key)
        Catch ex As Exception
            ErrorModule.ExceptionHandling.LogExceptionInHandler(ex, False)
        End Try

    End Sub

    Private Sub btnRedo_Click( _
            ByVal sender As System.Object, _
            ByVal e As System.EventArgs) _
            Handles btnRedo.Click
        '
        'END ANY EDITING AND REDO THE CURRENT ACTION NOT SAVED
        '
        Try
            EndEdit()
            _Transaction.Redo()
        Catch ex As Exception
            ErrorModule.ExceptionHandling.LogExceptionInHandler(ex, False)
        End Try

    End Sub

    ''' <summary>
    ''' Called by both save buttons and by VerifyClose; returning False keeps the form open.
    ''' </summary>
    Protected Overridable Function Save_Records() As Boolean
        '
        'THIS METHOD MUST BE OVERRIDEN WHEN INHERITED BY A DESCENDANT
        '
        Throw New NotImplementedException

    End Function

    ''' <summary>
    ''' Supplies the text shown above the save prompt in VerifyClose.
    ''' </summary>
    Protected Overridable Function GetChangesString() As String
        '
        'THIS FUNCTION MUST BE OVERRIDEN IN ALL THOSE CLASSES WHICH
        'ARE INHERITED FROM THIS CLASS
        '
        Throw New NotImplementedException

    End Function

    ''' <summary>
    ''' Runs before every save, undo, redo and close check, so each works on committed values.
    ''' </summary>
    Protected Overridable Sub EndEdit()
        '
        'THIS METHOD MUST BE OVERRIDDEN BY A DESCENDANT CLASS AND
        'IT MUST TURN EDITING OFF FOR THE APPROPRIATE OBJECT.
        '
        Throw New NotImplementedException

    End Sub

#End Region

#Region "   Class level events"

    Protected Function UndoCount() As Integer
        ' Reads the transaction's undo tape directly, giving descendants the number of recorded
        ' undo steps.
        Return _Transaction._undoTape.Count
    End Function

    Private Function VerifyClose() As Boolean
        '
        'VERIFY THAT THE FORM SHOULD CLOSE
        '
        Try
            Dim ChangesString As String = Me.GetChangesString
            ' Yes closes only if the save succeeds, No undoes back to the save point and closes,
            ' and Cancel or dismissing the box keeps the form open.
            Select Case MessageBox.Show( _
                    ChangesString & Environment.NewLine & _
                    "Do you want to save these changes?", _
                    Me.Text, _
                    MessageBoxButtons.YesNoCancel, _
                    MessageBoxIcon.Warning)
                Case Windows.Forms.DialogResult.Yes
                    If Save_Records() Then
                        WinControls.AbstractBuilderControl.AfterSave?.Invoke()
                        _DialogResult = Windows.Forms.DialogResult.OK
                        Return True
                    Else
                        Return False
                    End If
                Case Windows.Forms.DialogResult.No
                    _Closing = True
                    _Transaction.Undo(_Key)
                    _Closing = False
                    Return True
                Case Else
                    Return False
            End Select
        Catch ex As Exception
            ' After a logged exception the function ends without a Return, so it yields False and
            ' the close is cancelled.
            ExceptionHandling.LogExceptionInFunction(ex, False)
        End Try

    End Function

#End Region

#Region "   Custom Properties"

    Public Property SaveButton() As Boolean
        '
        'SET OR RETURN THE STATE OF THIS FLAG
        '
        Get
            Try
                SaveButton = _SaveButton
            Catch ex As Exception
                ExceptionHandling.LogExceptionInFunction(ex, False)
            End Try
        End Get
        Set(ByVal Value As Boolean)
            Try
                _SaveButton = Value
                ' Only the captions change, not the handlers. The doubled ampersand shows a
                ' literal & instead of marking a mnemonic key.
                If _SaveButton Then
                    btnSave.Text = "Save"
                    btnSaveAndClose.Text = "Save && Close"
                Else
                    btnSave.Text = "OK"
                    btnSaveAndClose.Text = "OK && Close"
                End If
            Catch ex As Exception
                ExceptionHandling.LogExceptionInFunction(ex, False)
            End Try
        End Set
    End Property

    Public Property ShowSaveButton() As Boolean
        '
        'SET OR RETURN THE STATE OF THIS FLAG
        '
        Get
            Try
                ShowSaveButton = _ShowSaveButton
            Catch ex As Exception
                ExceptionHandling.LogExceptionInFunction(ex, False)
            End Try
        End Get
        Set(ByVal Value As Boolean)
            Try
                _ShowSaveButton = Value
                ' Only the plain Save button is hidden; Save and Close stays visible.
                If _ShowSaveButton Then
                    Me.btnSave.Visible = True
                Else
                    Me.btnSave.Visible = False
                End If
            Catch ex As Exception
                ExceptionHandling.LogExceptionInFunction(ex, False)
            End Try
        End Set
    End Property

#End Region

End Class
End Namespace
