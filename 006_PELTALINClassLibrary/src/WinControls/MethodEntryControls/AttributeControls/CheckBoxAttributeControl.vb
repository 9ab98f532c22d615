Imports PELTALIN.ErrorModule

Namespace WinControls.MethodEntryControls.AttributeControls
''' <summary>
''' Yes/No attribute: a three-state check box bound to the field, where the third state stands for
''' a null value.
''' </summary>
Public Class CheckBoxAttributeControl
    Inherits AbstractAttributeControl

    Public Sub New(ByRef myBindingSource As BindingSource, ByVal myFieldName As String, ByVal myCaption As String, ByVal myAttribute_GUID As Guid, ByVal myAttribute_table As DataTable)
        MyBase.New(myBindingSource, myFieldName, myCaption, myAttribute_GUID, myAttribute_table)
        Try
            InitializeComponent()
            If myBindingSource IsNot Nothing Then
                Dim myBinding As New Binding("CheckState", myBindingSource, myFieldName, True)
                AddHandler myBinding.Format, AddressOf Binding_Format
                AddHandler myBinding.Parse, AddressOf Binding_Parse
                chkAttributeValue.DataBindings.Add(myBinding)
            End If
            ' BoundControl is set even when no binding source was given, so the check box is the
            ' control's bound control either way.
            Me.BoundControl = chkAttributeValue
        Catch ex As Exception
            ExceptionHandling.LogExceptionInFunction(ex, False)
        End Try
    End Sub

    ''' <summary>
    ''' Turns the field value into the box's state: Nothing or DBNull gives Indeterminate, and any
    ''' other value goes through CBool, so True gives Checked and False gives Unchecked.
    ''' </summary>
    Private Sub Binding_Format(ByVal sender As Object, ByVal e As ConvertEventArgs)
        If e.Value Is Nothing OrElse IsDBNull(e.Value) Then
            e.Value = CheckState.Indeterminate
        ElseIf CBool(e.Value) Then
            e.Value = CheckState.Checked
        Else
            e.Value = CheckState.Unchecked
        End If
    End Sub

    ''' <summary>
    ''' Reverse of Binding_Format: only Checked and Unchecked store True or False, and every other
    ''' state, meaning Indeterminate, writes DBNull, so the three-state box can clear the field back
    ''' to null.
    ''' </summary>
    Private Sub Binding_Parse(ByVal sender As Object, ByVal e As ConvertEventArgs)
        Select Case CType(e.Value, CheckState)
            Case CheckState.Checked
                e.Value = True
            Case CheckState.Unchecked
                e.Value = False
            Case Else
                e.Value = DBNull.Value
        End Select
    End Sub

    Private Sub chkAttributeValue_Enter(ByVal sender As Object, ByVal e As EventArgs) Handles chkAttributeValue.Enter
        Try
            ' An empty source gets a new row, so the value has a record to land in.
            If _BindingSource.Current Is Nothing And _BindingSource.Count = 0 Then
                _BindingSource.AddNew()
            End If
            ' Commits any pending edit to the underlying list, including a row AddNew just
            ' created, before the user changes the check state.
            _BindingSource.EndEdit()
        Catch ex As Exception
            ExceptionHandling.LogExceptionInHandler(ex, False)
        End Try
    End Sub

End Class
End Namespace
