Imports System.Xml

''' <summary>
''' Settings kept in a small XML file of the form
''' &lt;doc&gt;&lt;appSettings&gt;&lt;add key="" value=""/&gt;&lt;/appSettings&gt;
''' &lt;appArrays&gt;&lt;array key=""&gt;&lt;item value=""/&gt;&lt;/array&gt;&lt;/appArrays&gt;&lt;/doc&gt;
''' (the analysis settings saved and restored by Analysis_Builder).
''' </summary>
Public Class Configuration

    ''' <summary>
    ''' The value stored under Key, or Nothing when the file has no such setting.
    ''' </summary>
    Public Shared Function ReadSetting(ByVal Key As String, ByVal FilePath As String) As String
        Dim document As New XmlDocument
        document.Load(FilePath)
        Dim entry As XmlElement = FindKeyed(document.DocumentElement, "appSettings", "add", Key)
        If entry Is Nothing Then Return Nothing
        Return entry.GetAttribute("value")
    End Function

    ''' <summary>
    ''' Stores Value under Key, replacing an earlier value, and saves the file.
    ''' </summary>
    Public Shared Sub WriteSetting(ByVal Key As String, ByVal Value As String, ByVal FilePath As String)
        Dim document As New XmlDocument
        document.Load(FilePath)
        Dim entry As XmlElement = FindKeyed(document.DocumentElement, "appSettings", "add", Key)
        If entry Is Nothing Then entry = AddKeyed(document, "appSettings", "add", Key)
        entry.SetAttribute("value", Value)
        document.Save(FilePath)
    End Sub

    ''' <summary>
    ''' The items stored under Key as strings, or Nothing when the file has no such array.
    ''' </summary>
    Public Shared Function ReadArray(ByVal Key As String, ByVal FilePath As String) As ArrayList
        Dim document As New XmlDocument
        document.Load(FilePath)
        Dim entry As XmlElement = FindKeyed(document.DocumentElement, "appArrays", "array", Key)
        If entry Is Nothing Then Return Nothing
        Dim result As New ArrayList
        For Each item As XmlElement In entry.GetElementsByTagName("item")
            result.Add(item.GetAttribute("value"))
        Next
        Return result
    End Function

    ''' <summary>
    ''' Stores the items under Key, replacing the earlier items, and saves the file.
    ''' </summary>
    Public Shared Sub WriteArray(ByVal Key As String, ByVal Values As IEnumerable, ByVal FilePath As String)
        Dim document As New XmlDocument
        document.Load(FilePath)
        Dim entry As XmlElement = FindKeyed(document.DocumentElement, "appArrays", "array", Key)
        If entry Is Nothing Then entry = AddKeyed(document, "appArrays", "array", Key)
        entry.RemoveAll()
        entry.SetAttribute("key", Key)
        For Each value As Object In Values
            Dim item As XmlElement = document.CreateElement("item")
            item.SetAttribute("value", Convert.ToString(value))
            entry.AppendChild(item)
        Next
        document.Save(FilePath)
    End Sub

    Private Shared Function FindKeyed(ByVal root As XmlElement, ByVal section As String, ByVal entryName As String, ByVal key As String) As XmlElement
        For Each sectionNode As XmlElement In root.GetElementsByTagName(section)
            For Each entry As XmlNode In sectionNode.ChildNodes
                If TypeOf entry Is XmlElement AndAlso entry.Name = entryName AndAlso CType(entry, XmlElement).GetAttribute("key") = key Then
                    Return CType(entry, XmlElement)
                End If
            Next
        Next
        Return Nothing
    End Function

    Private Shared Function AddKeyed(ByVal document As XmlDocument, ByVal section As String, ByVal entryName As String, ByVal key As String) As XmlElement
        Dim sectionNode As XmlNode = document.DocumentElement.SelectSingleNode(section)
        If sectionNode Is Nothing Then sectionNode = document.DocumentElement.AppendChild(document.CreateElement(section))
        Dim entry As XmlElement = document.CreateElement(entryName)
        entry.SetAttribute("key", key)
        sectionNode.AppendChild(entry)
        Return entry
    End Function

End Class
