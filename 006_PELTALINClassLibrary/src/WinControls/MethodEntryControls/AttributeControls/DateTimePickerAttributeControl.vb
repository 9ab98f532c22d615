' Builds a date-picker input for one method or sample attribute. It binds the picker's Text to a
' named field of a shared binding source and checks that the attribute exists in its table. When
' the picker gains focus, it makes sure a row exists to edit.
Imports PELTALIN.DataAccessModule.ProtocolManagerDataAccess
Imports PELTALIN.ErrorModule

Namespace WinControls.MethodEntryControls.AttributeControls
Public Class DateTimePickerAttributeControl
    Inherits PELTALIN.ClassLibrary.WinControls.MethodEntryControls.AttributeControls.AbstractAttributeControl


    Public Sub New(ByRef myBindingSource As BindingSource, ByVal myFieldName As String, ByVal myCaption As String, ByVal myAttribute_GUID As Guid, ByVal myAttribute_table As DataTable)
        MyBase.New(myBindingSource, myFieldName, myCaption, myAttribute_GUID, myAttribute_table)
        Try

            InitializeComponent()
            If myBindingSource IsNot Nothing Then
                ' True enables formatting, so values convert between the field and the picker's
                ' Text string; with no source, nothing is bound.
                dtpAttributeText.DataBindings.Add(New Binding("Text", myBindingSource, myFieldName, True))
            End If

            Dim dr As DataRow

            ' The base class's AttributeType picks the typed table to search; a table of the other
            ' type makes DirectCast throw.
            If Me.AttributeType = AttributeTable.MethodAttribute Then
                dr = DirectCast(myAttribute_table, DataAccessModule.ProtocolManagerDataAccess.PMDataSet.MethodAttributeDataTable).FindByMethodAtt_GUID(myAttribute_GUID)
                If dr Is Nothing Then
                    ' A throw here skips the BoundControl assignment below.
                    Throw New Exception("Method Attribute Not Found")
                End If

            Else
                dr = DirectCast(myAttribute_table, DataAccessModule.ProtocolManagerDataAccess.PMDataSet.SampleAttributeDataTable).FindBySampleAtt_GUID(myAttribute_GUID)
                If dr Is Nothing Then
                    Throw New Exception("Method Attribute Not Found")
                End If

            End If

            Me.BoundControl = dtpAttributeText

        Catch ex As Exception
            ' Failures are logged and swallowed, so the caller still gets a control.
            ErrorModule.ExceptionHandling.LogExceptionInFunction(ex, False)
        End Try
    End Sub


    Private Sub dtpAttributeText_Enter(ByVal sender As Object, ByVal e As EventArgs) Handles dtpAttributeText.Enter

        Try
            ' A row is added only when the source has no current item and is empty, giving the
            ' binding a record; EndEdit then commits pending edits.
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
