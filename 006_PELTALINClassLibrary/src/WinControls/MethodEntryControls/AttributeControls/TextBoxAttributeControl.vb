' Shows an attribute value in a text box whose Text is bound to one field of a BindingSource. On
' entering the box, an empty source gets a new row and pending edits are committed.
Imports PELTALIN.ErrorModule.ExceptionHandling
Imports System.Windows.Forms
Imports System.ComponentModel.Design
Imports PELTALIN.DataAccessModule

Namespace WinControls.MethodEntryControls.AttributeControls
Public Class TextBoxAttributeControl
    Inherits AbstractAttributeControl

    Public Sub New(ByRef myBindingSource As BindingSource, ByVal myFieldName As String, ByVal myCaption As String, ByVal myAttribute_GUID As Guid, ByVal myAttribute_table As DataTable)
        MyBase.New(myBindingSource, myFieldName, myCaption, myAttribute_GUID, myAttribute_table)
        Try
            InitializeComponent()
            ' With no binding source the box stays unbound, but unlike the numeric control it
            ' still becomes BoundControl.
            If (myBindingSource IsNot Nothing) Then Me.txtAttributeText.DataBindings.Add(New Binding("Text", myBindingSource, myFieldName, True))
            BoundControl = Me.txtAttributeText
        Catch ex As Exception
            ' The exception is logged, not rethrown.
            LogExceptionInFunction(ex, False)
        End Try
    End Sub

    Private Sub txtAttributeText_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtAttributeText.Enter
        Try
            ' Adding a row to an empty source gives the typed text a record to land in; EndEdit
            ' then commits it.
            If ((Me._BindingSource.Current Is Nothing) And (Me._BindingSource.Count = 0)) Then Me._BindingSource.AddNew()
            Me._BindingSource.EndEdit()
        Catch ex As Exception
            LogExceptionInHandler(ex, False)
        End Try
    End Sub

End Class
End Namespace
