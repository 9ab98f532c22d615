Namespace WinControls.MethodEntryControls.AttributeControls
''' <summary>
''' Code box of an attribute whose code list does not limit the value: a value typed outside the
''' list is kept (and shown in yellow) instead of being refused.
''' </summary>
Public Class ComboGridNotLimitToListAttributeControl
    Inherits ComboGridAttributeControl

    Public Sub New(ByRef myBindingSource As BindingSource, ByVal myFieldName As String, ByVal myCaption As String, ByVal myAttribute_GUID As Guid, ByVal myAttribute_table As DataTable)
        MyBase.New(myBindingSource, myFieldName, myCaption, myAttribute_GUID, myAttribute_table)
        _LimitToList = False
    End Sub

End Class
End Namespace
