Option Explicit On
Option Strict On

Imports System.IO

''' <summary>
''' Base of the Most Recently Used file lists (MruListView): keeps the number of entries, reads the
''' list from and writes it to a text file (one file name a line, newest first), and finds, adds and
''' removes entries by file name. Derived classes hold the entries in their control.
''' </summary>
Public MustInherit Class MruBase

    ''' <summary>
    ''' Called when an entry is clicked: its number in the list and its file name.
    ''' </summary>
    Public Delegate Sub ClickedHandler(ByVal number As Integer, ByVal filename As String)

    Protected m_clickedHandler As ClickedHandler
    Protected m_maxEntries As Integer = 4
    Protected m_numEntries As Integer = 0
    Protected m_maxShortenPathLength As Integer = 48
    Private m_mruFilename As String

    ''' <summary>
    ''' The text file that holds the list.
    ''' </summary>
    Public Property MruFilename() As String
        Get
            Return m_mruFilename
        End Get
        Set(ByVal value As String)
            m_mruFilename = value
        End Set
    End Property

    Public MustOverride Property MaxEntries() As Integer
    Public MustOverride ReadOnly Property StartIndex() As Integer
    Public MustOverride ReadOnly Property EndIndex() As Integer
    Public MustOverride Sub SetFirstFile(ByVal number As Integer)
    Public MustOverride Sub RemoveFile(ByVal number As Integer)
    Public MustOverride Function GetFileAt(ByVal number As Integer) As String
    Public MustOverride Sub AddFile(ByVal filename As String, ByVal entryname As String)
    Public MustOverride Sub RemoveItemAtIndex(ByVal index As Integer)
    Public MustOverride Function FixupEntryname(ByVal number As Integer, ByVal entryname As String) As String
    Protected MustOverride Sub RenameFile(ByVal index As Integer, ByVal newEntryname As String, ByVal newFilename As String)
    Protected MustOverride Sub Enable()
    Protected MustOverride Sub Disable()
    Protected MustOverride Sub FixupPrefixes(ByVal startNumber As Integer)

    ''' <summary>
    ''' Adds a file, shown by its (shortened) path.
    ''' </summary>
    Public Sub AddFile(ByVal filename As String)
        AddFile(filename, ShortenPathname(filename, m_maxShortenPathLength))
    End Sub

    ''' <summary>
    ''' Removes the entry of the given file, if the list holds it.
    ''' </summary>
    Public Sub RemoveFile(ByVal filename As String)
        Dim index As Integer = FindFilenameMenuIndex(filename)
        If index >= 0 Then
            RemoveFile(index - StartIndex)
            m_numEntries -= 1
            If m_numEntries = 0 Then Disable()
        End If
    End Sub

    ''' <summary>
    ''' The control index of the entry holding the file (compared without case), or -1.
    ''' </summary>
    Public Function FindFilenameMenuIndex(ByVal filename As String) As Integer
        For number As Integer = 0 To m_numEntries - 1
            If String.Equals(GetFileAt(number), filename, StringComparison.OrdinalIgnoreCase) Then
                Return StartIndex + number
            End If
        Next
        Return -1
    End Function

    ''' <summary>
    ''' Reads the list file; its first line becomes the first entry.
    ''' </summary>
    Public Sub LoadFromFile()
        If String.IsNullOrEmpty(m_mruFilename) OrElse Not File.Exists(m_mruFilename) Then Return
        Dim names As New List(Of String)
        For Each line As String In File.ReadAllLines(m_mruFilename)
            If line.Trim.Length > 0 Then names.Add(line.Trim)
        Next
        For i As Integer = Math.Min(names.Count, m_maxEntries) - 1 To 0 Step -1
            AddFile(names(i))
        Next
    End Sub

    ''' <summary>
    ''' Writes the list file, newest entry first.
    ''' </summary>
    Public Sub SaveToFile()
        If String.IsNullOrEmpty(m_mruFilename) Then Return
        Dim names As New List(Of String)
        For number As Integer = 0 To m_numEntries - 1
            Dim name As String = GetFileAt(number)
            If Not String.IsNullOrEmpty(name) Then names.Add(name)
        Next
        File.WriteAllLines(m_mruFilename, names.ToArray)
    End Sub

    ''' <summary>
    ''' Shortens a path for display to at most maxLength characters, keeping its root and file name.
    ''' </summary>
    Public Shared Function ShortenPathname(ByVal pathname As String, ByVal maxLength As Integer) As String
        If pathname.Length <= maxLength Then Return pathname
        Dim root As String = Path.GetPathRoot(pathname)
        Dim name As String = Path.GetFileName(pathname)
        Dim shortened As String = root & "..." & Path.DirectorySeparatorChar & name
        If shortened.Length > maxLength Then Return "..." & pathname.Substring(pathname.Length - maxLength + 3)
        Return shortened
    End Function

End Class
