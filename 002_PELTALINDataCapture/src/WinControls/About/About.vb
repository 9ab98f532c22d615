' Shows the application's About dialog. The constructor picks the background image from the
' database instance type. On load, the dialog fills in the window title, version label and
' database last-modified details. OK closes the dialog, and each link-label handler opens a web
' page in its own Try block. A failed launch is logged and not rethrown, so the dialog stays open.
Imports PELTALIN.ErrorModule
Imports System.Data
Imports PELTALIN.DataAccessModule

Namespace WinControls.About
Public NotInheritable Class About

    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        If My.Application.InstanceType = PELTALINDataAccess.DatabaseInstanceType.SQLCE Then
            ' The designer sets the Lite image. This choice replaces it by database instance type,
            ' and any type other than SQLCE or SQLServer gets the general About screen.
            Me.BackgroundImage = My.Resources.PELTALIN_Lite_About_Screen_750x810_150dpi
        ElseIf My.Application.InstanceType = PELTALINDataAccess.DatabaseInstanceType.SQLServer Then
            Me.BackgroundImage = My.Resources.PELTALIN_SQL_MT_About_Screen_750x810_150dpi
        Else
            Me.BackgroundImage = My.Resources.PELTALIN_About_Screen_750x810_150dpi
        End If
    End Sub

    '---------------------------------------------------------------------------------------
    ' Sub 		: About_Load
    ' Purpose	: Shows the application title, version and database last-modified details.
    '---------------------------------------------------------------------------------------
    Private Sub About_Load(ByVal sender As Object, ByVal e As System.EventArgs) _
            Handles MyBase.Load
        Dim ApplicationTitle As String

        ' An empty Info.Title falls back to the assembly name. GetFileNameWithoutExtension drops
        ' the text after the last dot, so a name such as "A.B" becomes "A".
        If My.Application.Info.Title <> "" Then
            ApplicationTitle = My.Application.Info.Title
        Else
            ApplicationTitle = System.IO.Path.GetFileNameWithoutExtension _
                (My.Application.Info.AssemblyName)
        End If
        Me.Text = String.Format("About {0}", ApplicationTitle)
        Me.lblVersion.Text = "Version " & My.Application.gbl_ApplicationVersion

        ' When GetLastModified returns Nothing, both labels keep their designer text and no
        ' tooltip is set. The row must have last_edit_date, machine_name and user_name columns, or
        ' the string indexer throws out of Load, which has no Try.
        Dim LastMod As DataRow = My.Application.CurrentPELTALINDataInstance.GetLastModified
        If (Not LastMod Is Nothing) Then
            Me.lblLastMod.Text = "DB Last Modified: " & LastMod("last_edit_date").ToString
            ' Who made the last edit goes in a tooltip, so the label shows only the date.
            Me.ToolTip1.SetToolTip(Me.lblLastMod, "Machine Name: " & LastMod("machine_name").ToString & " User Name: " & LastMod("user_name").ToString)
        End If
    End Sub

    Private Sub OKButton_Click(ByVal sender As System.Object, _
                               ByVal e As System.EventArgs) _
            Handles OKButton.Click

        Me.Close()
    End Sub

    Private Sub lblLinkFRAMES_Click(ByVal sender As Object, _
                                    ByVal e As System.EventArgs) _
            Handles lblLinkFRAMES.Click
        ' Process.Start hands the address to the shell, which opens it with the registered
        ' handler. If that fails, it throws, and the exception is logged with the False flag
        ' instead of rethrown.
        Try
            System.Diagnostics.Process.Start("http://www.frames.gov/peltalin")
        Catch ex As Exception
            ExceptionHandling.LogExceptionInHandler(ex, False)
        End Try

    End Sub
    ''' <summary>
    ''' Same launch-and-log pattern as the handler above, with a different address.
    ''' </summary>
    Private Sub lblLinkNIFC_Click(ByVal sender As Object, _
                                    ByVal e As System.EventArgs)
        Try
            System.Diagnostics.Process.Start("http://www.nifc.gov/fuels/")
        Catch ex As Exception
            ExceptionHandling.LogExceptionInHandler(ex, False)
        End Try

    End Sub
    Private Sub lblLinkSD_Click(ByVal sender As Object, _
                                    ByVal e As System.EventArgs)
        Try
            System.Diagnostics.Process.Start("http://www.developer.example/")
        Catch ex As Exception
            ExceptionHandling.LogExceptionInHandler(ex, False)
        End Try

    End Sub
    Private Sub lblLinkSEM_Click(ByVal sender As Object, _
                                   ByVal e As System.EventArgs)
        Try
            System.Diagnostics.Process.Start("http://www.partner.example/")
        Catch ex As Exception
            ExceptionHandling.LogExceptionInHandler(ex, False)
        End Try

    End Sub

End Class
End Namespace
