' When a sample event is opened for editing, a data-entry builder is installed for it and a
' picklist combo is filled with a built-in "Local Species" entry followed by each stored species
' picklist. GetSpeciesPicklistControl returns the entry selected in that combo, so it reflects the
' last fill by EditElement and any choice the user made since.
Imports System.Windows.Forms
Imports PELTALIN.ClassLibrary.WinControls.MasterDetailPanes
Imports PELTALIN.ClassLibrary.WinControls.MethodEntryControls.AttributeControls
Imports PELTALIN.ErrorModule.ExceptionHandling
Imports PELTALIN.DataAccessModule.PELTALINDataAccess
Imports PELTALIN.ClassLibrary.WinControls

Namespace WinControls.BaseControls
Public Class DataCaptureDetail
    Inherits AbstractBaseDetailPane
    Implements ComboGridAttributeSpeciesPickListInterface

#Region "Data Element Functionality"

    Public Overloads Function EditElement(ByRef ElementRow As System.Data.DataRow) As Boolean Implements ClassLibrary.WinControls.MethodEntryControls.AttributeControls.ComboGridAttributeSpeciesPickListInterface.EditElement
        Try
            ' If VerifySwitch refuses, False is returned and the builder and combo stay unchanged.
            If VerifySwitch() = False Then Return False

            ' ElementRow must be a SampleEventRow; any other row throws, is logged, and the
            ' function returns False by default.
            SetBuilderControl(New DataEntry.DataEntry_Builder(DirectCast(ElementRow, PELTALINDataSet.SampleEventRow)))

            Me.cboSpeciesPickLists.Items.Clear()
            ' The row from NewRow is not added to the table; it only carries the name and key for
            ' the Local Species entry.
            Dim newrow As PELTALINDataSet.SpeciesPickListRow = My.Application.CurrentPELTALINDataInstance.DataSet.SpeciesPickList.NewRow
            newrow.SpeciesPickList_Name = "Local Species"
            newrow.SpeciesPickList_GUID = Guid.Empty
            Dim localpicklist As New PickListItem(newrow)
            Me.cboSpeciesPickLists.Items.Add(localpicklist)

            For Each splist As PELTALINDataSet.SpeciesPickListRow In My.Application.CurrentPELTALINDataInstance.DataSet.SpeciesPickList
                Me.cboSpeciesPickLists.Items.Add(New PickListItem(splist))
            Next
            ' Local Species is selected on each fill, so every edit resets the user's picklist
            ' choice.
            Me.cboSpeciesPickLists.ComboBox.SelectedItem = localpicklist
            Return True
        Catch ex As Exception
            LogExceptionInFunction(ex, False)
        End Try
    End Function
    ''' <summary>
    ''' Returns the selected picklist.
    ''' </summary>
    Public Function GetSpeciesPicklistControl() As PickListItem Implements ComboGridAttributeSpeciesPickListInterface.GetSpeciesPicklistControl
        Try
            ' With nothing selected, Nothing is returned; a non-PickListItem throws, is logged,
            ' and Nothing is returned as well.
            Return DirectCast(Me.cboSpeciesPickLists.ComboBox.SelectedItem, PickListItem)
        Catch ex As Exception
            LogExceptionInFunction(ex, False)
        End Try
    End Function

#End Region
End Class
End Namespace
