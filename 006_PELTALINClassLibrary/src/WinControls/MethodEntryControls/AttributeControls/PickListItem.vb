Imports PELTALIN.DataAccessModule.PELTALINDataAccess

Namespace WinControls.MethodEntryControls.AttributeControls
''' <summary>
''' A species pick list as an item of the Picklist combo: shows the list's name and gives its GUID.
''' </summary>
Public Class PickListItem

    Private _PickListRow As PELTALINDataSet.SpeciesPickListRow

    Public Sub New(ByVal PickListRow As PELTALINDataSet.SpeciesPickListRow)
        _PickListRow = PickListRow
    End Sub

    Public ReadOnly Property PickListGuid() As Guid
        Get
            Return _PickListRow.SpeciesPickList_GUID
        End Get
    End Property

    Public Overrides Function ToString() As String
        Return _PickListRow.SpeciesPickList_Name
    End Function

End Class
End Namespace
