Imports System.Xml

''' <summary>
''' Export files: a DataSet written as XML with its schema, read back, and the schema version
''' the file carries in its Schema_Version table.
''' </summary>
Public Module XMLTools

    ''' <summary>
    ''' Writes the data set with its inline schema, so ReadXML gives back the same column types.
    ''' </summary>
    Public Sub WriteDatasetXMLFile(ByVal DataSet As DataSet, ByVal FileName As String)
        DataSet.WriteXml(FileName, XmlWriteMode.WriteSchema)
    End Sub

    ''' <summary>
    ''' Reads an XML file written by WriteDatasetXMLFile (or any DataSet XML) into a new DataSet.
    ''' </summary>
    Public Function ReadXML(ByVal FileName As String) As DataSet
        Dim result As New DataSet
        result.ReadXml(FileName)
        Return result
    End Function

    ''' <summary>
    ''' The Schema_Version value of the first Schema_Version row in the file, or "" when the file
    ''' has none. Only the XML is read; the data is not loaded into a DataSet.
    ''' </summary>
    Public Function FindSchemaVersion(ByVal FileName As String) As String
        Dim document As New XmlDocument
        document.Load(FileName)
        Dim node As XmlNode = document.SelectSingleNode("//*[local-name()='Schema_Version']/*[local-name()='Schema_Version']")
        If node Is Nothing Then Return ""
        Return node.InnerText
    End Function

End Module
