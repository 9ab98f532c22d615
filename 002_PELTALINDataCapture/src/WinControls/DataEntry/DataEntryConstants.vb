' Holds one string constant, a Yes/No confirmation prompt about permanently deleting a protocol's
' method and sample attributes on a sample event.
Namespace WinControls.DataEntry
Public Class DataEntryConstants
    Public Const DELETE_VISIT_MESSAGE As String = "Are you sure you want to delete all method and sample attributes associated with this protocol on this sample event? Click Yes to permanently delete the method and sample attributes or No to make no change."
End Class
End Namespace
