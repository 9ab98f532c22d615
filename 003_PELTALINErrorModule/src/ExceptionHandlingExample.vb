' A test form whose buttons raise exceptions at chosen points: in the constructor, in the Load
' handler, inside a called function, in a click handler and through endless recursion. Each catch
' hands the exception to the ExceptionHandling method that matches where it was caught. The
' constructor stores the chosen CrashType in c_CrashType, and the Load handler reads it when
' ShowDialog first shows the new instance. The launching code nests two Try blocks. The inner one
' catches failures while creating or showing the child form, and the outer one catches anything
' the logging call itself throws.
Imports System.Windows.Forms
Public Class ExceptionHandlingExample
    ''' <summary>
    ''' Selects where a new instance throws: CrashNew in the constructor, CrashLoad in the Load
    ''' handler, CrashNone nowhere.
    ''' </summary>
    Enum CrashType
        CrashNew
        CrashLoad
        CrashNone
    End Enum
    Private Sub btnCrashNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCrashNew.Click
        Try
            Try
                Dim f_handlingExampleForm As New ExceptionHandlingExample(CrashType.CrashNew)
                f_handlingExampleForm.ShowDialog()
            Catch LaunchException As Exception
                ExceptionHandling.LogExceptionFromFormLaunch(LaunchException, False)
            End Try
        Catch handlingException As Exception
            ExceptionHandling.LogExceptionInHandler(handlingException, False)
        End Try
    End Sub

    Private Sub btnCrashLoad_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCrashLoad.Click
        Try
            Try
                Dim f_handlingExampleForm As New ExceptionHandlingExample(CrashType.CrashLoad)
                f_handlingExampleForm.ShowDialog()
            Catch LaunchException As Exception
                ExceptionHandling.LogExceptionFromFormLaunch(LaunchException, False)
            End Try
        Catch handlingException As Exception
            ExceptionHandling.LogExceptionInHandler(handlingException, False)
        End Try
    End Sub
    ''' <summary>
    ''' Shared, so it can be called without an existing form; it opens a non-crashing instance
    ''' modally.
    ''' </summary>
    Public Shared Sub LaunchExample()
        Try
            Try
                Dim f_handlingExampleForm As New ExceptionHandlingExample(CrashType.CrashNone)
                f_handlingExampleForm.ShowDialog()
            Catch LaunchException As Exception
                ExceptionHandling.LogExceptionFromFormLaunch(LaunchException, False)
            End Try
        Catch functionException As Exception
            ExceptionHandling.LogExceptionInFunction(functionException, False)
        End Try
    End Sub
    Private Sub btnLaunchForm_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLaunchForm.Click
        Try
            LaunchExample()
        Catch handlingException As Exception
            ExceptionHandling.LogExceptionInHandler(handlingException, False)
        End Try
    End Sub

    Private Sub btnErrorSub_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnErrorSub.Click
        Try
            ThrowError()
        Catch handlingException As Exception
            ExceptionHandling.LogExceptionInHandler(handlingException, False)
        End Try
    End Sub
    ''' <summary>
    ''' Throws and logs inside itself, so the click handler's catch only sees an exception if the
    ''' logging call throws.
    ''' </summary>
    Private Function ThrowError() As String
        Try
            Throw New Exception("I am a Sub Or Function called by a ButtonClick")
        Catch functionException As Exception
            ExceptionHandling.LogExceptionInFunction(functionException, False)
        End Try
    End Function

    Private Sub btnOverFlow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOverFlow.Click
        Try
            ' Calls itself with the same arguments and no stopping case, so each click nests calls
            ' until the runtime's call stack runs out.
            btnOverFlow_Click(sender, e)
        Catch handlingException As Exception
            ExceptionHandling.LogExceptionInHandler(handlingException, False)
        End Try
    End Sub

    ''' <summary>
    ''' Set by the constructor and read by the Load handler, which runs when ShowDialog first shows
    ''' the form.
    ''' </summary>
    Private c_CrashType As CrashType = CrashType.CrashNone
    Private Sub ExceptionHandlingExample_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            If c_CrashType = CrashType.CrashLoad Then
                Throw New Exception("I am in a Load Function")
            End If
        Catch LoadException As Exception
            ExceptionHandling.LogExceptionInFormLoad(LoadException, False)
        End Try
    End Sub
    Public Sub New(ByVal f_Crashtype As CrashType)
        Try
            InitializeComponent()
            ' InitializeComponent has already run, so once this throw is caught the form still
            ' exists and can be shown. The assignment below is skipped, so c_CrashType stays
            ' CrashNone.
            If f_Crashtype = CrashType.CrashNew Then
                Throw New Exception("I am in a New Function")
            End If
            c_CrashType = f_Crashtype
        Catch NewException As Exception
            ExceptionHandling.LogExceptionInFormNew(NewException, False)
        End Try
    End Sub
End Class
