' Both routines ask the user for a save path in a SaveFileDialog whose suggested name includes the
' current registration unit's name, then write the given DataSet there as XML through XMLTools. A
' file is written only when a DataSet is passed. Exceptions are logged, not rethrown.
Namespace Utils
Public Module Export_Helpers


    Public Sub ExportDatasetToFile(Optional ByVal PartialDataSet As DataSet = Nothing)
        'Save the dataset to an XML file
        Dim DatasetSave As New SaveFileDialog
        Try
            ' If the global registration unit row is not set, reading its name throws before the
            ' dialog opens, and the catch below logs it.
            DatasetSave.FileName = "PELTALIN_" & My.Application.gbl_RegistrationUnitRow.RegistrationUnit_Name & "_Export.adm"
            DatasetSave.Filter = "Administrative Unit Data (*.adm)|*.adm"
            DatasetSave.InitialDirectory = ""
            If DatasetSave.ShowDialog() = DialogResult.Cancel Then 'Show the dialog with which user saves the file
                Return
            End If
            ' With no DataSet, the sub ends after the dialog and no file is created.
            If Not PartialDataSet Is Nothing Then
                PELTALIN.Utilities.XMLTools.WriteDatasetXMLFile(PartialDataSet, DatasetSave.FileName)
                Return

            End If
        Catch ex As Exception
            ErrorModule.ExceptionHandling.LogExceptionInFunction(ex, False)
        End Try
    End Sub

    ''' <summary>
    ''' Export the local species tables for export.
    ''' </summary>
    ''' <param name="PartialDataSet"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function ExportLocalSpeciesToFile(Optional ByVal PartialDataSet As DataSet = Nothing) As Boolean
        Dim DatasetSave As New SaveFileDialog

        Try
            DatasetSave.FileName = "PELTALIN_" & My.Application.gbl_RegistrationUnitRow.RegistrationUnit_Name & "_LocalSpecies_Export.xml"
            DatasetSave.Filter = "XML file (*.xml)|*.xml"
            DatasetSave.InitialDirectory = ""
            ' Cancelling returns False, so the caller knows no file was written.
            If DatasetSave.ShowDialog = DialogResult.Cancel Then
                Return False
            End If

            If Not PartialDataSet Is Nothing Then
                PELTALIN.Utilities.XMLTools.WriteDatasetXMLFile(PartialDataSet, DatasetSave.FileName)
                Return True
            End If
        Catch ex As Exception
            ' After logging, or when no DataSet was given, control reaches End Function and the
            ' Boolean default False is returned.
            ErrorModule.ExceptionHandling.LogExceptionInFunction(ex, False)
        End Try

    End Function

End Module
End Namespace
