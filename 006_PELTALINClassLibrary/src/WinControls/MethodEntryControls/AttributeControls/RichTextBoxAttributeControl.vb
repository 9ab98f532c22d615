' Builds a rich text box input for one attribute and binds its Text to a named field of the shared
' binding source. When the box gains focus, it makes sure a row exists to edit.
Imports PELTALIN.DataAccessModule.ProtocolManagerDataAccess
Imports PELTALIN.ErrorModule

Namespace WinControls.MethodEntryControls.AttributeControls
Public Class RichTextBoxAttributeControl
    Inherits PELTALIN.ClassLibrary.WinControls.MethodEntryControls.AttributeControls.AbstractAttributeControl

    Public Sub New(ByRef myBindingSource As BindingSource, ByVal myFieldName As String, ByVal myCaption As String, ByVal myAttribute_GUID As Guid, ByVal myAttribute_table As DataTable)
        MyBase.New(myBindingSource, myFieldName, myCaption, myAttribute_GUID, myAttribute_table)
        Try

            InitializeComponent()
            If myBindingSource IsNot Nothing Then
                ' Formatting-enabled binding; it is skipped when no binding source is passed.
                rchTxtAttributeText.DataBindings.Add(New Binding("Text", myBindingSource, myFieldName, True))
            End If


            ' Unlike the date-picker control, no attribute row lookup comes before this
            ' assignment.
            Me.BoundControl = rchTxtAttributeText
            MyBase.lblAttributeCaption.TextAlign = Drawing.ContentAlignment.TopRight

        Catch ex As Exception
            ' Errors are logged and swallowed, so construction still returns a control.
            ErrorModule.ExceptionHandling.LogExceptionInFunction(ex, False)
        End Try
    End Sub

    Private Sub rchTxtAttributeText_Enter(ByVal sender As Object, ByVal e As EventArgs) Handles rchTxtAttributeText.Enter

        Try
            ' A new row is added only when the source is empty with no current item; EndEdit
            ' commits pending edits.
            If _BindingSource.Current Is Nothing And _BindingSource.Count = 0 Then
                _BindingSource.AddNew()
            End If
            _BindingSource.EndEdit()

        Catch ex As Exception
            ErrorModule.ExceptionHandling.LogExceptionInHandler(ex, False)

        End Try
    End Sub

End Class
End Namespace
