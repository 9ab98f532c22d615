' Lets a user record a photo file path for one attribute and open that file from a link. The
' constructor binds the text box to the given field, makes it the control's bound control, hides
' the inherited caption and prepares one link on the link label. The Enter and TextChanged
' handlers make sure the binding source holds a row before text is written to it. Browse fills the
' box from a file dialog, and the link opens the stored path with the system's default program.
Imports PELTALIN.ErrorModule

Namespace WinControls.MethodEntryControls.AttributeControls
Public Class TextBoxLinkLabelAttributeControl

    ''' <summary>
    ''' Setup errors are logged rather than rethrown, so the control can still be built if part of
    ''' its setup fails.
    ''' </summary>
    Public Sub New(ByRef myBindingSource As BindingSource, ByVal myFieldName As String, ByVal myCaption As String, _
                   ByVal myAttribute_GUID As System.Guid, ByVal myAttribute_table As System.Data.DataTable)
        MyBase.New(myBindingSource, myFieldName, myCaption, myAttribute_GUID, myAttribute_table)

        Try
            InitializeComponent()

            If IsNothing(myBindingSource) = False Then
                ' Passing True turns on formatting, so the box shows and writes the given field of
                ' the source's current row.
                txtAttributeText.DataBindings.Add(New System.Windows.Forms.Binding("Text", myBindingSource, _
                                                       myFieldName, True))
            End If

            Me.BoundControl = txtAttributeText

            'Hide Group Box Caption
            MyBase.lblAttributeCaption.Visible = False

            'Create new link for lnklblPhotoID label
            lnklblPhotoID.Links.Add(New LinkLabel.Link)

        Catch ex As Exception
            ExceptionHandling.LogExceptionInFunction(ex, False)
        End Try

    End Sub

    Private Sub txtAttributeText_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtAttributeText.Enter
        Try
            ' An empty source has Position -1, so it gets a new row. With one row at position 0,
            ' Current is set and only EndEdit runs.
            If _BindingSource.Position >= 0 Then

                If _BindingSource.Current Is Nothing And _BindingSource.Count = 0 Then
                    _BindingSource.AddNew()
                End If
            Else
                _BindingSource.AddNew()
            End If
            ' EndEdit commits the pending edit, so a row added here is kept in the list.
            _BindingSource.EndEdit()
        Catch ex As Exception
            ExceptionHandling.LogExceptionInHandler(ex, False)
        End Try
    End Sub

    Private Sub txtAttributeText_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtAttributeText.TextChanged
        Try
            ' An empty list with an empty box has nothing to store, so no row is added.
            If _BindingSource.Count = 0 AndAlso txtAttributeText.Text = "" Then Exit Sub
            ' This uses the same row check as Enter, because text can arrive without the box
            ' getting focus.
            If _BindingSource.Position >= 0 Then

                If _BindingSource.Current Is Nothing And _BindingSource.Count = 0 Then
                    _BindingSource.AddNew()
                End If
            Else
                _BindingSource.AddNew()
            End If
            _BindingSource.EndEdit()
        Catch ex As Exception
            ExceptionHandling.LogExceptionInHandler(ex, False)
        End Try
    End Sub

    Private Sub lnklblPhotoID_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnklblPhotoID.LinkClicked
        'Allow user to click on link control to view plot photos

        Try
            ' In Visual Basic an empty string equals Nothing, so an empty box also shows this
            ' message.
            If txtAttributeText.Text = Nothing Then
                MsgBox("No plot photo entered.     ", MsgBoxStyle.Exclamation, "Photo Hyperlink Error")
            Else
                ' Stretching link 0 over the whole label text makes the entire caption clickable.
                lnklblPhotoID.Links(0).Length = lnklblPhotoID.Text.Length
                lnklblPhotoID.Links(0).LinkData = txtAttributeText.Text
                lnklblPhotoID.LinkVisited = True
                ' Mono cannot start a document itself: where not on Windows the desktop's opener opens it
                If Environment.OSVersion.Platform = PlatformID.Unix Then Process.Start("xdg-open", """" & e.Link.LinkData.ToString & """") Else Process.Start(e.Link.LinkData.ToString)
            End If
        Catch ex As System.ComponentModel.Win32Exception
            ' Process.Start raises Win32Exception when the path cannot be opened, so this case
            ' gets a message instead of being logged.
            MsgBox("File '" & txtAttributeText.Text & "' Not Found.     ", MsgBoxStyle.Exclamation, "Photo Hyperlink Error")
        Catch ex As Exception
            ExceptionHandling.LogExceptionInHandler(ex, False)
        End Try
    End Sub

    Private Sub btnBrowse_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnBrowse.Click
        Try

            'find the image files
            OpenFileDialogPhoto.InitialDirectory = "C:\PELTALIN\Photos"
            OpenFileDialogPhoto.Filter = "Photos (*.jpg;*.jpeg;*.jfif;*.jpe;*.bmp;*.png;*.gif;*.tif;*.tiff;*.gfa;*.emf;*.wmf;*.dib;*.rde;*.bmz;*.pcz;*.pcd;*.pcx;*.cdr;*.cgm;*.eps;*.fpx;*.mix;*.pct;*.pict;*.wpg)|*.jpg;*.jpeg;*.jfif;*.jpe;*.bmp;*.png;*.gif;*.tif;*.tiff;*.gfa;*.emf;*.wmf;*.dib;*.rde;*.bmz;*.pcz;*.pcd;*.pcx;*.cdr;*.cgm;*.eps;*.fpx;*.mix;*.pct;*.pict;*.wpg"

            If OpenFileDialogPhoto.ShowDialog = Windows.Forms.DialogResult.OK Then
                ' Focus comes first so the Enter handler creates a row before the chosen path is
                ' written into the bound box.
                txtAttributeText.Focus()
                txtAttributeText.Text = OpenFileDialogPhoto.FileName
            End If
        Catch ex As Exception
            ExceptionHandling.LogExceptionInHandler(ex, False)
        End Try
    End Sub
End Class
End Namespace
