' Links a master pane to one detail pane and passes the record-switch and save checks through to
' it. With no detail pane set, both checks report True. Reading VerifySwitch can dispose the
' detail pane's builder control, so reading it has side effects.
Imports System.ComponentModel
Imports PELTALIN.ErrorModule.ExceptionHandling

Namespace WinControls.MasterDetailPanes
Public Class AbstractBaseMasterPane
    Inherits System.Windows.Forms.UserControl


    Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub
    Protected _DetailPane As AbstractBaseDetailPane

    <Category("Behavior")> _
Public Property BuddyDetailControl() As AbstractBaseDetailPane
        Get
            Return _DetailPane
        End Get
        Set(ByVal Control As AbstractBaseDetailPane)
            _DetailPane = Control
        End Set
    End Property

    ''' <summary>
    ''' Returns True when no detail pane is set; on an exception it logs and yields False.
    ''' </summary>
    Public ReadOnly Property VerifySwitch() As Boolean
        Get
            Try
                If Not BuddyDetailControl Is Nothing Then
                    Return BuddyDetailControl.VerifySwitch()
                Else
                    Return True
                End If
            Catch ex As Exception

                LogExceptionInFunction(ex, False)
            End Try
        End Get
    End Property

    ''' <summary>
    ''' Unlike VerifySwitch, this leaves the detail pane's builder loaded.
    ''' </summary>
    Public ReadOnly Property Save_Changes() As Boolean
        Get
            Try
                If Not BuddyDetailControl Is Nothing Then
                    Return BuddyDetailControl.Save_Changes()
                Else
                    Return True
                End If
            Catch ex As Exception

                LogExceptionInFunction(ex, False)
            End Try
        End Get
    End Property
 End Class
End Namespace
