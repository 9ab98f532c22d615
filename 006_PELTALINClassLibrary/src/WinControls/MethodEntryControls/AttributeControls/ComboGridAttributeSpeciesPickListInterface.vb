Namespace WinControls.MethodEntryControls.AttributeControls
''' <summary>
''' Implemented by controls that expose their species pick list item.
''' </summary>
Public Interface ComboGridAttributeSpeciesPickListInterface
    'This control sets the selected values in the speciespicklist from different data sources
    Function GetSpeciesPicklistControl() As PickListItem
    Function EditElement(ByRef ElementRow As System.Data.DataRow) As Boolean
End Interface
End Namespace
