' Hosts one replaceable builder control inside pnlBase and wires it to Save, Cancel and Delete
' menu buttons, reporting each completed edit through the FinishedModify event. A subclass
' installs a builder with SetBuilderControl and overrides RemoveEventHandlers to detach its own
' handlers; that hook runs before each builder is disposed. VerifySwitch and Save_Changes pass the
' pane's access level to the builder's VerifyClose before letting the record close or count as
' saved. Any exception is logged, and a function that catches one returns its type's default, so
' False for Boolean.
Imports PELTALIN.ClassLibrary.WinControls.MasterDetailPanes.MasterDetailEventArgs
Imports System.ComponentModel


Imports PELTALIN.ErrorModule.ExceptionHandling

Namespace WinControls.MasterDetailPanes
<System.ComponentModel.Designer("System.Windows.Forms.Design.ParentControlDesigner, System.Design", GetType(System.ComponentModel.Design.IDesigner))> _
Public Class AbstractBaseDetailPane

    Inherits System.Windows.Forms.UserControl

    Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Signature for FinishedModify; the args carry which action completed: Saved, SavedSwitch,
    ''' Canceled or Deleted.
    ''' </summary>
    Public Delegate Sub FinishedModifyDelegate(ByVal sender As Object, ByVal FinishedModifyEventArgs As FinishedModifyEventArgs)

    Public Event FinishedModify As FinishedModifyDelegate

    ''' <summary>
    ''' The builder currently shown in pnlBase, or Nothing when the pane is empty; every menu
    ''' handler checks this first.
    ''' </summary>
    Private _BuilderControl As AbstractBuilderControl
    ''' <summary>
    ''' Returns False, leaving the builder in place, when VerifyClose refuses. Otherwise it raises
    ''' SavedSwitch if there were changes, disposes the builder and clears the field, then returns
    ''' True. It also returns True when no builder is loaded.
    ''' </summary>
    Public Function VerifySwitch() As Boolean
        Dim Modified As Boolean = False
        Try
            If Not _BuilderControl Is Nothing Then
                'If we've passed everything we return true which will allow the current record to close'
                Modified = _BuilderControl.HasChanges
                ' The pane's access level is converted to the builder's enum by its underlying
                ' integer value.
                If Not _BuilderControl.VerifyClose(CType(_UserAccessLevel, AbstractBuilderControl.UserAccessLevel)) Then Return False
                ' HasChanges was read before VerifyClose ran, so this decision uses the state from
                ' before that call.
                If Modified Then RaiseEvent FinishedModify(Me, New FinishedModifyEventArgs(ModificationActions.SavedSwitch))
                RemoveEventHandlers()
                _BuilderControl.Dispose()
                _BuilderControl = Nothing
            End If
            Return True
        Catch ex As Exception

            LogExceptionInFunction(ex, False)
        End Try
    End Function

    ''' <summary>
    ''' Same check as VerifySwitch, but raises Saved and keeps the builder loaded afterwards.
    ''' </summary>
    Public Function Save_Changes() As Boolean
        Dim Modified As Boolean = False
        Try
            If Not _BuilderControl Is Nothing Then
                'If we've passed everything we return true which will allow the current record to close'
                Modified = _BuilderControl.HasChanges
                If Not _BuilderControl.VerifyClose(CType(_UserAccessLevel, AbstractBuilderControl.UserAccessLevel)) Then Return False
                If Modified Then RaiseEvent FinishedModify(Me, New FinishedModifyEventArgs(ModificationActions.Saved))
            End If
            Return True
        Catch ex As Exception

            LogExceptionInFunction(ex, False)
        End Try
    End Function

    Public ReadOnly Property BuilderControl() As AbstractBuilderControl
        Get
            Return _BuilderControl
        End Get
    End Property


    Protected Function GetBuilderControl() As AbstractBuilderControl
        Try
            Return _BuilderControl
        Catch ex As Exception

            LogExceptionInFunction(ex, False)
        End Try
    End Function

    ''' <summary>
    ''' Unlike VerifySwitch, this detaches the builder from pnlBase as well as disposing it.
    ''' </summary>
    Public Sub ClearPane()
        If Not _BuilderControl Is Nothing Then
            RemoveEventHandlers()
            pnlBase.Controls.Remove(_BuilderControl)
            _BuilderControl.Dispose()
            _BuilderControl = Nothing
        End If
    End Sub

    ''' <summary>
    ''' Disposes any previous builder after its handlers are removed, then docks the new one to fill
    ''' pnlBase. Returns True on success. If the argument is Nothing, setting Visible throws, so the
    ''' call logs and returns False with the field left Nothing.
    ''' </summary>
    Protected Function SetBuilderControl(ByVal BuilderControl As AbstractBuilderControl) As Boolean
        Try
            If Not _BuilderControl Is Nothing Then
                RemoveEventHandlers()
                pnlBase.Controls.Remove(_BuilderControl)
                _BuilderControl.Dispose()
            End If

            _BuilderControl = BuilderControl
            ' The builder stays hidden and its layout is suspended while it is added and docked,
            ' so it first appears at its filled size.
            _BuilderControl.Visible = False
            _BuilderControl.SuspendLayout()
            pnlBase.Controls.Add(_BuilderControl)
            _BuilderControl.Dock = DockStyle.Fill
            _BuilderControl.ResumeLayout()
            _BuilderControl.Visible = True

            Return True
        Catch ex As Exception

            LogExceptionInFunction(ex, False)
        End Try
    End Function

    ''' <summary>
    ''' Empty in the base class. It runs just before a builder is disposed in VerifySwitch,
    ''' ClearPane and SetBuilderControl.
    ''' </summary>
    Protected Overridable Sub RemoveEventHandlers()

    End Sub

    ''' <summary>
    ''' Saves through the builder, then runs the shared AfterSave callback if one is set, enables
    ''' Delete and raises Saved.
    ''' </summary>
    Public Sub mnbSave_Activate(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnbSave.Activate

        Try
            Me.Cursor = Cursors.WaitCursor
            ' Exit Try still runs the Finally block, so the cursor is restored even when no
            ' builder is loaded.
            If _BuilderControl Is Nothing Then Exit Try
            ' Focus is moved to the grandparent control to take it off the field being edited; if
            ' focus doesn't end up there, the save is refused.
            Me.Parent.Parent.Focus()
            If Me.Parent.Parent.Focused = False Then
                MsgBox("You must finish editing the current field before you save")
            Else
                If _BuilderControl.Save_Changes() Then
                    ' The null-conditional call does nothing when no AfterSave delegate is
                    ' assigned.
                    AbstractBuilderControl.AfterSave?.Invoke()
                    DeleteMenuButtonEnabled = True
                    RaiseEvent FinishedModify(Me, New FinishedModifyEventArgs(ModificationActions.Saved))
                End If
            End If
        Catch ex As Exception

            LogExceptionInHandler(ex, False)
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    Public Sub mnbCancel_Activate(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnbCancel.Activate
        Try
            If _BuilderControl Is Nothing Then Exit Try
            ' Canceled is raised only when Cancel_Changes reports True.
            If _BuilderControl.Cancel_Changes() Then
                RaiseEvent FinishedModify(Me, New FinishedModifyEventArgs(ModificationActions.Canceled))
            End If

        Catch ex As Exception

            LogExceptionInHandler(ex, False)
        End Try
    End Sub

    Private Sub mnbDelete_Activate(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnbDelete.Activate
        Try
            If _BuilderControl Is Nothing Then Exit Try
            _BuilderControl.Delete_Records()

            ' Deleted is raised whenever Delete_Records returns without throwing.
            RaiseEvent FinishedModify(Me, New FinishedModifyEventArgs(ModificationActions.Deleted))
        Catch ex As Exception

            LogExceptionInHandler(ex, False)
        End Try
    End Sub

    ''' <summary>
    ''' UserCanWrite compares these values numerically, so their order matters.
    ''' </summary>
    Public Enum UserAccessLevel As Integer
        Administrator = 0
        Manager = 1
        Reader = 3
        None = 4
    End Enum
    ''' <summary>
    ''' Starts at None, so until InternalUserAccessLevel is set, only UserCanWriteOverride can grant
    ''' write access.
    ''' </summary>
    Private _UserAccessLevel As UserAccessLevel = UserAccessLevel.None

    ''' <summary>
    ''' These three properties show or hide the menu buttons and appear under this category in the
    ''' designer; a getter that fails returns False.
    ''' </summary>
    <Category("Base Menu Options")> _
    Public Property ShowSaveMenuButton() As Boolean
        Get
            Try
                Return mnbSave.Visible
            Catch ex As Exception

                LogExceptionInFunction(ex, False)
            End Try
        End Get
        Set(ByVal ShowSaveMenuButtonVar As Boolean)
            Try
                mnbSave.Visible = ShowSaveMenuButtonVar
            Catch ex As Exception

                LogExceptionInFunction(ex, False)
            End Try
        End Set
    End Property

    <Category("Base Menu Options")> _
    Public Property ShowCancelMenuButton() As Boolean
        Get
            Try
                Return mnbCancel.Visible
            Catch ex As Exception

                LogExceptionInFunction(ex, False)
            End Try
        End Get
        Set(ByVal ShowCancelMenuButtonVar As Boolean)
            Try
                mnbCancel.Visible = ShowCancelMenuButtonVar
            Catch ex As Exception

                LogExceptionInFunction(ex, False)
            End Try
        End Set
    End Property

    <Category("Base Menu Options")> _
    Public Property ShowDeleteMenuButton() As Boolean
        Get
            Try
                Return mnbDelete.Visible
            Catch ex As Exception

                LogExceptionInFunction(ex, False)
            End Try
        End Get
        Set(ByVal ShowDeleteMenuButtonVar As Boolean)
            Try
                mnbDelete.Visible = ShowDeleteMenuButtonVar
            Catch ex As Exception

                LogExceptionInFunction(ex, False)
            End Try
        End Set
    End Property

    ''' <summary>
    ''' Set to True after each successful save from the Save button.
    ''' </summary>
    Public Property DeleteMenuButtonEnabled() As Boolean
        Get
            Try
                Return mnbDelete.Enabled
            Catch ex As Exception

                LogExceptionInFunction(ex, False)
            End Try
        End Get
        Set(ByVal DeleteMenuButtonEnabledVar As Boolean)
            Try
                mnbDelete.Enabled = DeleteMenuButtonEnabledVar
            Catch ex As Exception

                LogExceptionInFunction(ex, False)
            End Try
        End Set
    End Property

    Public ReadOnly Property UserCanWrite() As Boolean
        Get
            Try
                ' Below Reader means Administrator (0) or Manager (1). Reader (3) and None (4)
                ' can write only through UserCanWriteOverride.
                Return (_UserAccessLevel < UserAccessLevel.Reader OrElse UserCanWriteOverride)
            Catch ex As Exception

                LogExceptionInFunction(ex, False)
            End Try
        End Get
    End Property

    ''' <summary>
    ''' Subclasses override this to grant write access whatever the access level.
    ''' </summary>
    Public Overridable ReadOnly Property UserCanWriteOverride() As Boolean
        Get
            Return False
        End Get
    End Property

    Public Property InternalUserAccessLevel() As UserAccessLevel
        Get
            Try
                Return _UserAccessLevel
            Catch ex As Exception

                LogExceptionInFunction(ex, False)
            End Try
        End Get
        Set(ByVal InternalUserAccessLevelVar As UserAccessLevel)
            Try
                _UserAccessLevel = InternalUserAccessLevelVar
            Catch ex As Exception

                LogExceptionInFunction(ex, False)
            End Try
        End Set
    End Property

End Class
End Namespace
