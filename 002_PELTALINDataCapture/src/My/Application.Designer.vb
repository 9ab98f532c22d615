'------------------------------------------------------------------------------
' The application settings of the designer's Application page: single instance off, visual
' styles on, the program ends when the main window closes, DataCaptureBase is the main window and
' DCSplashScreen the splash screen. Main comes from the compiler's My template (MyType WindowsForms).
'------------------------------------------------------------------------------

Namespace My

    Partial Friend Class MyApplication

        <Global.System.Diagnostics.DebuggerStepThroughAttribute()> _
        Public Sub New()
            MyBase.New(Global.Microsoft.VisualBasic.ApplicationServices.AuthenticationMode.Windows)
            Me.IsSingleInstance = False
            Me.EnableVisualStyles = True
            Me.SaveMySettingsOnExit = True
            Me.ShutdownStyle = Global.Microsoft.VisualBasic.ApplicationServices.ShutdownMode.AfterMainFormCloses
        End Sub

        <Global.System.Diagnostics.DebuggerStepThroughAttribute()> _
        Protected Overrides Sub OnCreateMainForm()
            Me.MainForm = Global.PELTALIN.DataCapture.WinForms.DataCaptureBase
        End Sub

        <Global.System.Diagnostics.DebuggerStepThroughAttribute()> _
        Protected Overrides Sub OnCreateSplashScreen()
            Me.SplashScreen = Global.PELTALIN.DataCapture.DCSplashScreen
        End Sub

    End Class

End Namespace
